Imports System.Diagnostics
Imports System.Threading

''' <summary>
''' Runs the built installer as a process on an install.xml beside a copy of it, with the CAB loader
''' stand-in (/windows/wceload.exe, from stubs/wceload) recording each CAB it is asked for.
''' </summary>
Public Class InstallerTests

    ''' <summary>
    ''' Builds a fresh temp folder for one run and returns its path. The folder holds a copy of the
    ''' installer, two required CABs, the app CAB only when asked, an executable app.sh and an
    ''' install.xml naming them. The Guid in the folder name keeps repeated runs apart.
    ''' </summary>
    Private Shared Function PrepareFolder(ByVal blnAppCabPresent As Boolean) As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "installer-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MobileInstaller.exe"), Path.Combine(strDir, "MobileInstaller.exe"))
        File.WriteAllText(Path.Combine(strDir, "one.cab"), "cab")
        File.WriteAllText(Path.Combine(strDir, "two.cab"), "cab")
        ' When False, the third loader call names a file that does not exist, which drives the
        ' error path in MissingAppCabStopsAtTheInstallError.
        If blnAppCabPresent Then File.WriteAllText(Path.Combine(strDir, "app.cab"), "cab")
        ' appstart leaves a marker file, so the test sees whether the application was started.
        File.WriteAllText(Path.Combine(strDir, "app.sh"), "#!/bin/sh" & vbLf & "touch """ & Path.Combine(strDir, "started") & """" & vbLf)
        ' appstart can only run the script if it is executable. WaitForExit makes sure the mode is
        ' set before the installer starts.
        Process.Start("chmod", "+x """ & Path.Combine(strDir, "app.sh") & """").WaitForExit()
        ' one.cab is listed before two.cab, and the first test expects the loader calls in that
        ' order, followed by app.cab. appstart holds an absolute path.
        File.WriteAllText(Path.Combine(strDir, "install.xml"),
            "<?xml version=""1.0""?><install><requiredcab>one.cab</requiredcab><requiredcab>two.cab</requiredcab>" &
            "<appcab>app.cab</appcab><appstart>" & Path.Combine(strDir, "app.sh") & "</appstart></install>")
        Return strDir
    End Function

    Private Shared Function StartInstaller(ByVal strDir As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(strDir, "MobileInstaller.exe") & """")
        ' UseShellExecute must be False for EnvironmentVariables to reach the child process.
        psi.UseShellExecute = False
        ' MONO_IOMAP=all lets Mono resolve Windows-style paths, with backslashes and any letter
        ' case, on this file system.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        ' The loader writes one line per call to this file, and Recorded reads it back.
        psi.EnvironmentVariables("WCELOAD_LOG") = Path.Combine(strDir, "wceload.log")
        Return Process.Start(psi)
    End Function

    ''' <summary>
    ''' Returns the loader calls in order, or an empty array when no log was written.
    ''' </summary>
    Private Shared Function Recorded(ByVal strDir As String) As String()
        Dim strLog As String = Path.Combine(strDir, "wceload.log")
        If Not File.Exists(strLog) Then Return New String() {}
        Return File.ReadAllLines(strLog)
    End Function

    <Fact>
    Public Sub InstallsRequiredCabsInOrderThenAppCabAndStartsApp()
        Dim strDir As String = PrepareFolder(True)
        Using prc As Process = StartInstaller(strDir)
            ' The 60-second limit makes a hung installer fail the test instead of blocking the
            ' run.
            Assert.True(prc.WaitForExit(60000))
        End Using
        Assert.Equal(New String() {
            "/noui " & Path.Combine(strDir, "one.cab"),
            "/noui " & Path.Combine(strDir, "two.cab"),
            "/noui " & Path.Combine(strDir, "app.cab")}, Recorded(strDir))
        Assert.False(File.Exists(Path.Combine(strDir, "install.xml")))
        ' The application may start after the installer exits, so this polls for the marker for up
        ' to 10 seconds in 100 ms steps.
        Dim dtEnd As Date = Now.AddSeconds(10)
        While Not File.Exists(Path.Combine(strDir, "started")) AndAlso Now < dtEnd
            Thread.Sleep(100)
        End While
        Assert.True(File.Exists(Path.Combine(strDir, "started")))
    End Sub

    <Fact>
    Public Sub MissingAppCabStopsAtTheInstallError()
        Dim strDir As String = PrepareFolder(False)
        Using prc As Process = StartInstaller(strDir)
            Dim dtEnd As Date = Now.AddSeconds(60)
            ' Waits until the third call, the one for app.cab, is logged, or until 60 seconds
            ' pass.
            While Recorded(strDir).Length < 3 AndAlso Now < dtEnd
                Thread.Sleep(100)
            End While
            ' The loader refused the app CAB; the installer now waits at its error box and never
            ' starts the application.
            Thread.Sleep(2000)
            Assert.False(prc.HasExited)
            Assert.False(File.Exists(Path.Combine(strDir, "started")))
            ' Kill ends the blocked process, so disposing it does not hang.
            prc.Kill()
        End Using
        Assert.Equal("/noui " & Path.Combine(strDir, "app.cab"), Recorded(strDir)(2))
    End Sub

End Class
