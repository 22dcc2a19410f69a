<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectIncompleteSale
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
        Me.btnFindCode = New System.Windows.Forms.Button
        Me.txtCustomerCode = New System.Windows.Forms.TextBox
        Me.lblCustomerCode = New System.Windows.Forms.Label
        Me.dgCustomer = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.SaleID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.SaleCustomerCode = New System.Windows.Forms.DataGridTextBoxColumn
        Me.SaleTotal = New System.Windows.Forms.DataGridTextBoxColumn
        Me.btnSelect = New System.Windows.Forms.Button
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnFindCode
        '
        Me.btnFindCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindCode.Location = New System.Drawing.Point(192, 3)
        Me.btnFindCode.Name = "btnFindCode"
        Me.btnFindCode.Size = New System.Drawing.Size(43, 23)
        Me.btnFindCode.TabIndex = 1
        Me.btnFindCode.Text = "Find"
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerCode.Location = New System.Drawing.Point(85, 3)
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.Size = New System.Drawing.Size(105, 23)
        Me.txtCustomerCode.TabIndex = 0
        '
        'lblCustomerCode
        '
        Me.lblCustomerCode.Location = New System.Drawing.Point(3, 3)
        Me.lblCustomerCode.Name = "lblCustomerCode"
        Me.lblCustomerCode.Size = New System.Drawing.Size(76, 23)
        Me.lblCustomerCode.Text = "Cust. Code:"
        '
        'dgCustomer
        '
        Me.dgCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCustomer.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgCustomer.Location = New System.Drawing.Point(3, 32)
        Me.dgCustomer.Name = "dgCustomer"
        Me.dgCustomer.ReadOnly = True
        Me.dgCustomer.Size = New System.Drawing.Size(232, 205)
        Me.dgCustomer.TabIndex = 2
        Me.dgCustomer.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleID)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleCustomerCode)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleTotal)
        Me.DataGridTableStyle1.MappingName = "Table"
        '
        'SaleID
        '
        Me.SaleID.Format = ""
        Me.SaleID.FormatInfo = Nothing
        Me.SaleID.HeaderText = "ID"
        Me.SaleID.MappingName = "SaleID"
        Me.SaleID.Width = 0
        '
        'SaleCustomerCode
        '
        Me.SaleCustomerCode.Format = ""
        Me.SaleCustomerCode.FormatInfo = Nothing
        Me.SaleCustomerCode.HeaderText = "Cust Code"
        Me.SaleCustomerCode.MappingName = "SaleCustomerCode"
        Me.SaleCustomerCode.Width = 89
        '
        'SaleTotal
        '
        Me.SaleTotal.Format = ""
        Me.SaleTotal.FormatInfo = Nothing
        Me.SaleTotal.HeaderText = "Total"
        Me.SaleTotal.MappingName = "SaleTotal"
        Me.SaleTotal.Width = 100
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Enabled = False
        Me.btnSelect.Location = New System.Drawing.Point(184, 243)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(51, 23)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "Select"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(127, 243)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(51, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'frmSelectIncompleteSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(238, 269)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.dgCustomer)
        Me.Controls.Add(Me.btnFindCode)
        Me.Controls.Add(Me.txtCustomerCode)
        Me.Controls.Add(Me.lblCustomerCode)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectIncompleteSale"
        Me.Text = "Select Sale"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFindCode As System.Windows.Forms.Button
    Friend WithEvents txtCustomerCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCode As System.Windows.Forms.Label
    Friend WithEvents dgCustomer As System.Windows.Forms.DataGrid
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents SaleID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SaleCustomerCode As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SaleTotal As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
