''' <summary>
''' Password log-on dialog. OK hashes the typed text with clsSecurity.CreateHash and compares it
''' with g_strSystemPasswordHash, closing with OK on a match or clearing the box for another try.
''' The input keyboard is enabled only while the password box has focus.
''' </summary>
Public Class frmLogOn

    ''' <summary>
    ''' OK only when the hash of the password typed equals the stored system password hash.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If clsSecurity.CreateHash(txtPassword.Text, clsSecurity.HashType.MD5) = g_strSystemPasswordHash Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("Wrong password", MsgBoxStyle.Exclamation, "Log On")
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        ipKeyboard.Enabled = True
    End Sub

    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        ipKeyboard.Enabled = False
    End Sub

End Class
