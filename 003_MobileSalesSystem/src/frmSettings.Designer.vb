<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ipKeyboard = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.pnlScroll = New System.Windows.Forms.Panel
        Me.cmbSmtpConnectType = New System.Windows.Forms.ComboBox
        Me.txtUpdatePassword2 = New System.Windows.Forms.TextBox
        Me.lblUpdatePasswordLabel = New System.Windows.Forms.Label
        Me.txtUpdatePassword1 = New System.Windows.Forms.TextBox
        Me.txtSystemPassword2 = New System.Windows.Forms.TextBox
        Me.lblSystemPasswordLabel = New System.Windows.Forms.Label
        Me.txtSystemPassword1 = New System.Windows.Forms.TextBox
        Me.lblSmtpConnectTypeLabel = New System.Windows.Forms.Label
        Me.chkAlwaysAcceptSSLCert = New System.Windows.Forms.CheckBox
        Me.lblSmtpPasswordLabel = New System.Windows.Forms.Label
        Me.txtSmtpPassword = New System.Windows.Forms.TextBox
        Me.lblSmtpUsernameLabel = New System.Windows.Forms.Label
        Me.txtSmtpUsername = New System.Windows.Forms.TextBox
        Me.lblSmtpEmailLabel = New System.Windows.Forms.Label
        Me.txtSmtpEmail = New System.Windows.Forms.TextBox
        Me.lblSmtpPortLabel = New System.Windows.Forms.Label
        Me.txtSmtpPort = New System.Windows.Forms.TextBox
        Me.lblSmtpHostLabel = New System.Windows.Forms.Label
        Me.txtSmtpHost = New System.Windows.Forms.TextBox
        Me.lblUploadEmailSubjectLabel = New System.Windows.Forms.Label
        Me.txtUploadEmailSubject = New System.Windows.Forms.TextBox
        Me.lblUploadEmailAddressLabel = New System.Windows.Forms.Label
        Me.txtUploadEmailAddress = New System.Windows.Forms.TextBox
        Me.lblUpdateDownloadURILabel = New System.Windows.Forms.Label
        Me.txtUpdateDownloadURI = New System.Windows.Forms.TextBox
        Me.lblDefaultRepCodeLabel = New System.Windows.Forms.Label
        Me.txtDefaultRepCode = New System.Windows.Forms.TextBox
        Me.lblApplicationBackupPathLabel = New System.Windows.Forms.Label
        Me.txtApplicationBackupPath = New System.Windows.Forms.TextBox
        Me.lblApplicationDataDirectoryLabel = New System.Windows.Forms.Label
        Me.txtApplicationDataDirectory = New System.Windows.Forms.TextBox
        Me.pnlScroll.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(-2, 662)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(105, 23)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(133, 662)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(105, 23)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        '
        'pnlScroll
        '
        Me.pnlScroll.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScroll.AutoScroll = True
        Me.pnlScroll.Controls.Add(Me.cmbSmtpConnectType)
        Me.pnlScroll.Controls.Add(Me.txtUpdatePassword2)
        Me.pnlScroll.Controls.Add(Me.lblUpdatePasswordLabel)
        Me.pnlScroll.Controls.Add(Me.txtUpdatePassword1)
        Me.pnlScroll.Controls.Add(Me.txtSystemPassword2)
        Me.pnlScroll.Controls.Add(Me.lblSystemPasswordLabel)
        Me.pnlScroll.Controls.Add(Me.txtSystemPassword1)
        Me.pnlScroll.Controls.Add(Me.lblSmtpConnectTypeLabel)
        Me.pnlScroll.Controls.Add(Me.chkAlwaysAcceptSSLCert)
        Me.pnlScroll.Controls.Add(Me.lblSmtpPasswordLabel)
        Me.pnlScroll.Controls.Add(Me.txtSmtpPassword)
        Me.pnlScroll.Controls.Add(Me.lblSmtpUsernameLabel)
        Me.pnlScroll.Controls.Add(Me.txtSmtpUsername)
        Me.pnlScroll.Controls.Add(Me.lblSmtpEmailLabel)
        Me.pnlScroll.Controls.Add(Me.txtSmtpEmail)
        Me.pnlScroll.Controls.Add(Me.lblSmtpPortLabel)
        Me.pnlScroll.Controls.Add(Me.txtSmtpPort)
        Me.pnlScroll.Controls.Add(Me.lblSmtpHostLabel)
        Me.pnlScroll.Controls.Add(Me.txtSmtpHost)
        Me.pnlScroll.Controls.Add(Me.lblUploadEmailSubjectLabel)
        Me.pnlScroll.Controls.Add(Me.txtUploadEmailSubject)
        Me.pnlScroll.Controls.Add(Me.lblUploadEmailAddressLabel)
        Me.pnlScroll.Controls.Add(Me.txtUploadEmailAddress)
        Me.pnlScroll.Controls.Add(Me.lblUpdateDownloadURILabel)
        Me.pnlScroll.Controls.Add(Me.txtUpdateDownloadURI)
        Me.pnlScroll.Controls.Add(Me.lblDefaultRepCodeLabel)
        Me.pnlScroll.Controls.Add(Me.txtDefaultRepCode)
        Me.pnlScroll.Controls.Add(Me.lblApplicationBackupPathLabel)
        Me.pnlScroll.Controls.Add(Me.txtApplicationBackupPath)
        Me.pnlScroll.Controls.Add(Me.lblApplicationDataDirectoryLabel)
        Me.pnlScroll.Controls.Add(Me.txtApplicationDataDirectory)
        Me.pnlScroll.Location = New System.Drawing.Point(0, 0)
        Me.pnlScroll.Name = "pnlScroll"
        Me.pnlScroll.Size = New System.Drawing.Size(238, 662)
        '
        'cmbSmtpConnectType
        '
        Me.cmbSmtpConnectType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSmtpConnectType.Items.Add("Normal")
        Me.cmbSmtpConnectType.Items.Add("DirectSSL")
        Me.cmbSmtpConnectType.Items.Add("SSLAuto")
        Me.cmbSmtpConnectType.Items.Add("STARTTLS")
        Me.cmbSmtpConnectType.Location = New System.Drawing.Point(13, 504)
        Me.cmbSmtpConnectType.Name = "cmbSmtpConnectType"
        Me.cmbSmtpConnectType.Size = New System.Drawing.Size(222, 23)
        Me.cmbSmtpConnectType.TabIndex = 12
        '
        'txtUpdatePassword2
        '
        Me.txtUpdatePassword2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUpdatePassword2.Location = New System.Drawing.Point(13, 636)
        Me.txtUpdatePassword2.Name = "txtUpdatePassword2"
        Me.txtUpdatePassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUpdatePassword2.Size = New System.Drawing.Size(222, 23)
        Me.txtUpdatePassword2.TabIndex = 16
        '
        'lblUpdatePasswordLabel
        '
        Me.lblUpdatePasswordLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUpdatePasswordLabel.Location = New System.Drawing.Point(3, 596)
        Me.lblUpdatePasswordLabel.Name = "lblUpdatePasswordLabel"
        Me.lblUpdatePasswordLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblUpdatePasswordLabel.Text = "Updates Password: (twice)"
        '
        'txtUpdatePassword1
        '
        Me.txtUpdatePassword1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUpdatePassword1.Location = New System.Drawing.Point(13, 612)
        Me.txtUpdatePassword1.Name = "txtUpdatePassword1"
        Me.txtUpdatePassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUpdatePassword1.Size = New System.Drawing.Size(222, 23)
        Me.txtUpdatePassword1.TabIndex = 15
        '
        'txtSystemPassword2
        '
        Me.txtSystemPassword2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSystemPassword2.Location = New System.Drawing.Point(13, 570)
        Me.txtSystemPassword2.Name = "txtSystemPassword2"
        Me.txtSystemPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSystemPassword2.Size = New System.Drawing.Size(222, 23)
        Me.txtSystemPassword2.TabIndex = 14
        '
        'lblSystemPasswordLabel
        '
        Me.lblSystemPasswordLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSystemPasswordLabel.Location = New System.Drawing.Point(3, 530)
        Me.lblSystemPasswordLabel.Name = "lblSystemPasswordLabel"
        Me.lblSystemPasswordLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblSystemPasswordLabel.Text = "Settings Password: (twice)"
        '
        'txtSystemPassword1
        '
        Me.txtSystemPassword1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSystemPassword1.Location = New System.Drawing.Point(13, 546)
        Me.txtSystemPassword1.Name = "txtSystemPassword1"
        Me.txtSystemPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSystemPassword1.Size = New System.Drawing.Size(222, 23)
        Me.txtSystemPassword1.TabIndex = 13
        '
        'lblSmtpConnectTypeLabel
        '
        Me.lblSmtpConnectTypeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmtpConnectTypeLabel.Location = New System.Drawing.Point(3, 488)
        Me.lblSmtpConnectTypeLabel.Name = "lblSmtpConnectTypeLabel"
        Me.lblSmtpConnectTypeLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblSmtpConnectTypeLabel.Text = "Smtp Connect Type:"
        '
        'chkAlwaysAcceptSSLCert
        '
        Me.chkAlwaysAcceptSSLCert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAlwaysAcceptSSLCert.Location = New System.Drawing.Point(13, 171)
        Me.chkAlwaysAcceptSSLCert.Name = "chkAlwaysAcceptSSLCert"
        Me.chkAlwaysAcceptSSLCert.Size = New System.Drawing.Size(222, 20)
        Me.chkAlwaysAcceptSSLCert.TabIndex = 4
        Me.chkAlwaysAcceptSSLCert.Text = "Always Accept SSL Cert"
        '
        'lblSmtpPasswordLabel
        '
        Me.lblSmtpPasswordLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmtpPasswordLabel.Location = New System.Drawing.Point(3, 446)
        Me.lblSmtpPasswordLabel.Name = "lblSmtpPasswordLabel"
        Me.lblSmtpPasswordLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblSmtpPasswordLabel.Text = "Smtp Password:"
        '
        'txtSmtpPassword
        '
        Me.txtSmtpPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpPassword.Location = New System.Drawing.Point(13, 462)
        Me.txtSmtpPassword.Name = "txtSmtpPassword"
        Me.txtSmtpPassword.Size = New System.Drawing.Size(222, 23)
        Me.txtSmtpPassword.TabIndex = 11
        '
        'lblSmtpUsernameLabel
        '
        Me.lblSmtpUsernameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmtpUsernameLabel.Location = New System.Drawing.Point(3, 404)
        Me.lblSmtpUsernameLabel.Name = "lblSmtpUsernameLabel"
        Me.lblSmtpUsernameLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblSmtpUsernameLabel.Text = "Smtp Username:"
        '
        'txtSmtpUsername
        '
        Me.txtSmtpUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpUsername.Location = New System.Drawing.Point(13, 420)
        Me.txtSmtpUsername.Name = "txtSmtpUsername"
        Me.txtSmtpUsername.Size = New System.Drawing.Size(222, 23)
        Me.txtSmtpUsername.TabIndex = 10
        '
        'lblSmtpEmailLabel
        '
        Me.lblSmtpEmailLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmtpEmailLabel.Location = New System.Drawing.Point(3, 362)
        Me.lblSmtpEmailLabel.Name = "lblSmtpEmailLabel"
        Me.lblSmtpEmailLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblSmtpEmailLabel.Text = "Smtp Email:"
        '
        'txtSmtpEmail
        '
        Me.txtSmtpEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpEmail.Location = New System.Drawing.Point(13, 378)
        Me.txtSmtpEmail.Name = "txtSmtpEmail"
        Me.txtSmtpEmail.Size = New System.Drawing.Size(222, 23)
        Me.txtSmtpEmail.TabIndex = 9
        '
        'lblSmtpPortLabel
        '
        Me.lblSmtpPortLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmtpPortLabel.Location = New System.Drawing.Point(3, 320)
        Me.lblSmtpPortLabel.Name = "lblSmtpPortLabel"
        Me.lblSmtpPortLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblSmtpPortLabel.Text = "Smtp Port:"
        '
        'txtSmtpPort
        '
        Me.txtSmtpPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpPort.Location = New System.Drawing.Point(13, 336)
        Me.txtSmtpPort.Name = "txtSmtpPort"
        Me.txtSmtpPort.Size = New System.Drawing.Size(222, 23)
        Me.txtSmtpPort.TabIndex = 8
        '
        'lblSmtpHostLabel
        '
        Me.lblSmtpHostLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSmtpHostLabel.Location = New System.Drawing.Point(3, 278)
        Me.lblSmtpHostLabel.Name = "lblSmtpHostLabel"
        Me.lblSmtpHostLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblSmtpHostLabel.Text = "Smtp Host:"
        '
        'txtSmtpHost
        '
        Me.txtSmtpHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpHost.Location = New System.Drawing.Point(13, 294)
        Me.txtSmtpHost.Name = "txtSmtpHost"
        Me.txtSmtpHost.Size = New System.Drawing.Size(222, 23)
        Me.txtSmtpHost.TabIndex = 7
        '
        'lblUploadEmailSubjectLabel
        '
        Me.lblUploadEmailSubjectLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUploadEmailSubjectLabel.Location = New System.Drawing.Point(3, 236)
        Me.lblUploadEmailSubjectLabel.Name = "lblUploadEmailSubjectLabel"
        Me.lblUploadEmailSubjectLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblUploadEmailSubjectLabel.Text = "Upload Email Subject:"
        '
        'txtUploadEmailSubject
        '
        Me.txtUploadEmailSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUploadEmailSubject.Location = New System.Drawing.Point(13, 252)
        Me.txtUploadEmailSubject.Name = "txtUploadEmailSubject"
        Me.txtUploadEmailSubject.Size = New System.Drawing.Size(222, 23)
        Me.txtUploadEmailSubject.TabIndex = 6
        '
        'lblUploadEmailAddressLabel
        '
        Me.lblUploadEmailAddressLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUploadEmailAddressLabel.Location = New System.Drawing.Point(3, 194)
        Me.lblUploadEmailAddressLabel.Name = "lblUploadEmailAddressLabel"
        Me.lblUploadEmailAddressLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblUploadEmailAddressLabel.Text = "Upload Email Address:"
        '
        'txtUploadEmailAddress
        '
        Me.txtUploadEmailAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUploadEmailAddress.Location = New System.Drawing.Point(13, 210)
        Me.txtUploadEmailAddress.Name = "txtUploadEmailAddress"
        Me.txtUploadEmailAddress.Size = New System.Drawing.Size(222, 23)
        Me.txtUploadEmailAddress.TabIndex = 5
        '
        'lblUpdateDownloadURILabel
        '
        Me.lblUpdateDownloadURILabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUpdateDownloadURILabel.Location = New System.Drawing.Point(3, 126)
        Me.lblUpdateDownloadURILabel.Name = "lblUpdateDownloadURILabel"
        Me.lblUpdateDownloadURILabel.Size = New System.Drawing.Size(232, 16)
        Me.lblUpdateDownloadURILabel.Text = "CSV Update URI:"
        '
        'txtUpdateDownloadURI
        '
        Me.txtUpdateDownloadURI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUpdateDownloadURI.Location = New System.Drawing.Point(13, 142)
        Me.txtUpdateDownloadURI.Name = "txtUpdateDownloadURI"
        Me.txtUpdateDownloadURI.Size = New System.Drawing.Size(222, 23)
        Me.txtUpdateDownloadURI.TabIndex = 3
        '
        'lblDefaultRepCodeLabel
        '
        Me.lblDefaultRepCodeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDefaultRepCodeLabel.Location = New System.Drawing.Point(3, 84)
        Me.lblDefaultRepCodeLabel.Name = "lblDefaultRepCodeLabel"
        Me.lblDefaultRepCodeLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblDefaultRepCodeLabel.Text = "Default Rep Code:"
        '
        'txtDefaultRepCode
        '
        Me.txtDefaultRepCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDefaultRepCode.Location = New System.Drawing.Point(13, 100)
        Me.txtDefaultRepCode.Name = "txtDefaultRepCode"
        Me.txtDefaultRepCode.Size = New System.Drawing.Size(222, 23)
        Me.txtDefaultRepCode.TabIndex = 2
        '
        'lblApplicationBackupPathLabel
        '
        Me.lblApplicationBackupPathLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblApplicationBackupPathLabel.Location = New System.Drawing.Point(3, 42)
        Me.lblApplicationBackupPathLabel.Name = "lblApplicationBackupPathLabel"
        Me.lblApplicationBackupPathLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblApplicationBackupPathLabel.Text = "Backups Directory:"
        '
        'txtApplicationBackupPath
        '
        Me.txtApplicationBackupPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApplicationBackupPath.Location = New System.Drawing.Point(13, 58)
        Me.txtApplicationBackupPath.Name = "txtApplicationBackupPath"
        Me.txtApplicationBackupPath.Size = New System.Drawing.Size(222, 23)
        Me.txtApplicationBackupPath.TabIndex = 1
        '
        'lblApplicationDataDirectoryLabel
        '
        Me.lblApplicationDataDirectoryLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblApplicationDataDirectoryLabel.Location = New System.Drawing.Point(3, 0)
        Me.lblApplicationDataDirectoryLabel.Name = "lblApplicationDataDirectoryLabel"
        Me.lblApplicationDataDirectoryLabel.Size = New System.Drawing.Size(232, 16)
        Me.lblApplicationDataDirectoryLabel.Text = "App Data Directory:"
        '
        'txtApplicationDataDirectory
        '
        Me.txtApplicationDataDirectory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApplicationDataDirectory.Location = New System.Drawing.Point(13, 16)
        Me.txtApplicationDataDirectory.Name = "txtApplicationDataDirectory"
        Me.txtApplicationDataDirectory.Size = New System.Drawing.Size(222, 23)
        Me.txtApplicationDataDirectory.TabIndex = 0
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 685)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlScroll)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.Text = "Settings"
        Me.pnlScroll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ipKeyboard As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents pnlScroll As System.Windows.Forms.Panel
    Friend WithEvents lblSmtpPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents txtSmtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblSmtpUsernameLabel As System.Windows.Forms.Label
    Friend WithEvents txtSmtpUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblSmtpEmailLabel As System.Windows.Forms.Label
    Friend WithEvents txtSmtpEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblSmtpPortLabel As System.Windows.Forms.Label
    Friend WithEvents txtSmtpPort As System.Windows.Forms.TextBox
    Friend WithEvents lblSmtpHostLabel As System.Windows.Forms.Label
    Friend WithEvents txtSmtpHost As System.Windows.Forms.TextBox
    Friend WithEvents lblUploadEmailSubjectLabel As System.Windows.Forms.Label
    Friend WithEvents txtUploadEmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents lblUploadEmailAddressLabel As System.Windows.Forms.Label
    Friend WithEvents txtUploadEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblUpdateDownloadURILabel As System.Windows.Forms.Label
    Friend WithEvents txtUpdateDownloadURI As System.Windows.Forms.TextBox
    Friend WithEvents lblDefaultRepCodeLabel As System.Windows.Forms.Label
    Friend WithEvents txtDefaultRepCode As System.Windows.Forms.TextBox
    Friend WithEvents lblApplicationBackupPathLabel As System.Windows.Forms.Label
    Friend WithEvents txtApplicationBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents lblApplicationDataDirectoryLabel As System.Windows.Forms.Label
    Friend WithEvents txtApplicationDataDirectory As System.Windows.Forms.TextBox
    Friend WithEvents chkAlwaysAcceptSSLCert As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSmtpConnectType As System.Windows.Forms.ComboBox
    Friend WithEvents txtUpdatePassword2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUpdatePasswordLabel As System.Windows.Forms.Label
    Friend WithEvents txtUpdatePassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSystemPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents txtSystemPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSmtpConnectTypeLabel As System.Windows.Forms.Label
End Class
