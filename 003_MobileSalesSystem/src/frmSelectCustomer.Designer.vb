<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCustomer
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
        Me.components = New System.ComponentModel.Container()
        Me.btnFindCode = New System.Windows.Forms.Button()
        Me.txtCustomerCode = New System.Windows.Forms.TextBox()
        Me.lblCustomerCode = New System.Windows.Forms.Label()
        Me.dgCustomer = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.CustomerCode = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.CustomerName = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.CustomerPriceGroup = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.btnFindName = New System.Windows.Forms.Button()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.lblCustomerName = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmbPage = New System.Windows.Forms.ComboBox()
        Me.butClearCode = New System.Windows.Forms.Button()
        Me.butClearName = New System.Windows.Forms.Button()
        Me.llNext = New System.Windows.Forms.LinkLabel()
        Me.llEnd = New System.Windows.Forms.LinkLabel()
        Me.llPrev = New System.Windows.Forms.LinkLabel()
        Me.llStart = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'btnFindCode
        '
        Me.btnFindCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindCode.Location = New System.Drawing.Point(153, 0)
        Me.btnFindCode.Name = "btnFindCode"
        Me.btnFindCode.Size = New System.Drawing.Size(43, 23)
        Me.btnFindCode.TabIndex = 1
        Me.btnFindCode.Text = "Find"
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerCode.Location = New System.Drawing.Point(46, 0)
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.Size = New System.Drawing.Size(107, 23)
        Me.txtCustomerCode.TabIndex = 0
        '
        'lblCustomerCode
        '
        Me.lblCustomerCode.Location = New System.Drawing.Point(-1, 0)
        Me.lblCustomerCode.Name = "lblCustomerCode"
        Me.lblCustomerCode.Size = New System.Drawing.Size(41, 23)
        Me.lblCustomerCode.Text = "Code:"
        '
        'dgCustomer
        '
        Me.dgCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCustomer.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgCustomer.Location = New System.Drawing.Point(0, 51)
        Me.dgCustomer.Name = "dgCustomer"
        Me.dgCustomer.PreferredRowHeight = 28
        Me.dgCustomer.ReadOnly = True
        Me.dgCustomer.Size = New System.Drawing.Size(239, 195)
        Me.dgCustomer.TabIndex = 4
        Me.dgCustomer.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.CustomerCode)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.CustomerName)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.CustomerPriceGroup)
        Me.DataGridTableStyle1.MappingName = "Table"
        '
        'CustomerCode
        '
        Me.CustomerCode.Format = ""
        Me.CustomerCode.FormatInfo = Nothing
        Me.CustomerCode.HeaderText = "Code"
        Me.CustomerCode.MappingName = "CustomerCode"
        Me.CustomerCode.Width = 61
        '
        'CustomerName
        '
        Me.CustomerName.Format = ""
        Me.CustomerName.FormatInfo = Nothing
        Me.CustomerName.HeaderText = "CustName"
        Me.CustomerName.MappingName = "CustomerName"
        Me.CustomerName.Width = 124
        '
        'CustomerPriceGroup
        '
        Me.CustomerPriceGroup.Format = ""
        Me.CustomerPriceGroup.FormatInfo = Nothing
        Me.CustomerPriceGroup.HeaderText = "G"
        Me.CustomerPriceGroup.MappingName = "CustomerPriceGroup"
        Me.CustomerPriceGroup.Width = 15
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Enabled = False
        Me.btnSelect.Location = New System.Drawing.Point(187, 246)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(51, 23)
        Me.btnSelect.TabIndex = 6
        Me.btnSelect.Text = "Select"
        '
        'btnFindName
        '
        Me.btnFindName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindName.Location = New System.Drawing.Point(153, 29)
        Me.btnFindName.Name = "btnFindName"
        Me.btnFindName.Size = New System.Drawing.Size(43, 23)
        Me.btnFindName.TabIndex = 3
        Me.btnFindName.Text = "Find"
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerName.Location = New System.Drawing.Point(46, 29)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(107, 23)
        Me.txtCustomerName.TabIndex = 2
        '
        'lblCustomerName
        '
        Me.lblCustomerName.Location = New System.Drawing.Point(-1, 30)
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Size = New System.Drawing.Size(41, 22)
        Me.lblCustomerName.Text = "Name:"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(136, 246)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(51, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'cmbPage
        '
        Me.cmbPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPage.Location = New System.Drawing.Point(43, 246)
        Me.cmbPage.Name = "cmbPage"
        Me.cmbPage.Size = New System.Drawing.Size(43, 23)
        Me.cmbPage.TabIndex = 9
        '
        'butClearCode
        '
        Me.butClearCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClearCode.Location = New System.Drawing.Point(196, 0)
        Me.butClearCode.Name = "butClearCode"
        Me.butClearCode.Size = New System.Drawing.Size(43, 23)
        Me.butClearCode.TabIndex = 13
        Me.butClearCode.Text = "Clear"
        '
        'butClearName
        '
        Me.butClearName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClearName.Location = New System.Drawing.Point(196, 29)
        Me.butClearName.Name = "butClearName"
        Me.butClearName.Size = New System.Drawing.Size(43, 23)
        Me.butClearName.TabIndex = 14
        Me.butClearName.Text = "Clear"
        '
        'llNext
        '
        Me.llNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llNext.Enabled = False
        Me.llNext.Location = New System.Drawing.Point(90, 249)
        Me.llNext.Name = "llNext"
        Me.llNext.Size = New System.Drawing.Size(19, 20)
        Me.llNext.TabIndex = 19
        Me.llNext.Text = ">"
        Me.llNext.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'llEnd
        '
        Me.llEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llEnd.Enabled = False
        Me.llEnd.Location = New System.Drawing.Point(108, 249)
        Me.llEnd.Name = "llEnd"
        Me.llEnd.Size = New System.Drawing.Size(23, 20)
        Me.llEnd.TabIndex = 20
        Me.llEnd.Text = ">|"
        Me.llEnd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'llPrev
        '
        Me.llPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llPrev.Enabled = False
        Me.llPrev.Location = New System.Drawing.Point(23, 249)
        Me.llPrev.Name = "llPrev"
        Me.llPrev.Size = New System.Drawing.Size(19, 20)
        Me.llPrev.TabIndex = 21
        Me.llPrev.Text = "<"
        Me.llPrev.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'llStart
        '
        Me.llStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llStart.Enabled = False
        Me.llStart.Location = New System.Drawing.Point(0, 249)
        Me.llStart.Name = "llStart"
        Me.llStart.Size = New System.Drawing.Size(24, 20)
        Me.llStart.TabIndex = 22
        Me.llStart.Text = "|<"
        Me.llStart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSelectCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(238, 269)
        Me.Controls.Add(Me.llStart)
        Me.Controls.Add(Me.llPrev)
        Me.Controls.Add(Me.llEnd)
        Me.Controls.Add(Me.llNext)
        Me.Controls.Add(Me.dgCustomer)
        Me.Controls.Add(Me.butClearName)
        Me.Controls.Add(Me.butClearCode)
        Me.Controls.Add(Me.cmbPage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFindName)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.lblCustomerName)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnFindCode)
        Me.Controls.Add(Me.txtCustomerCode)
        Me.Controls.Add(Me.lblCustomerCode)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectCustomer"
        Me.Text = "Select Customer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFindCode As System.Windows.Forms.Button
    Friend WithEvents txtCustomerCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCode As System.Windows.Forms.Label
    Friend WithEvents dgCustomer As System.Windows.Forms.DataGrid
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents CustomerCode As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents CustomerName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents CustomerPriceGroup As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnFindName As System.Windows.Forms.Button
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbPage As System.Windows.Forms.ComboBox
    Friend WithEvents butClearCode As System.Windows.Forms.Button
    Friend WithEvents butClearName As System.Windows.Forms.Button
    Friend WithEvents llNext As System.Windows.Forms.LinkLabel
    Friend WithEvents llEnd As System.Windows.Forms.LinkLabel
    Friend WithEvents llPrev As System.Windows.Forms.LinkLabel
    Friend WithEvents llStart As System.Windows.Forms.LinkLabel
End Class
