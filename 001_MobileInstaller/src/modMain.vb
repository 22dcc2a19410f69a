' Runs an unattended device install driven by install.xml beside the executable. DoInstall reads
' it, optionally kills the process it names, installs each requiredcab then the appcab through
' clsCabInstaller, and optionally starts appstart, updating frmProgress between stages. Any failed
' stage closes the form, shows a system-modal error and stops the later stages. Main then tries to
' delete install.xml, ignoring errors.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Reflection
Imports System.Diagnostics
Imports System.Xml

Module modMain

    ''' <summary>
    ''' Set by DoInstall and read by Main; stays Nothing if the path lookup fails, so Main's delete
    ''' then throws and is ignored.
    ''' </summary>
    Private m_strInstallerPath As String

    Public Sub Main()

        DoInstall()

        Try
            ' Runs after both successful and failed installs, so the settings file is not reused
            ' on a later run; any delete error is swallowed.
            File.Delete(Path.Combine(m_strInstallerPath, "install.xml"))
        Catch ex As Exception

        End Try

    End Sub

    Public Sub DoInstall()

        Dim intTotal As Integer, intProgress As Integer

        ' Create progress form
        Dim frm As New frmProgress
        frm.Show()

        ' Determine path to installer
        frm.SetProgress("Initializing...", 0, 2)
        Try
            ' CodeBase is a URI string; LocalPath turns it into a file path whose directory holds
            ' install.xml and the CAB files.
            m_strInstallerPath = Path.GetDirectoryName(New Uri(Assembly.GetExecutingAssembly().GetName().CodeBase).LocalPath)
        Catch
            frm.Close()
            frm.Dispose()
            frm = Nothing
            MsgBox("Install Failed!" & vbCrLf & _
                   "Failed to get installer path.", _
                   MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, _
                   "Install Error")
            Exit Sub
        End Try

        ' Load install.xml
        frm.SetProgress("Initializing...", 1, 2)
        Dim docsettings As XmlDocument
        Dim xeSetting As XmlNode
        Dim xeInstall As XmlElement
        Try
            docsettings = New XmlDocument
            ' With no resolver, any external DTD or entity referenced by install.xml is not
            ' fetched during Load.
            docsettings.XmlResolver = Nothing
            docsettings.Load(Path.Combine(m_strInstallerPath, "install.xml"))
            xeInstall = docsettings.DocumentElement
            If xeInstall.Name <> "install" Then
                frm.Close()
                frm.Dispose()
                frm = Nothing
                MsgBox("Install Failed!" & vbCrLf & _
                       "Install settings are the wrong format.", _
                       MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, _
                       "Install Error")
                Exit Sub
            End If
        Catch
            frm.Close()
            frm.Dispose()
            frm = Nothing
            MsgBox("Install Failed!" & vbCrLf & _
                   "Unable to load install settings.", _
                   MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, _
                   "Install Error")
            Exit Sub
        End Try

        frm.SetProgress("Initializing...", 2, 2)

        ' Kill PID if supplied
        Try
            If Not xeInstall.Item("pid") Is Nothing Then
                frm.SetProgress("Closing application...", intProgress, intTotal)
                ' The pid text goes through CInt; non-numeric text, or an id with no running
                ' process, throws and ends the install.
                Using prcToTerminate As Process = Process.GetProcessById(CInt(xeInstall.Item("pid").InnerText))
                    prcToTerminate.Kill()
                End Using
            End If
        Catch
            frm.Close()
            frm.Dispose()
            frm = Nothing
            MsgBox("Install Failed!" & vbCrLf & _
                   "Unable to close the application.", _
                   MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, _
                   "Install Error")
            Exit Sub
        End Try

        ' Install required files
        intTotal = CountRequired(xeInstall) + 1
        frm.SetProgress("Installing support files...", intProgress, intTotal)
        Try
            ' Support CABs install in document order, and the first failure skips the rest.
            For Each xeSetting In xeInstall
                ' Only direct children of the root are considered and other element names are
                ' skipped; each file name is combined with the installer folder.
                If xeSetting.Name = "requiredcab" Then
                    frm.SetProgress("Installing support files...", intProgress, intTotal)
                    Dim cab As New clsCabInstaller(Path.Combine(m_strInstallerPath, xeSetting.InnerText))
                    cab.Install()
                    intProgress += 1
                End If
            Next
        Catch
            frm.Close()
            frm.Dispose()
            frm = Nothing
            MsgBox("Install Failed!" & vbCrLf & _
                   "Unable to install support files.", _
                   MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, _
                   "Install Error")
            Exit Sub
        End Try

        ' Install application
        frm.SetProgress("Installing application...", intProgress, intTotal)
        Try
            ' appcab is mandatory: if the element is missing, Item returns Nothing and reading
            ' InnerText throws, which lands in this catch.
            Dim cab As New clsCabInstaller(Path.Combine(m_strInstallerPath, xeInstall.Item("appcab").InnerText))
            cab.Install()
            intProgress += 1
        Catch
            frm.Close()
            frm.Dispose()
            frm = Nothing
            MsgBox("Install Failed!" & vbCrLf & _
                   "Unable to install application files.", _
                   MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, _
                   "Install Error")
            Exit Sub
        End Try

        ' Start application
        If Not xeInstall.Item("appstart") Is Nothing Then
            frm.SetProgress("Starting application...", intProgress, intTotal)
            Try
                ' Unlike the CAB names, this path is used as given rather than combined with the
                ' installer folder, and the program starts in its own directory.
                Dim fiApp As New IO.FileInfo(xeInstall.Item("appstart").InnerText)
                Using prcApp As New Process()
                    With prcApp
                        .StartInfo.FileName = fiApp.FullName
                        .StartInfo.UseShellExecute = False
                        .StartInfo.WorkingDirectory = fiApp.DirectoryName
                        ' The installer does not wait for the program; disposing the Process
                        ' object releases only its handle and leaves the program running.
                        .Start()
                    End With
                End Using
            Catch
                frm.Close()
                frm.Dispose()
                frm = Nothing
                MsgBox("Install Failed!" & vbCrLf & _
                       "Unable to start application.", _
                       MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, _
                       "Install Error")
                Exit Sub
            End Try
        End If

        ' Reached only when every stage succeeded; each failure branch closes and disposes the
        ' form itself before its message box.
        frm.Close()
        frm.Dispose()
        frm = Nothing

    End Sub

    ''' <summary>
    ''' Uses the same name test as the install loop, so the progress maximum matches the steps
    ''' taken.
    ''' </summary>
    Private Function CountRequired(ByVal xeInstall As XmlElement) As Integer
        Dim intCount As Integer
        Dim xeSetting As XmlNode
        For Each xeSetting In xeInstall
            If xeSetting.Name = "requiredcab" Then
                intCount += 1
            End If
        Next
        ' Returns 0 when the root has no requiredcab children, leaving a progress maximum of 1.
        Return intCount
    End Function

End Module
