Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports MobileUpdateLibrary

''' <summary>
''' A catalogue and its CABs served by python3 -m http.server on a free loopback port from a
''' temporary folder.
''' </summary>
Public Class UpdateManagerTests
    Implements IDisposable

    Private ReadOnly m_strRoot As String = Path.Combine(Path.GetTempPath(), "update-test-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' http.server writes its request lines to stderr, and the shell sends stderr to this file, so
    ''' the log shows each requested path.
    ''' </summary>
    Private ReadOnly m_strServerLog As String = Path.Combine(m_strRoot, "server.log")
    Private ReadOnly m_prcServer As Process
    Private ReadOnly m_strBase As String

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(m_strRoot, "www", "cabs"))
        For Each strName As String In New String() {"support.cab", "readme.txt", "app.cab"}
            File.WriteAllText(Path.Combine(m_strRoot, "www", "cabs", strName), "content of " & strName)
        Next
        ' Binding to port 0 gets a free port, which is released again for the server to use.
        Dim tlPort As New TcpListener(IPAddress.Loopback, 0)
        tlPort.Start()
        Dim intPort As Integer = CType(tlPort.LocalEndpoint, IPEndPoint).Port
        tlPort.Stop()
        m_strBase = "http://127.0.0.1:" & intPort & "/"
        ' The shell does the stderr redirect. exec replaces the shell with python3, so Kill stops
        ' the server itself.
        Dim psi As New ProcessStartInfo("sh", "-c ""exec python3 -m http.server " & intPort & " --bind 127.0.0.1 --directory www 2>server.log""")
        psi.UseShellExecute = False
        ' The relative "www" and "server.log" both resolve against this root.
        psi.WorkingDirectory = m_strRoot
        m_prcServer = Process.Start(psi)
        ' Retries the connection every 100 ms and rethrows once 20 s have passed.
        Dim dtEnd As Date = Now.AddSeconds(20)
        Do
            Try
                Using tc As New TcpClient("127.0.0.1", intPort)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > dtEnd Then Throw
                Thread.Sleep(100)
            End Try
        Loop
        File.WriteAllText(Path.Combine(m_strRoot, "www", "updates.xml"),
            "<?xml version=""1.0""?><updates><software><name>MobileSalesSystem</name><latestversion>1.2.0.0</latestversion><versions>" &
            "<version version=""1.1.0.0""><basepath>" & m_strBase & "old/</basepath><appcab>app.cab</appcab></version>" &
            "<version version=""1.2.0.0""><assembly>MobileSalesSystem</assembly><basepath>" & m_strBase & "cabs/?key=abc</basepath>" &
            "<requiredcab>support.cab</requiredcab><download>readme.txt?lang=en</download><appcab>app.cab</appcab>" &
            "<appstart>\Program Files\MobileSales\MobileSalesSystem.exe</appstart></version></versions></software></updates>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server is killed and waited for, so its port is free for the next test.
        m_prcServer.Kill()
        m_prcServer.WaitForExit()
        m_prcServer.Dispose()
    End Sub

    <Fact>
    Public Sub CatalogueFromUrlListsComparesAndDownloads()
        Dim um As New UpdateManager(m_strBase & "updates.xml")
        um.RefreshUpdates()
        Assert.Equal(New String() {"MobileSalesSystem"}, um.GetSoftwareList().ToArray())
        ' True only when the given version is older than the latest; an equal version or an
        ' unknown name gives False.
        Assert.True(um.CompareLatestVersion("MobileSalesSystem", New Version(1, 1, 0, 0)))
        Assert.False(um.CompareLatestVersion("MobileSalesSystem", New Version(1, 2, 0, 0)))
        Assert.False(um.CompareLatestVersion("OtherSoftware", New Version(1, 0)))

        Dim strTemp As String = Path.Combine(Path.GetTempPath(), "Valtatia Temp")
        ' Clearing the temp folder ensures that the files checked below come from this download.
        If Directory.Exists(strTemp) Then Directory.Delete(strTemp, True)
        um.GetSoftware("MobileSalesSystem").GetLatestVersion().Download()

        ' The installer is the one 001 builds, carried inside the library.
        Assert.Equal("MobileInstaller", Reflection.AssemblyName.GetAssemblyName(Path.Combine(strTemp, "installer.exe")).Name)
        Assert.Equal("content of support.cab", File.ReadAllText(Path.Combine(strTemp, "support.cab")))
        Assert.Equal("content of readme.txt", File.ReadAllText(Path.Combine(strTemp, "readme.txt")))
        Assert.Equal("content of app.cab", File.ReadAllText(Path.Combine(strTemp, "app.cab")))
        Dim xd As New XmlDocument()
        xd.Load(Path.Combine(strTemp, "install.xml"))
        Dim xe As XmlElement = xd.DocumentElement
        Assert.Equal("install", xe.Name)
        Assert.Equal("support.cab", xe("requiredcab").InnerText)
        Assert.Equal("readme.txt", xe("download").InnerText)
        Assert.Equal("app.cab", xe("appcab").InnerText)
        Assert.Equal("\Program Files\MobileSales\MobileSalesSystem.exe", xe("appstart").InnerText)
        ' Download records the current process id as the process the installer is to close.
        Assert.Equal(Process.GetCurrentProcess().Id.ToString(), xe("pid").InnerText)

        ' The basepath's query string is carried into each file's address and merged with its own.
        Dim strLog As String = File.ReadAllText(m_strServerLog)
        ' The trailing space ends the path before the HTTP version in the log line, so no extra
        ' query can follow unnoticed.
        Assert.Contains("GET /cabs/support.cab?key=abc ", strLog)
        Assert.Contains("GET /cabs/readme.txt?key=abc&lang=en ", strLog)
    End Sub

    <Fact>
    Public Sub InstallBeforeDownloadThrows()
        Dim um As New UpdateManager(New Uri(m_strBase & "updates.xml"))
        um.RefreshUpdates()
        ' Installing with nothing downloaded is expected to throw FileNotFoundException.
        Assert.Throws(Of FileNotFoundException)(Sub() um.GetSoftware("MobileSalesSystem").GetLatestVersion().Install())
    End Sub

    <Fact>
    Public Sub CatalogueFromStreamGivesTheSameList()
        Using fs As FileStream = File.OpenRead(Path.Combine(m_strRoot, "www", "updates.xml"))
            ' Built from a stream, the catalogue is read at once, with no RefreshUpdates call.
            Dim um As New UpdateManager(fs)
            Assert.Equal(New String() {"MobileSalesSystem"}, um.GetSoftwareList().ToArray())
            Assert.Equal(New Version(1, 2, 0, 0), um.GetSoftware("MobileSalesSystem").LatestVersion)
            ' Both versions from the catalogue are listed.
            Assert.Equal(2, um.GetSoftware("MobileSalesSystem").UpdateVersions.Count)
        End Using
    End Sub

End Class
