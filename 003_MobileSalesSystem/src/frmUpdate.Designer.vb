<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.butOk = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.pnlUpdateSelect = New System.Windows.Forms.Panel()
        Me.btnProductsBrowse = New System.Windows.Forms.Button()
        Me.btnCustomersBrowse = New System.Windows.Forms.Button()
        Me.txtProductsFile = New System.Windows.Forms.TextBox()
        Me.txtCustomersFile = New System.Windows.Forms.TextBox()
        Me.lblProductsLabel = New System.Windows.Forms.Label()
        Me.lblCustomersLabel = New System.Windows.Forms.Label()
        Me.rbOnlineUpdate = New System.Windows.Forms.RadioButton()
        Me.rbOfflineUpdate = New System.Windows.Forms.RadioButton()
        Me.ofdCsvSelect = New System.Windows.Forms.OpenFileDialog()
        Me.rbSoftwareUpdate = New System.Windows.Forms.RadioButton()
        Me.pnlUpdateSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(3, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(232, 20)
        Me.lblTitle.Text = "Mobile Sales System Update"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'butOk
        '
        Me.butOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOk.Location = New System.Drawing.Point(85, 239)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(72, 27)
        Me.butOk.TabIndex = 1
        Me.butOk.Text = "Ok"
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(163, 239)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 27)
        Me.butCancel.TabIndex = 2
        Me.butCancel.Text = "Cancel"
        '
        'lblInstructions
        '
        Me.lblInstructions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstructions.Location = New System.Drawing.Point(3, 29)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(232, 53)
        Me.lblInstructions.Text = "Select your update method below. If using offline update, please select the updat" & _
            "e files as well."
        '
        'pnlUpdateSelect
        '
        Me.pnlUpdateSelect.Controls.Add(Me.rbSoftwareUpdate)
        Me.pnlUpdateSelect.Controls.Add(Me.btnProductsBrowse)
        Me.pnlUpdateSelect.Controls.Add(Me.btnCustomersBrowse)
        Me.pnlUpdateSelect.Controls.Add(Me.txtProductsFile)
        Me.pnlUpdateSelect.Controls.Add(Me.txtCustomersFile)
        Me.pnlUpdateSelect.Controls.Add(Me.lblProductsLabel)
        Me.pnlUpdateSelect.Controls.Add(Me.lblCustomersLabel)
        Me.pnlUpdateSelect.Controls.Add(Me.rbOnlineUpdate)
        Me.pnlUpdateSelect.Controls.Add(Me.rbOfflineUpdate)
        Me.pnlUpdateSelect.Location = New System.Drawing.Point(3, 85)
        Me.pnlUpdateSelect.Name = "pnlUpdateSelect"
        Me.pnlUpdateSelect.Size = New System.Drawing.Size(232, 148)
        '
        'btnProductsBrowse
        '
        Me.btnProductsBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProductsBrowse.Enabled = False
        Me.btnProductsBrowse.Location = New System.Drawing.Point(206, 58)
        Me.btnProductsBrowse.Name = "btnProductsBrowse"
        Me.btnProductsBrowse.Size = New System.Drawing.Size(23, 23)
        Me.btnProductsBrowse.TabIndex = 4
        Me.btnProductsBrowse.Text = "..."
        '
        'btnCustomersBrowse
        '
        Me.btnCustomersBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCustomersBrowse.Enabled = False
        Me.btnCustomersBrowse.Location = New System.Drawing.Point(206, 29)
        Me.btnCustomersBrowse.Name = "btnCustomersBrowse"
        Me.btnCustomersBrowse.Size = New System.Drawing.Size(23, 23)
        Me.btnCustomersBrowse.TabIndex = 2
        Me.btnCustomersBrowse.Text = "..."
        '
        'txtProductsFile
        '
        Me.txtProductsFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProductsFile.Enabled = False
        Me.txtProductsFile.Location = New System.Drawing.Point(106, 58)
        Me.txtProductsFile.Name = "txtProductsFile"
        Me.txtProductsFile.Size = New System.Drawing.Size(100, 23)
        Me.txtProductsFile.TabIndex = 3
        '
        'txtCustomersFile
        '
        Me.txtCustomersFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomersFile.Enabled = False
        Me.txtCustomersFile.Location = New System.Drawing.Point(106, 29)
        Me.txtCustomersFile.Name = "txtCustomersFile"
        Me.txtCustomersFile.Size = New System.Drawing.Size(100, 23)
        Me.txtCustomersFile.TabIndex = 1
        Me.txtCustomersFile.TabStop = False
        '
        'lblProductsLabel
        '
        Me.lblProductsLabel.Location = New System.Drawing.Point(28, 61)
        Me.lblProductsLabel.Name = "lblProductsLabel"
        Me.lblProductsLabel.Size = New System.Drawing.Size(75, 20)
        Me.lblProductsLabel.Text = "Products:"
        '
        'lblCustomersLabel
        '
        Me.lblCustomersLabel.Location = New System.Drawing.Point(28, 32)
        Me.lblCustomersLabel.Name = "lblCustomersLabel"
        Me.lblCustomersLabel.Size = New System.Drawing.Size(75, 20)
        Me.lblCustomersLabel.Text = "Customers:"
        '
        'rbOnlineUpdate
        '
        Me.rbOnlineUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbOnlineUpdate.Checked = True
        Me.rbOnlineUpdate.Location = New System.Drawing.Point(3, 87)
        Me.rbOnlineUpdate.Name = "rbOnlineUpdate"
        Me.rbOnlineUpdate.Size = New System.Drawing.Size(226, 20)
        Me.rbOnlineUpdate.TabIndex = 5
        Me.rbOnlineUpdate.TabStop = False
        Me.rbOnlineUpdate.Text = "Online Update"
        '
        'rbOfflineUpdate
        '
        Me.rbOfflineUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbOfflineUpdate.Location = New System.Drawing.Point(3, 3)
        Me.rbOfflineUpdate.Name = "rbOfflineUpdate"
        Me.rbOfflineUpdate.Size = New System.Drawing.Size(226, 20)
        Me.rbOfflineUpdate.TabIndex = 0
        Me.rbOfflineUpdate.TabStop = False
        Me.rbOfflineUpdate.Text = "Offline Update"
        '
        'ofdCsvSelect
        '
        Me.ofdCsvSelect.Filter = "CSV Files|*.csv|All Files (*.*)|*.*"
        Me.ofdCsvSelect.InitialDirectory = "\My Documents\Mobile Sales\Download"
        '
        'rbSoftwareUpdate
        '
        Me.rbSoftwareUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbSoftwareUpdate.Location = New System.Drawing.Point(3, 113)
        Me.rbSoftwareUpdate.Name = "rbSoftwareUpdate"
        Me.rbSoftwareUpdate.Size = New System.Drawing.Size(226, 20)
        Me.rbSoftwareUpdate.TabIndex = 7
        Me.rbSoftwareUpdate.TabStop = False
        Me.rbSoftwareUpdate.Text = "Software Update"
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(238, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlUpdateSelect)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOk)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmUpdate"
        Me.Text = "Mobile Sales"
        Me.pnlUpdateSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents pnlUpdateSelect As System.Windows.Forms.Panel
    Friend WithEvents btnProductsBrowse As System.Windows.Forms.Button
    Friend WithEvents btnCustomersBrowse As System.Windows.Forms.Button
    Friend WithEvents txtProductsFile As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomersFile As System.Windows.Forms.TextBox
    Friend WithEvents lblProductsLabel As System.Windows.Forms.Label
    Friend WithEvents lblCustomersLabel As System.Windows.Forms.Label
    Friend WithEvents rbOnlineUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents rbOfflineUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents ofdCsvSelect As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rbSoftwareUpdate As System.Windows.Forms.RadioButton
End Class
