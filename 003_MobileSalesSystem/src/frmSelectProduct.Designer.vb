<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectProduct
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
        Me.txtProductCode = New System.Windows.Forms.TextBox
        Me.lblCustomerCode = New System.Windows.Forms.Label
        Me.dgProduct = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.ProductID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ProductCode = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ProductBarcode = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ProductDescription = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ProductPackingQuantity = New System.Windows.Forms.DataGridTextBoxColumn
        Me.btnSelect = New System.Windows.Forms.Button
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cmbPage = New System.Windows.Forms.ComboBox
        Me.butClear = New System.Windows.Forms.Button
        Me.llStart = New System.Windows.Forms.LinkLabel
        Me.llPrev = New System.Windows.Forms.LinkLabel
        Me.llEnd = New System.Windows.Forms.LinkLabel
        Me.llNext = New System.Windows.Forms.LinkLabel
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
        'txtProductCode
        '
        Me.txtProductCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProductCode.Location = New System.Drawing.Point(37, 0)
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.Size = New System.Drawing.Size(116, 23)
        Me.txtProductCode.TabIndex = 0
        '
        'lblCustomerCode
        '
        Me.lblCustomerCode.Location = New System.Drawing.Point(-1, 2)
        Me.lblCustomerCode.Name = "lblCustomerCode"
        Me.lblCustomerCode.Size = New System.Drawing.Size(41, 23)
        Me.lblCustomerCode.Text = "Code:"
        '
        'dgProduct
        '
        Me.dgProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgProduct.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgProduct.Location = New System.Drawing.Point(0, 23)
        Me.dgProduct.Name = "dgProduct"
        Me.dgProduct.PreferredRowHeight = 28
        Me.dgProduct.ReadOnly = True
        Me.dgProduct.Size = New System.Drawing.Size(239, 223)
        Me.dgProduct.TabIndex = 2
        Me.dgProduct.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.ProductID)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.ProductCode)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.ProductBarcode)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.ProductDescription)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.ProductPackingQuantity)
        Me.DataGridTableStyle1.MappingName = "Table"
        '
        'ProductID
        '
        Me.ProductID.Format = ""
        Me.ProductID.FormatInfo = Nothing
        Me.ProductID.MappingName = "ProductID"
        Me.ProductID.Width = 0
        '
        'ProductCode
        '
        Me.ProductCode.Format = ""
        Me.ProductCode.FormatInfo = Nothing
        Me.ProductCode.HeaderText = "Code"
        Me.ProductCode.MappingName = "ProductCode"
        Me.ProductCode.Width = 53
        '
        'ProductBarcode
        '
        Me.ProductBarcode.Format = ""
        Me.ProductBarcode.FormatInfo = Nothing
        Me.ProductBarcode.MappingName = "ProductBarcode"
        Me.ProductBarcode.Width = 0
        '
        'ProductDescription
        '
        Me.ProductDescription.Format = ""
        Me.ProductDescription.FormatInfo = Nothing
        Me.ProductDescription.HeaderText = "Desc"
        Me.ProductDescription.MappingName = "ProductDescription"
        Me.ProductDescription.Width = 130
        '
        'ProductPackingQuantity
        '
        Me.ProductPackingQuantity.Format = ""
        Me.ProductPackingQuantity.FormatInfo = Nothing
        Me.ProductPackingQuantity.HeaderText = "P.Qty"
        Me.ProductPackingQuantity.MappingName = "ProductPackingQuantity"
        Me.ProductPackingQuantity.Width = 18
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Enabled = False
        Me.btnSelect.Location = New System.Drawing.Point(187, 246)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(51, 23)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "Select"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(136, 246)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(51, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'cmbPage
        '
        Me.cmbPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPage.Location = New System.Drawing.Point(43, 246)
        Me.cmbPage.Name = "cmbPage"
        Me.cmbPage.Size = New System.Drawing.Size(43, 23)
        Me.cmbPage.TabIndex = 11
        '
        'butClear
        '
        Me.butClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClear.Enabled = False
        Me.butClear.Location = New System.Drawing.Point(196, 0)
        Me.butClear.Name = "butClear"
        Me.butClear.Size = New System.Drawing.Size(43, 23)
        Me.butClear.TabIndex = 14
        Me.butClear.Text = "Clear"
        '
        'llStart
        '
        Me.llStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llStart.Enabled = False
        Me.llStart.Location = New System.Drawing.Point(0, 249)
        Me.llStart.Name = "llStart"
        Me.llStart.Size = New System.Drawing.Size(24, 20)
        Me.llStart.TabIndex = 26
        Me.llStart.Text = "|<"
        Me.llStart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'llPrev
        '
        Me.llPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llPrev.Enabled = False
        Me.llPrev.Location = New System.Drawing.Point(23, 249)
        Me.llPrev.Name = "llPrev"
        Me.llPrev.Size = New System.Drawing.Size(19, 20)
        Me.llPrev.TabIndex = 25
        Me.llPrev.Text = "<"
        Me.llPrev.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'llEnd
        '
        Me.llEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llEnd.Enabled = False
        Me.llEnd.Location = New System.Drawing.Point(108, 249)
        Me.llEnd.Name = "llEnd"
        Me.llEnd.Size = New System.Drawing.Size(23, 20)
        Me.llEnd.TabIndex = 24
        Me.llEnd.Text = ">|"
        Me.llEnd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'llNext
        '
        Me.llNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llNext.Enabled = False
        Me.llNext.Location = New System.Drawing.Point(90, 249)
        Me.llNext.Name = "llNext"
        Me.llNext.Size = New System.Drawing.Size(19, 20)
        Me.llNext.TabIndex = 23
        Me.llNext.Text = ">"
        Me.llNext.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSelectProduct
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
        Me.Controls.Add(Me.butClear)
        Me.Controls.Add(Me.cmbPage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.dgProduct)
        Me.Controls.Add(Me.btnFindCode)
        Me.Controls.Add(Me.txtProductCode)
        Me.Controls.Add(Me.lblCustomerCode)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectProduct"
        Me.Text = "Select Product"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFindCode As System.Windows.Forms.Button
    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCode As System.Windows.Forms.Label
    Friend WithEvents dgProduct As System.Windows.Forms.DataGrid
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents ProductID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ProductCode As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ProductBarcode As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ProductDescription As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ProductPackingQuantity As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cmbPage As System.Windows.Forms.ComboBox
    Friend WithEvents butClear As System.Windows.Forms.Button
    Friend WithEvents llStart As System.Windows.Forms.LinkLabel
    Friend WithEvents llPrev As System.Windows.Forms.LinkLabel
    Friend WithEvents llEnd As System.Windows.Forms.LinkLabel
    Friend WithEvents llNext As System.Windows.Forms.LinkLabel
End Class
