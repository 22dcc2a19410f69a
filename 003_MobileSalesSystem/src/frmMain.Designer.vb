<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnBeginSale = New System.Windows.Forms.Button
        Me.pnlUnderline = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnResumeSale = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSettings = New System.Windows.Forms.Button
        Me.pbBranding = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.timUploadUpdateTimer = New System.Windows.Forms.Timer
        Me.pbUpload = New System.Windows.Forms.ProgressBar
        Me.timUploadUpdateMessageTimer = New System.Windows.Forms.Timer
        Me.lblIncompleteSales = New System.Windows.Forms.Label
        Me.pnlUpload = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblUploadLabel = New System.Windows.Forms.Label
        Me.butSendNow = New System.Windows.Forms.Button
        Me.timUpdateAnnounce = New System.Windows.Forms.Timer
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAbout = New System.Windows.Forms.Button
        Me.butCancelSale = New System.Windows.Forms.Button
        Me.pnlUpload.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBeginSale
        '
        Me.btnBeginSale.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnBeginSale.Location = New System.Drawing.Point(16, 97)
        Me.btnBeginSale.Name = "btnBeginSale"
        Me.btnBeginSale.Size = New System.Drawing.Size(100, 28)
        Me.btnBeginSale.TabIndex = 0
        Me.btnBeginSale.Text = "Begin Sale"
        '
        'pnlUnderline
        '
        Me.pnlUnderline.BackColor = System.Drawing.Color.Blue
        Me.pnlUnderline.Location = New System.Drawing.Point(16, 93)
        Me.pnlUnderline.Name = "pnlUnderline"
        Me.pnlUnderline.Size = New System.Drawing.Size(206, 2)
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(0, 43)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(238, 26)
        Me.lblTitle.Text = "Mobile Sales System"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnResumeSale
        '
        Me.btnResumeSale.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnResumeSale.Location = New System.Drawing.Point(122, 97)
        Me.btnResumeSale.Name = "btnResumeSale"
        Me.btnResumeSale.Size = New System.Drawing.Size(100, 28)
        Me.btnResumeSale.TabIndex = 1
        Me.btnResumeSale.Text = "Resume Sale"
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnUpdate.Location = New System.Drawing.Point(16, 165)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(100, 28)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "Update"
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnExit.Location = New System.Drawing.Point(122, 199)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(100, 28)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit Program"
        '
        'btnSettings
        '
        Me.btnSettings.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSettings.Location = New System.Drawing.Point(122, 165)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(100, 28)
        Me.btnSettings.TabIndex = 2
        Me.btnSettings.Text = "Settings"
        '
        'pbBranding
        '
        Me.pbBranding.Image = CType(resources.GetObject("pbBranding.Image"), System.Drawing.Image)
        Me.pbBranding.Location = New System.Drawing.Point(0, 0)
        Me.pbBranding.Name = "pbBranding"
        Me.pbBranding.Size = New System.Drawing.Size(238, 40)
        Me.pbBranding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblStatus.Location = New System.Drawing.Point(3, 21)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(198, 20)
        Me.lblStatus.Text = "Idle"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'timUploadUpdateTimer
        '
        Me.timUploadUpdateTimer.Enabled = True
        '
        'pbUpload
        '
        Me.pbUpload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbUpload.Location = New System.Drawing.Point(3, 23)
        Me.pbUpload.Name = "pbUpload"
        Me.pbUpload.Size = New System.Drawing.Size(198, 17)
        Me.pbUpload.Visible = False
        '
        'timUploadUpdateMessageTimer
        '
        Me.timUploadUpdateMessageTimer.Interval = 5000
        '
        'lblIncompleteSales
        '
        Me.lblIncompleteSales.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIncompleteSales.Location = New System.Drawing.Point(3, 4)
        Me.lblIncompleteSales.Name = "lblIncompleteSales"
        Me.lblIncompleteSales.Size = New System.Drawing.Size(198, 20)
        Me.lblIncompleteSales.Text = "0 unfinished jobs"
        Me.lblIncompleteSales.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlUpload
        '
        Me.pnlUpload.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUpload.BackColor = System.Drawing.Color.White
        Me.pnlUpload.Controls.Add(Me.pbUpload)
        Me.pnlUpload.Controls.Add(Me.lblStatus)
        Me.pnlUpload.Controls.Add(Me.lblIncompleteSales)
        Me.pnlUpload.Location = New System.Drawing.Point(1, 1)
        Me.pnlUpload.Name = "pnlUpload"
        Me.pnlUpload.Size = New System.Drawing.Size(204, 43)
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.pnlUpload)
        Me.Panel1.Location = New System.Drawing.Point(16, 235)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(206, 45)
        '
        'lblUploadLabel
        '
        Me.lblUploadLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUploadLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblUploadLabel.Location = New System.Drawing.Point(19, 229)
        Me.lblUploadLabel.Name = "lblUploadLabel"
        Me.lblUploadLabel.Size = New System.Drawing.Size(37, 15)
        Me.lblUploadLabel.Text = "Status"
        '
        'butSendNow
        '
        Me.butSendNow.Enabled = False
        Me.butSendNow.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.butSendNow.Location = New System.Drawing.Point(16, 131)
        Me.butSendNow.Name = "butSendNow"
        Me.butSendNow.Size = New System.Drawing.Size(100, 28)
        Me.butSendNow.TabIndex = 6
        Me.butSendNow.Text = "Send Sale"
        '
        'timUpdateAnnounce
        '
        Me.timUpdateAnnounce.Enabled = True
        Me.timUpdateAnnounce.Interval = 1000
        '
        'lblCopyright
        '
        Me.lblCopyright.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCopyright.Location = New System.Drawing.Point(16, 65)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(206, 16)
        Me.lblCopyright.Text = "Copyright Valtatia PTY LTD © 2011"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(16, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 14)
        Me.Label1.Text = "Licensed to Lanbenex Consumer Products"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAbout
        '
        Me.btnAbout.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAbout.Location = New System.Drawing.Point(16, 199)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(100, 28)
        Me.btnAbout.TabIndex = 15
        Me.btnAbout.Text = "About"
        '
        'butCancelSale
        '
        Me.butCancelSale.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.butCancelSale.Location = New System.Drawing.Point(121, 131)
        Me.butCancelSale.Name = "butCancelSale"
        Me.butCancelSale.Size = New System.Drawing.Size(100, 28)
        Me.butCancelSale.TabIndex = 23
        Me.butCancelSale.Text = "Cancel Sale"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.butCancelSale)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.lblUploadLabel)
        Me.Controls.Add(Me.butSendNow)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbBranding)
        Me.Controls.Add(Me.pnlUnderline)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnResumeSale)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnBeginSale)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Mobile Sales"
        Me.pnlUpload.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBeginSale As System.Windows.Forms.Button
    Friend WithEvents pnlUnderline As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnResumeSale As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents pbBranding As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents timUploadUpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents pbUpload As System.Windows.Forms.ProgressBar
    Friend WithEvents timUploadUpdateMessageTimer As System.Windows.Forms.Timer
    Friend WithEvents lblIncompleteSales As System.Windows.Forms.Label
    Friend WithEvents pnlUpload As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblUploadLabel As System.Windows.Forms.Label
    Friend WithEvents butSendNow As System.Windows.Forms.Button
    Friend WithEvents timUpdateAnnounce As System.Windows.Forms.Timer
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents butCancelSale As System.Windows.Forms.Button
End Class
