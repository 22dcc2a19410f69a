' Installs one CAB file on the device by running wceload.exe silently and blocking until it exits;
' a nonzero exit code becomes an IOException.
Option Explicit On
Option Strict On

Imports System.Diagnostics
Imports System.IO

Public Class clsCabInstaller

    Private m_strCabFile As String

    Public Sub New(ByVal strCabFile As String)
        m_strCabFile = strCabFile
    End Sub

    Public Sub Install(Optional ByVal blnForce As Boolean = False)

        Using prc As New Process()
            With prc
                .StartInfo.FileName = "\windows\wceload.exe"
                .StartInfo.UseShellExecute = True
                ' Quotes are removed from the path before it is wrapped in quotes, so a path with
                ' spaces stays one argument.
                .StartInfo.Arguments = "/noui " & Chr(34) & Replace(m_strCabFile, Chr(34), "") & Chr(34)
                .Start()
                .WaitForExit()
                If .ExitCode <> 0 Then
                    Throw New IOException("Failed to install CAB file. Exit Code = " & .ExitCode)
                End If
            End With
        End Using

    End Sub

End Class
