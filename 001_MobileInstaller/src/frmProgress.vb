' Shows installer status and progress; SetProgress repaints and pumps messages so updates appear
' while the install blocks.
Option Explicit On
Option Strict On

Public Class frmProgress

    Public Sub SetProgress(ByVal strText As String, ByVal intValue As Integer, ByVal intMax As Integer)
        lblStatus.Text = strText
        pbProgress.Maximum = intMax
        pbProgress.Value = intValue
        Me.Refresh()
        Application.DoEvents()
    End Sub

End Class
