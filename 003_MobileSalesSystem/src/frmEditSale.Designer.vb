<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditSale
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
        Me.txtProductCode = New System.Windows.Forms.TextBox()
        Me.lblCustomerCodeLabel = New System.Windows.Forms.Label()
        Me.dgSale = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.SaleLineID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.SaleID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.SaleLineProductCode = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.SaleLineDescription = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.SaleLineProductPackingQuantity = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.SaleLineQuantity = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.SaleLineUnitPrice = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.btnFinalize = New System.Windows.Forms.Button()
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblQuantityLabel = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtProductPrice = New System.Windows.Forms.TextBox()
        Me.lblProductPriceLabel = New System.Windows.Forms.Label()
        Me.lblPackingQuantity = New System.Windows.Forms.Label()
        Me.lblProductDescriptionLabel = New System.Windows.Forms.Label()
        Me.lblProductDescription = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnFindCode
        '
        Me.btnFindCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindCode.Location = New System.Drawing.Point(204, 0)
        Me.btnFindCode.Name = "btnFindCode"
        Me.btnFindCode.Size = New System.Drawing.Size(34, 23)
        Me.btnFindCode.TabIndex = 1
        Me.btnFindCode.Text = "Find"
        '
        'txtProductCode
        '
        Me.txtProductCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProductCode.Location = New System.Drawing.Point(46, 0)
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.ReadOnly = True
        Me.txtProductCode.Size = New System.Drawing.Size(158, 23)
        Me.txtProductCode.TabIndex = 0
        '
        'lblCustomerCodeLabel
        '
        Me.lblCustomerCodeLabel.Location = New System.Drawing.Point(0, 0)
        Me.lblCustomerCodeLabel.Name = "lblCustomerCodeLabel"
        Me.lblCustomerCodeLabel.Size = New System.Drawing.Size(40, 23)
        Me.lblCustomerCodeLabel.Text = "Code:"
        '
        'dgSale
        '
        Me.dgSale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgSale.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgSale.Location = New System.Drawing.Point(0, 85)
        Me.dgSale.Name = "dgSale"
        Me.dgSale.PreferredRowHeight = 28
        Me.dgSale.ReadOnly = True
        Me.dgSale.RowHeadersVisible = False
        Me.dgSale.Size = New System.Drawing.Size(238, 161)
        Me.dgSale.TabIndex = 4
        Me.dgSale.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleLineID)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleID)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleLineProductCode)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleLineDescription)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleLineProductPackingQuantity)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleLineQuantity)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.SaleLineUnitPrice)
        Me.DataGridTableStyle1.MappingName = "Table"
        '
        'SaleLineID
        '
        Me.SaleLineID.Format = ""
        Me.SaleLineID.FormatInfo = Nothing
        Me.SaleLineID.HeaderText = "SaleLineID"
        Me.SaleLineID.MappingName = "SaleLineID"
        Me.SaleLineID.Width = 0
        '
        'SaleID
        '
        Me.SaleID.Format = ""
        Me.SaleID.FormatInfo = Nothing
        Me.SaleID.HeaderText = "SaleID"
        Me.SaleID.MappingName = "SaleID"
        Me.SaleID.Width = 0
        '
        'SaleLineProductCode
        '
        Me.SaleLineProductCode.Format = ""
        Me.SaleLineProductCode.FormatInfo = Nothing
        Me.SaleLineProductCode.HeaderText = "Code"
        Me.SaleLineProductCode.MappingName = "SaleLineProductCode"
        '
        'SaleLineDescription
        '
        Me.SaleLineDescription.Format = ""
        Me.SaleLineDescription.FormatInfo = Nothing
        Me.SaleLineDescription.HeaderText = "Desc"
        Me.SaleLineDescription.MappingName = "SaleLineDescription"
        Me.SaleLineDescription.Width = 74
        '
        'SaleLineProductPackingQuantity
        '
        Me.SaleLineProductPackingQuantity.Format = ""
        Me.SaleLineProductPackingQuantity.FormatInfo = Nothing
        Me.SaleLineProductPackingQuantity.HeaderText = "P"
        Me.SaleLineProductPackingQuantity.MappingName = "SaleLineProductPackingQuantity"
        Me.SaleLineProductPackingQuantity.Width = 18
        '
        'SaleLineQuantity
        '
        Me.SaleLineQuantity.Format = ""
        Me.SaleLineQuantity.FormatInfo = Nothing
        Me.SaleLineQuantity.HeaderText = "Qty"
        Me.SaleLineQuantity.MappingName = "SaleLineQuantity"
        Me.SaleLineQuantity.Width = 30
        '
        'SaleLineUnitPrice
        '
        Me.SaleLineUnitPrice.Format = ""
        Me.SaleLineUnitPrice.FormatInfo = Nothing
        Me.SaleLineUnitPrice.HeaderText = "$/ea"
        Me.SaleLineUnitPrice.MappingName = "SaleLineUnitPrice"
        Me.SaleLineUnitPrice.Width = 40
        '
        'btnFinalize
        '
        Me.btnFinalize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinalize.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnFinalize.Location = New System.Drawing.Point(187, 246)
        Me.btnFinalize.Name = "btnFinalize"
        Me.btnFinalize.Size = New System.Drawing.Size(51, 23)
        Me.btnFinalize.TabIndex = 9
        Me.btnFinalize.Text = "Final"
        '
        'txtQuantity
        '
        Me.txtQuantity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuantity.Enabled = False
        Me.txtQuantity.Location = New System.Drawing.Point(204, 61)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(34, 23)
        Me.txtQuantity.TabIndex = 3
        '
        'lblQuantityLabel
        '
        Me.lblQuantityLabel.Location = New System.Drawing.Point(173, 62)
        Me.lblQuantityLabel.Name = "lblQuantityLabel"
        Me.lblQuantityLabel.Size = New System.Drawing.Size(31, 22)
        Me.lblQuantityLabel.Text = "Qty:"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(135, 246)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(51, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        '
        'txtProductPrice
        '
        Me.txtProductPrice.Enabled = False
        Me.txtProductPrice.Location = New System.Drawing.Point(117, 61)
        Me.txtProductPrice.Name = "txtProductPrice"
        Me.txtProductPrice.Size = New System.Drawing.Size(51, 23)
        Me.txtProductPrice.TabIndex = 2
        '
        'lblProductPriceLabel
        '
        Me.lblProductPriceLabel.Location = New System.Drawing.Point(80, 62)
        Me.lblProductPriceLabel.Name = "lblProductPriceLabel"
        Me.lblProductPriceLabel.Size = New System.Drawing.Size(37, 22)
        Me.lblProductPriceLabel.Text = "$/ea:"
        '
        'lblPackingQuantity
        '
        Me.lblPackingQuantity.Location = New System.Drawing.Point(0, 61)
        Me.lblPackingQuantity.Name = "lblPackingQuantity"
        Me.lblPackingQuantity.Size = New System.Drawing.Size(81, 22)
        Me.lblPackingQuantity.Text = "Q/pk:"
        '
        'lblProductDescriptionLabel
        '
        Me.lblProductDescriptionLabel.Location = New System.Drawing.Point(0, 23)
        Me.lblProductDescriptionLabel.Name = "lblProductDescriptionLabel"
        Me.lblProductDescriptionLabel.Size = New System.Drawing.Size(39, 22)
        Me.lblProductDescriptionLabel.Text = "Desc:"
        '
        'lblProductDescription
        '
        Me.lblProductDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductDescription.Location = New System.Drawing.Point(51, 23)
        Me.lblProductDescription.Name = "lblProductDescription"
        Me.lblProductDescription.Size = New System.Drawing.Size(187, 35)
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(71, 246)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(35, 23)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "Del"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Enabled = False
        Me.btnEdit.Location = New System.Drawing.Point(35, 246)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(35, 23)
        Me.btnEdit.TabIndex = 6
        Me.btnEdit.Text = "Edit"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(0, 246)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(34, 23)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "Add"
        '
        'frmEditSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(238, 269)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lblProductDescription)
        Me.Controls.Add(Me.lblProductDescriptionLabel)
        Me.Controls.Add(Me.lblPackingQuantity)
        Me.Controls.Add(Me.txtProductPrice)
        Me.Controls.Add(Me.lblProductPriceLabel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.lblQuantityLabel)
        Me.Controls.Add(Me.btnFinalize)
        Me.Controls.Add(Me.dgSale)
        Me.Controls.Add(Me.btnFindCode)
        Me.Controls.Add(Me.txtProductCode)
        Me.Controls.Add(Me.lblCustomerCodeLabel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditSale"
        Me.Text = "Edit Sale"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFindCode As System.Windows.Forms.Button
    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerCodeLabel As System.Windows.Forms.Label
    Friend WithEvents dgSale As System.Windows.Forms.DataGrid
    Friend WithEvents btnFinalize As System.Windows.Forms.Button
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents SaleLineID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SaleID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SaleLineProductCode As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblQuantityLabel As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtProductPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblProductPriceLabel As System.Windows.Forms.Label
    Friend WithEvents lblPackingQuantity As System.Windows.Forms.Label
    Friend WithEvents lblProductDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents lblProductDescription As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents SaleLineDescription As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SaleLineProductPackingQuantity As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SaleLineQuantity As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents SaleLineUnitPrice As System.Windows.Forms.DataGridTextBoxColumn
End Class
