Imports System.Threading
Imports System.Windows.Forms

Public Class SettingsTests
    Inherits TestFolders
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test and disposes it afterwards, so
    ''' deleting the settings file here means the next test starts without one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(GetConfigurationFileName())
    End Sub

    <Fact>
    Public Sub EverySettingIsWrittenAndReadBack()
        ' The three update dates are this base date plus 0, 1 and 2 days, so a read-back that
        ' swaps two of them fails the comparison.
        Dim dDate As New DateTime(2011, 5, 6, 7, 8, 9)
        ' Every setting gets a value that differs from its blanked value below, so any setting
        ' that is not written, or not read back, shows up as a mismatch.
        g_strDatabaseName = "Test.sdf" : g_strCSVExportPath = "Out" : g_strAppErrorLog = "Err.log"
        g_strDefaultRepCode = "R7" : g_strUpdateDownloadURI = "http://127.0.0.1:1/ws.asmx" : g_strSoftwareUpdateDownloadURI = "http://127.0.0.1:2/u.xml"
        g_blnAlwaysAcceptSSLCert = True : g_strUploadEmailAddress = "to@example.com" : g_strUploadEmailSubject = "Sales"
        g_strSmtpHost = "127.0.0.1" : g_intSmtpPort = 2525 : g_strSmtpEmail = "from@example.com" : g_strSmtpUsername = "user"
        g_strSmtpPassword = "secret" : g_strSmtpConnectType = "STARTTLS" : g_strSystemPasswordHash = "hash" : g_strUpdatePassword = "upd"
        g_dUpdateCustomersFileDate = dDate : g_dUpdateProductsFileDate = dDate.AddDays(1) : g_dUpdateLastCheck = dDate.AddDays(2)
        ' The data and backup folders were set by the TestFolders constructor; they are kept here
        ' because they are blanked below with the rest and must come back from the file.
        Dim strDataDirectory As String = g_strApplicationDataDirectory, strBackupPath As String = g_strApplicationBackupPath
        WriteConfigurationData()

        ' Blanking every global before the load means any value present afterwards can only have
        ' come from the settings file.
        g_strApplicationDataDirectory = "" : g_strApplicationBackupPath = "" : g_strDatabaseName = "" : g_strCSVExportPath = "" : g_strAppErrorLog = ""
        g_strDefaultRepCode = "" : g_strUpdateDownloadURI = "" : g_strSoftwareUpdateDownloadURI = "" : g_blnAlwaysAcceptSSLCert = False
        g_strUploadEmailAddress = "" : g_strUploadEmailSubject = "" : g_strSmtpHost = "" : g_intSmtpPort = 0 : g_strSmtpEmail = ""
        g_strSmtpUsername = "" : g_strSmtpPassword = "" : g_strSmtpConnectType = "" : g_strSystemPasswordHash = "" : g_strUpdatePassword = ""
        g_dUpdateCustomersFileDate = Date.MinValue : g_dUpdateProductsFileDate = Date.MinValue : g_dUpdateLastCheck = Date.MinValue
        LoadConfigurationData()

        ' Both arrays are compared element by element, so their orders must match. The boxed
        ' values compare by type as well as value, so 2525 must stay an Integer and True a
        ' Boolean.
        Assert.Equal(New Object() {strDataDirectory, strBackupPath, "Test.sdf", "Out", "Err.log", "R7", "http://127.0.0.1:1/ws.asmx", "http://127.0.0.1:2/u.xml",
                                   True, "to@example.com", "Sales", "127.0.0.1", 2525, "from@example.com", "user", "secret", "STARTTLS", "hash", "upd",
                                   dDate, dDate.AddDays(1), dDate.AddDays(2)},
                     New Object() {g_strApplicationDataDirectory, g_strApplicationBackupPath, g_strDatabaseName, g_strCSVExportPath, g_strAppErrorLog, g_strDefaultRepCode, g_strUpdateDownloadURI, g_strSoftwareUpdateDownloadURI,
                                   g_blnAlwaysAcceptSSLCert, g_strUploadEmailAddress, g_strUploadEmailSubject, g_strSmtpHost, g_intSmtpPort, g_strSmtpEmail, g_strSmtpUsername, g_strSmtpPassword, g_strSmtpConnectType, g_strSystemPasswordHash, g_strUpdatePassword,
                                   g_dUpdateCustomersFileDate, g_dUpdateProductsFileDate, g_dUpdateLastCheck})
    End Sub

    ' The globals of this test run are spent, so the first start runs in a fresh application domain.
    <Fact>
    Public Sub FirstStartWithoutSettingsFileUsesTheDefaults()
        ' The file is deleted first so the new domain starts with no settings, as on the first run
        ' of the program.
        File.Delete(GetConfigurationFileName())
        ' The new domain reuses the current setup information, so it loads the same assemblies
        ' from the same folder, but its module globals start from their initial values.
        Dim adFresh As AppDomain = AppDomain.CreateDomain("first start", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            ' DoCallBack takes a Shared method with nothing captured, so FirstStart passes its
            ' results back through domain data rather than through locals.
            adFresh.DoCallBack(AddressOf FirstStart)
            Assert.Equal(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Mobile Sales"), adFresh.GetData("ApplicationDataDirectory"))
            Assert.Equal(25, adFresh.GetData("SmtpPort"))
            Assert.Equal(Date.MinValue, adFresh.GetData("UpdateLastCheck"))
            Assert.Equal(clsSecurity.CreateHash("", clsSecurity.HashType.MD5), adFresh.GetData("SystemPasswordHash"))
        Finally
            ' Unloading in Finally releases the domain even when an assertion fails, and it
            ' happens before the file check below.
            AppDomain.Unload(adFresh)
        End Try
        ' The first start is expected to have written a settings file that holds the default
        ' database name.
        Assert.Contains("DatabaseName=MobileSales.sdf", File.ReadAllLines(GetConfigurationFileName()))
    End Sub

    ''' <summary>
    ''' Runs inside the fresh domain. The load finds no file, UpgradeAppSettings runs next, and then
    ''' the resulting globals are published for the test through SetData.
    ''' </summary>
    Private Shared Sub FirstStart()
        LoadConfigurationData()
        UpgradeAppSettings()
        AppDomain.CurrentDomain.SetData("ApplicationDataDirectory", g_strApplicationDataDirectory)
        AppDomain.CurrentDomain.SetData("SmtpPort", g_intSmtpPort)
        AppDomain.CurrentDomain.SetData("UpdateLastCheck", g_dUpdateLastCheck)
        AppDomain.CurrentDomain.SetData("SystemPasswordHash", g_strSystemPasswordHash)
    End Sub

    ' The report goes to the log before the message box shows, which the test then closes.
    <Fact>
    Public Sub HandleExceptionAppendsTheReportToTheErrorLog()
        ' The log path joins the data folder set by the base constructor with the error-log name
        ' global.
        Dim strLog As String = Path.Combine(g_strApplicationDataDirectory, g_strAppErrorLog)
        File.WriteAllText(strLog, "earlier report" & Environment.NewLine)
        ' HandleException blocks on its message box, so it runs on its own thread. IsBackground
        ' keeps a box that never closes from holding the test process open.
        Dim thReport As New Thread(Sub() HandleException(New InvalidOperationException("disk full")))
        thReport.IsBackground = True
        thReport.Start()

        Dim dtEnd As Date = Now.AddSeconds(20)
        ' The first wait, up to 20 s, lasts until the dashed separator appears in the log, so no
        ' form is closed before the report is written.
        While Not File.ReadAllText(strLog).Contains("-----") AndAlso Now < dtEnd
            Thread.Sleep(100)
        End While
        ' Every open form is then closed on its own thread through BeginInvoke until the report
        ' thread ends. Both loops share one 20 s deadline.
        While thReport.IsAlive AndAlso Now < dtEnd
            For Each frmOpen As Form In Application.OpenForms
                frmOpen.BeginInvoke(New MethodInvoker(AddressOf frmOpen.Close))
            Next
            Thread.Sleep(200)
        End While

        Dim astrLines() As String = File.ReadAllLines(strLog)
        ' The earlier line must still be first, which shows the report is appended to the file
        ' rather than overwriting it.
        Assert.Equal("earlier report", astrLines(0))
        Assert.Contains(" Message  : disk full", astrLines)
        Assert.Equal("----------------------------", astrLines(astrLines.Length - 1))
        Assert.False(thReport.IsAlive)
    End Sub

End Class
