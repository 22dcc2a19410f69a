Public Class frmSettings

    ''' <summary>
    ''' Run each time the form is loaded. Initially write the settings to the form so they
    ''' can be edited.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Namespaced</remarks>
    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PutSettings()
    End Sub

    ''' <summary>
    ''' If the form is valid then gather all the settings from the form and
    ''' write them to the configuration data file.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Namespaced</remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If ValidateForm() Then
            GrabSettings()
            WriteConfigurationData()
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    
    ''' <summary>
    ''' Takes the value of a textbox. If the value is not an integer, or is outside
    ''' the specified range then the user is notified and the focus is moved to
    ''' that textbox
    ''' </summary>
    ''' <param name="txtTextbox">Takes in the TextBox to be verified by reference</param>
    ''' <param name="intMin">Specifies the minumum value allowed in the textbox. Defualts to the lowest integer value.</param>
    ''' <param name="intMax">Specifies the maximum value allowed in the textbox. Defualts to the highest integer value.</param>
    ''' <returns>True if the textbox is valid</returns>
    ''' <remarks>Namespaced</remarks>
    Private Function ValidateNumeric(ByRef txtTextbox As TextBox, Optional ByVal intMin As Integer = Integer.MinValue, Optional ByVal intMax As Integer = Integer.MaxValue) As Boolean
        Dim value As Integer
        Try
            value = Integer.Parse(txtTextbox.Text)
            If (value < intMin) Or (value > intMax) Then
                MsgBox("Number out of bounds")
                txtTextbox.Focus()
                Return False
            End If
        Catch
            MsgBox("Number required")
            txtTextbox.Focus()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Takes the value of a textbox. If the value is length 0,
    ''' then the user is notified and the focus is moved to
    ''' that textbox
    ''' </summary>
    ''' <param name="txtTextbox">Takes in the TextBox to be verified by reference</param>
    ''' <returns>True if the textbox is valid</returns>
    ''' <remarks>Namespaced</remarks>
    Private Function ValidateString(ByRef txtTextbox As TextBox) As Boolean
        If txtTextbox.Text.Length = 0 Then
            MsgBox("Entry is blank")
            txtTextbox.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Ensures that all textboxes contain valid data
    ''' </summary>
    ''' <returns>True if the formdata is valid</returns>
    ''' <remarks>Namespaced</remarks>
    Private Function ValidateForm() As Boolean
        If Not ValidateString(txtApplicationDataDirectory) Then Return False
        If Not ValidateString(txtApplicationBackupPath) Then Return False
        If Not ValidateString(txtUpdateDownloadURI) Then Return False
        If Not ValidateString(txtUploadEmailAddress) Then Return False
        If Not ValidateString(txtSmtpHost) Then Return False
        If Not ValidateNumeric(txtSmtpPort, 1, 65535) Then Return False
        If Not ValidateString(txtSmtpEmail) Then Return False
        If Not ValidateString(txtSmtpUsername) Then Return False
        If Not ValidateString(txtSmtpPassword) Then Return False

        If (txtSystemPassword1.Text.Length > 0) Or (txtSystemPassword2.Text.Length > 0) Then
            If txtSystemPassword1.Text.Length = 0 Then
                MsgBox("Password mismatch")
                txtSystemPassword1.Focus()
                Return False
            End If
            If txtSystemPassword2.Text.Length = 0 Then
                MsgBox("Password mismatch")
                txtSystemPassword2.Focus()
                Return False
            End If
            If txtSystemPassword1.Text <> txtSystemPassword2.Text Then
                MsgBox("Password mismatch")
                txtSystemPassword1.Focus()
                Return False
            End If
        End If

        If (txtUpdatePassword1.Text.Length > 0) Or (txtUpdatePassword2.Text.Length > 0) Then
            If txtUpdatePassword1.Text.Length = 0 Then
                MsgBox("Password mismatch")
                txtUpdatePassword1.Focus()
                Return False
            End If
            If txtUpdatePassword2.Text.Length = 0 Then
                MsgBox("Password mismatch")
                txtUpdatePassword2.Focus()
                Return False
            End If
            If txtUpdatePassword1.Text <> txtUpdatePassword2.Text Then
                MsgBox("Password mismatch")
                txtUpdatePassword1.Focus()
                Return False
            End If
        End If


        Return True
    End Function

    ''' <summary>
    ''' Takes all settings into the form (useful at load time)
    ''' </summary>
    ''' <remarks>Namespaced</remarks>
    Private Sub PutSettings()
        txtApplicationDataDirectory.Text = g_strApplicationDataDirectory
        txtApplicationBackupPath.Text = g_strApplicationBackupPath

        txtDefaultRepCode.Text = g_strDefaultRepCode

        txtUpdateDownloadURI.Text = g_strUpdateDownloadURI

        chkAlwaysAcceptSSLCert.Checked = g_blnAlwaysAcceptSSLCert

        txtUploadEmailAddress.Text = g_strUploadEmailAddress
        txtUploadEmailSubject.Text = g_strUploadEmailSubject

        txtSmtpHost.Text = g_strSmtpHost
        txtSmtpPort.Text = CStr(g_intSmtpPort)
        txtSmtpEmail.Text = g_strSmtpEmail
        txtSmtpUsername.Text = g_strSmtpUsername
        txtSmtpPassword.Text = g_strSmtpPassword
        cmbSmtpConnectType.Text = g_strSmtpConnectType
    End Sub

    ''' <summary>
    ''' Takes the data from form and writes them to global variable
    ''' </summary>
    ''' <remarks>Namespaced</remarks>
    Private Sub GrabSettings()
        g_strApplicationDataDirectory = txtApplicationDataDirectory.Text
        g_strApplicationBackupPath = txtApplicationBackupPath.Text

        g_strDefaultRepCode = txtDefaultRepCode.Text

        g_strUpdateDownloadURI = txtUpdateDownloadURI.Text

        g_blnAlwaysAcceptSSLCert = chkAlwaysAcceptSSLCert.Checked

        g_strUploadEmailAddress = txtUploadEmailAddress.Text
        g_strUploadEmailSubject = txtUploadEmailSubject.Text

        g_strSmtpHost = txtSmtpHost.Text
        g_intSmtpPort = Integer.Parse(txtSmtpPort.Text)
        g_strSmtpEmail = txtSmtpEmail.Text
        g_strSmtpUsername = txtSmtpUsername.Text
        g_strSmtpPassword = txtSmtpPassword.Text
        g_strSmtpConnectType = cmbSmtpConnectType.Text

        If (txtSystemPassword1.Text.Length > 0) Then
            g_strSystemPasswordHash = clsSecurity.CreateHash(txtSystemPassword1.Text, clsSecurity.HashType.MD5)
        End If

        If (txtUpdatePassword1.Text.Length > 0) Then
            g_strUpdatePassword = txtUpdatePassword1.Text
        End If
    End Sub

    ''' <summary>
    ''' Enables and disables the InputPanel control on getting and losing focus on the TextBoxes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Namespaced</remarks>
    Private Sub TextField_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmtpUsername.GotFocus, txtSmtpPassword.GotFocus, txtSmtpEmail.GotFocus, txtSmtpPort.GotFocus, txtSmtpHost.GotFocus, txtApplicationDataDirectory.GotFocus, txtApplicationBackupPath.GotFocus, txtDefaultRepCode.GotFocus, txtUpdateDownloadURI.GotFocus, txtUploadEmailAddress.GotFocus, txtUploadEmailSubject.GotFocus, txtUpdatePassword2.GotFocus, txtUpdatePassword1.GotFocus, txtSystemPassword2.GotFocus, txtSystemPassword1.GotFocus
        ipKeyboard.Enabled = True
    End Sub

    ''' <summary>
    ''' Enables and disables the InputPanel control on getting and losing focus on the TextBoxes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Namespaced</remarks>
    Private Sub TextField_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmtpUsername.LostFocus, txtSmtpPassword.LostFocus, txtSmtpEmail.LostFocus, txtSmtpPort.LostFocus, txtSmtpHost.LostFocus, txtApplicationDataDirectory.LostFocus, txtApplicationBackupPath.LostFocus, txtDefaultRepCode.LostFocus, txtUpdateDownloadURI.LostFocus, txtUploadEmailAddress.LostFocus, txtUploadEmailSubject.LostFocus, txtUpdatePassword2.LostFocus, txtUpdatePassword1.LostFocus, txtSystemPassword2.LostFocus, txtSystemPassword1.LostFocus
        ipKeyboard.Enabled = False
    End Sub
End Class
