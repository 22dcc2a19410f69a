<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewSale
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.lblCustomerLabel = New System.Windows.Forms.Label
        Me.btnCustomerBrowse = New System.Windows.Forms.Button
        Me.lblSaleTypeLabel = New System.Windows.Forms.Label
        Me.txtSaleType = New System.Windows.Forms.TextBox
        Me.lblRepCodeLabel = New System.Windows.Forms.Label
        Me.txtRepCode = New System.Windows.Forms.TextBox
        Me.btnBeginSale = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtCustomer = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblCustomerLabel
        '
        Me.lblCustomerLabel.Location = New System.Drawing.Point(3, 6)
        Me.lblCustomerLabel.Name = "lblCustomerLabel"
        Me.lblCustomerLabel.Size = New System.Drawing.Size(80, 20)
        Me.lblCustomerLabel.Text = "Customer:"
        '
        'btnCustomerBrowse
        '
        Me.btnCustomerBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCustomerBrowse.Location = New System.Drawing.Point(214, 3)
        Me.btnCustomerBrowse.Name = "btnCustomerBrowse"
        Me.btnCustomerBrowse.Size = New System.Drawing.Size(23, 23)
        Me.btnCustomerBrowse.TabIndex = 1
        Me.btnCustomerBrowse.Text = "..."
        '
        'lblSaleTypeLabel
        '
        Me.lblSaleTypeLabel.Location = New System.Drawing.Point(3, 35)
        Me.lblSaleTypeLabel.Name = "lblSaleTypeLabel"
        Me.lblSaleTypeLabel.Size = New System.Drawing.Size(80, 20)
        Me.lblSaleTypeLabel.Text = "Sale Type:"
        '
        'txtSaleType
        '
        Me.txtSaleType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaleType.Location = New System.Drawing.Point(89, 32)
        Me.txtSaleType.MaxLength = 20
        Me.txtSaleType.Name = "txtSaleType"
        Me.txtSaleType.Size = New System.Drawing.Size(148, 23)
        Me.txtSaleType.TabIndex = 2
        Me.txtSaleType.Text = "Default"
        '
        'lblRepCodeLabel
        '
        Me.lblRepCodeLabel.Location = New System.Drawing.Point(3, 64)
        Me.lblRepCodeLabel.Name = "lblRepCodeLabel"
        Me.lblRepCodeLabel.Size = New System.Drawing.Size(80, 20)
        Me.lblRepCodeLabel.Text = "Rep Code:"
        '
        'txtRepCode
        '
        Me.txtRepCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRepCode.Location = New System.Drawing.Point(89, 61)
        Me.txtRepCode.Name = "txtRepCode"
        Me.txtRepCode.Size = New System.Drawing.Size(148, 23)
        Me.txtRepCode.TabIndex = 3
        '
        'btnBeginSale
        '
        Me.btnBeginSale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBeginSale.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnBeginSale.Enabled = False
        Me.btnBeginSale.Location = New System.Drawing.Point(3, 90)
        Me.btnBeginSale.Name = "btnBeginSale"
        Me.btnBeginSale.Size = New System.Drawing.Size(234, 25)
        Me.btnBeginSale.TabIndex = 4
        Me.btnBeginSale.Text = "Begin Sale"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(3, 121)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(234, 25)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'txtCustomer
        '
        Me.txtCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomer.Enabled = False
        Me.txtCustomer.Location = New System.Drawing.Point(89, 3)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.Size = New System.Drawing.Size(125, 23)
        Me.txtCustomer.TabIndex = 9
        '
        'frmNewSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCustomer)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnBeginSale)
        Me.Controls.Add(Me.txtRepCode)
        Me.Controls.Add(Me.lblRepCodeLabel)
        Me.Controls.Add(Me.txtSaleType)
        Me.Controls.Add(Me.lblSaleTypeLabel)
        Me.Controls.Add(Me.btnCustomerBrowse)
        Me.Controls.Add(Me.lblCustomerLabel)
        Me.ForeColor = System.Drawing.Color.Blue
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewSale"
        Me.Text = "New Sale"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lblCustomerLabel As System.Windows.Forms.Label
    Friend WithEvents btnCustomerBrowse As System.Windows.Forms.Button
    Friend WithEvents lblSaleTypeLabel As System.Windows.Forms.Label
    Friend WithEvents txtSaleType As System.Windows.Forms.TextBox
    Friend WithEvents lblRepCodeLabel As System.Windows.Forms.Label
    Friend WithEvents txtRepCode As System.Windows.Forms.TextBox
    Friend WithEvents btnBeginSale As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox

End Class
