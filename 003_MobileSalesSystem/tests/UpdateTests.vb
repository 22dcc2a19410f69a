Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml

''' <summary>
''' Customer/product updates run through frmUpdateProgress as frmUpdate starts them (from CSV files,
''' or from the web service stand-in on a free loopback port), and the software update through 004,
''' 001 and the CAB loader stand-in from a catalogue served by python3 -m http.server.
''' </summary>
Public Class UpdateTests
    Inherits TestFolders
    Implements IDisposable

    ''' <summary>
    ''' Holds every server process a test starts, so Dispose can stop them all.
    ''' </summary>
    Private ReadOnly m_lstServers As New List(Of Process)

    ''' <summary>
    ''' Each test gets a new database and two CSV files. The stored file dates are reset so both
    ''' files count as newer, and the update password matches the one given to the web service.
    ''' </summary>
    Public Sub New()
        CreateDatabase()
        g_dUpdateCustomersFileDate = Date.MinValue : g_dUpdateProductsFileDate = Date.MinValue
        g_strUpdatePassword = "secret"
        Directory.CreateDirectory(Path.Combine(m_strRoot, "csv"))
        ' C1 has a quoted name containing a comma and price category 3. C2 has an empty category,
        ' which AssertImported expects to arrive as 1.
        File.WriteAllText(Path.Combine(m_strRoot, "csv", "customers.csv"), "cmCode,cmName,cmPriceCat" & vbLf & "C1,""Shop, North"",3" & vbLf & "C2,Kiosk," & vbLf)
        ' P1 has two prices. P2 has an empty first price and a second price of 4. AssertImported
        ' expects three price rows in all, so the empty price yields no row.
        File.WriteAllText(Path.Combine(m_strRoot, "csv", "products.csv"), "pmCode,pmBarCode,pmDesc,Packing,pmPrice1,pmPrice2" & vbLf & "P1,B1,Widget,6,2.5,2.25" & vbLf & "P2,B2,Gadget,1,,4" & vbLf)
    End Sub

    ''' <summary>
    ''' Each server is killed and waited for, so its process and port are gone before the next test
    ''' starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each prcServer As Process In m_lstServers
            prcServer.Kill()
            prcServer.WaitForExit()
        Next
        File.Delete(GetConfigurationFileName())
    End Sub

    ''' <summary>
    ''' Polls the port by connecting every 100 ms for up to 300 tries, about 30 s. If the server
    ''' never answers, the loop ends quietly and the test fails at its first request instead.
    ''' </summary>
    Private Function StartServer(ByVal psiServer As ProcessStartInfo, ByVal intPort As Integer) As Process
        psiServer.UseShellExecute = False
        psiServer.RedirectStandardError = True
        m_lstServers.Add(Process.Start(psiServer))
        For i As Integer = 1 To 300
            Try
                Using tcClient As New TcpClient("127.0.0.1", intPort) : End Using
                Exit For
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        ' The last entry is the process added just above.
        Return m_lstServers.Last()
    End Function

    ' The stand-in's host takes the folder above its exe as the web root.
    Private Sub StartWebService()
        ' The service exe goes into a bin folder under the web root, with the .asmx file in the
        ' root itself.
        Dim strWebRoot As String = Path.Combine(m_strRoot, "web")
        Directory.CreateDirectory(Path.Combine(strWebRoot, "bin"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MobileSalesWebUpdateService.asmx"), Path.Combine(strWebRoot, "MobileSalesWebUpdateService.asmx"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MobileSalesWebUpdateService.exe"), Path.Combine(strWebRoot, "bin", "MobileSalesWebUpdateService.exe"))
        Dim intPort As Integer = FreePort()
        Dim psiServer As New ProcessStartInfo("mono", """" & Path.Combine(strWebRoot, "bin", "MobileSalesWebUpdateService.exe") & """ " & intPort)
        ' The service reads its CSV folder and its password from these variables. The password is
        ' the same one the constructor puts into g_strUpdatePassword.
        psiServer.EnvironmentVariables("UPDATE_SERVICE_DATA") = Path.Combine(m_strRoot, "csv")
        psiServer.EnvironmentVariables("UPDATE_SERVICE_PASSWORD") = "secret"
        StartServer(psiServer, intPort)
        ' The program's update address is pointed at this port, so the update calls reach the
        ' service just started.
        g_strUpdateDownloadURI = "http://127.0.0.1:" & intPort & "/MobileSalesWebUpdateService.asmx"
    End Sub

    ' Shows the progress form as frmUpdate does (modal, its worker running), waits until the worker
    ' is done (Cancel reads Close) and closes it with that button. Gives "status|error".
    Private Shared Function RunUpdate(ByVal actStart As Action(Of frmUpdateProgress)) As String
        ' Assigned on the form thread and read by the polling loop on the test thread.
        Dim frmProgress As frmUpdateProgress = Nothing
        Dim strResult As String = ""
        ' The form runs on its own thread because actStart shows it modally and blocks until it
        ' closes; the form is disposed once actStart returns.
        Dim thForm As New Thread(Sub()
                                     frmProgress = New frmUpdateProgress
                                     actStart(frmProgress)
                                     frmProgress.Dispose()
                                 End Sub)
        thForm.Start()
        ' Polls every 100 ms, up to 1200 times (about two minutes). The button text is read
        ' through Invoke because the controls belong to the form thread.
        For i As Integer = 1 To 1200
            Thread.Sleep(100)
            If frmProgress IsNot Nothing AndAlso frmProgress.IsHandleCreated AndAlso
               CStr(frmProgress.Invoke(New Func(Of String)(Function() frmProgress.butCancel.Text))) = "Close" Then Exit For
        Next
        ' The status and error are read in the same Invoke as the click, so both are taken before
        ' the form closes.
        frmProgress.Invoke(New MethodInvoker(Sub()
                                                 strResult = frmProgress.lblStatus.Text & "|" & frmProgress.lblError.Text
                                                 frmProgress.butCancel.PerformClick()
                                             End Sub))
        ' A Join within 10 s confirms that the click closed the modal form and its thread
        ' finished.
        Assert.True(thForm.Join(10000))
        Return strResult
    End Function

    Private Sub AssertImported()
        ' Exactly two customers are expected, so any customer that existed before the import must
        ' be gone.
        Assert.Equal(2L, GetCustomerCount())
        Assert.Equal(3, GetCustomerPriceGroup("C1"))
        Assert.Equal("Shop, North", GetCustomerName("C1"))
        Assert.Equal(1, GetCustomerPriceGroup("C2"))
        ' Three price rows: two for P1 and one for P2.
        Assert.Equal(3, GetProductPriceDataSet().Tables(0).Rows.Count)
        Assert.Equal(2.5D, GetProductPrice(GetProductIDFromProductCode("P1"), 1))
        Assert.Equal(2.25D, GetProductPrice(GetProductIDFromProductCode("P1"), 2))
        Assert.Equal(4D, GetProductPrice(GetProductIDFromProductCode("P2"), 2))
        Assert.Equal("Widget", GetProductDescription(GetProductIDFromProductCode("P1")))
        ' The stored dates must equal the CSV files' write times. The online test relies on this
        ' when it expects the checks to find nothing newer after an import.
        Assert.Equal(File.GetLastWriteTime(Path.Combine(m_strRoot, "csv", "customers.csv")), g_dUpdateCustomersFileDate)
        Assert.Equal(File.GetLastWriteTime(Path.Combine(m_strRoot, "csv", "products.csv")), g_dUpdateProductsFileDate)
    End Sub

    <Fact>
    Public Sub OfflineUpdateImportsTheTwoCsvFiles()
        ' This customer must be gone afterwards, because AssertImported expects exactly two
        ' customers.
        CreateCustomer("OLD", "Replaced", 1)
        Dim strResult As String = RunUpdate(Sub(frm) frm.StartLocalUpdate(Path.Combine(m_strRoot, "csv", "customers.csv"), Path.Combine(m_strRoot, "csv", "products.csv")))
        Assert.Equal("Done!|", strResult)
        AssertImported()
    End Sub

    <Fact>
    Public Sub FailingRowKeepsTheCustomersAndProductsThere()
        CreateCustomer("OLD", "Kept", 1)
        CreateProductPrice(CreateProduct("OLDP", "B0", "Kept", "1"), 1, 9D)
        Dim strCustomers As String = Path.Combine(m_strRoot, "csv", "customers.csv"), strProducts As String = Path.Combine(m_strRoot, "csv", "products.csv")
        Dim strGoodCustomers As String = File.ReadAllText(strCustomers)
        ' The price category "two" is not a number, so the customers import is expected to fail.
        File.AppendAllText(strCustomers, "C3,Cafe,two" & vbLf)
        Assert.StartsWith("Error importing customers!|", RunUpdate(Sub(frm) frm.StartLocalUpdate(strCustomers, strProducts)))
        ' Only the earlier customer remains, so a failed import leaves the table as it was.
        Assert.Equal(1L, GetCustomerCount())
        Assert.Equal("Kept", GetCustomerName("OLD"))

        ' The customers file is restored so the second run gets past customers and fails at
        ' products instead.
        File.WriteAllText(strCustomers, strGoodCustomers)
        ' "cheap" is not a price, so the products import is expected to fail.
        File.AppendAllText(strProducts, "P3,B3,Thing,1,cheap," & vbLf)
        Assert.StartsWith("Error importing products!|", RunUpdate(Sub(frm) frm.StartLocalUpdate(strCustomers, strProducts)))
        ' In this run customers import (two of them), while the failed products import leaves the
        ' earlier product with its single price of 9.
        Assert.Equal(2L, GetCustomerCount())
        Assert.Equal(1, GetProductPriceDataSet().Tables(0).Rows.Count)
        Assert.Equal(9D, GetProductPrice(GetProductIDFromProductCode("OLDP"), 1))
    End Sub

    <Fact>
    Public Sub OnlineUpdateImportsNewerServerFilesOnce()
        StartWebService()
        ' Both checks are true because the constructor reset the stored dates to Date.MinValue.
        Assert.True(CheckForCustomerUpdates())
        Assert.True(CheckForProductUpdates())

        Assert.Equal("Done!|", RunUpdate(Sub(frm) frm.StartWebUpdate()))
        AssertImported()
        ' After the import the stored dates match the server's files, so neither check finds an
        ' update.
        Assert.False(CheckForCustomerUpdates())
        Assert.False(CheckForProductUpdates())
    End Sub

    <Fact>
    Public Sub WrongUpdatePasswordStopsAtTheCustomersDate()
        StartWebService()
        ' With a password the service does not accept, the date check fails. The web update must
        ' stop at its first step, and nothing is imported.
        g_strUpdatePassword = "wrong"
        Assert.False(CheckForCustomerUpdates())
        Assert.StartsWith("Error getting customers date!|", RunUpdate(Sub(frm) frm.StartWebUpdate()))
        Assert.Equal(0L, GetCustomerCount())
    End Sub

    ' The installer closes the process named in install.xml, so the test names a throwaway one.
    <Fact>
    Public Sub SoftwareUpdateDownloadsAndInstallsTheNewerVersion()
        Dim strWww As String = Path.Combine(m_strRoot, "www")
        Directory.CreateDirectory(Path.Combine(strWww, "cabs"))
        ' The CAB contents are plain text; only the names handed to the loader are checked.
        File.WriteAllText(Path.Combine(strWww, "cabs", "support.cab"), "support")
        File.WriteAllText(Path.Combine(strWww, "cabs", "app.cab"), "app")
        Dim intPort As Integer = FreePort()
        File.WriteAllText(Path.Combine(strWww, "updates.xml"), "<updates><software><name>Valtatia Mobile Sales System</name><latestversion>9.1.0.0</latestversion><versions>" &
            "<version version=""9.1.0.0""><basepath>http://127.0.0.1:" & intPort & "/cabs/</basepath><requiredcab>support.cab</requiredcab><appcab>app.cab</appcab></version></versions></software></updates>")
        ' python3's http.server serves the www folder on loopback only; StartServer waits until
        ' the port answers.
        StartServer(New ProcessStartInfo("python3", "-m http.server " & intPort & " --bind 127.0.0.1 --directory """ & strWww & """"), intPort)
        g_strSoftwareUpdateDownloadURI = "http://127.0.0.1:" & intPort & "/updates.xml"

        ' As the main screen's daily check, then the software update's worker.
        Dim umUpdates As New MobileUpdateLibrary.UpdateManager(g_strSoftwareUpdateDownloadURI)
        umUpdates.RefreshUpdates()
        Assert.True(umUpdates.CompareLatestVersion("Valtatia Mobile Sales System", New Version(GetAppVersion())))
        Dim uvLatest As MobileUpdateLibrary.UpdateVersionEntry = umUpdates.GetSoftware("Valtatia Mobile Sales System").GetLatestVersion()
        ' Download fills the shared temporary folder that is read below.
        uvLatest.Download()

        Dim strTemp As String = Path.Combine(Path.GetTempPath(), "Valtatia Temp")
        ' A throwaway process for the installer to close.
        Dim prcApp As Process = Process.Start("sleep", "60")
        Dim xdInstall As New XmlDocument()
        xdInstall.Load(Path.Combine(strTemp, "install.xml"))
        ' Its id replaces the pid in install.xml, which Download fills with the current process
        ' id, so the installer closes this process rather than the test runner.
        xdInstall.DocumentElement("pid").InnerText = prcApp.Id.ToString()
        xdInstall.Save(Path.Combine(strTemp, "install.xml"))
        ' The CAB loader writes each command line it receives to this log, which is checked below.
        Environment.SetEnvironmentVariable("WCELOAD_LOG", Path.Combine(m_strRoot, "wceload.log"))
        uvLatest.Install()

        ' Waits up to 5 s for the installer to end the throwaway process.
        Assert.True(prcApp.WaitForExit(5000))
        ' Each CAB is loaded exactly once with /noui, the required CAB before the application CAB.
        Assert.Equal(New String() {"/noui " & Path.Combine(strTemp, "support.cab"), "/noui " & Path.Combine(strTemp, "app.cab")},
                     File.ReadAllLines(Path.Combine(m_strRoot, "wceload.log")))
        ' The installer is expected to remove install.xml when it is done.
        Assert.False(File.Exists(Path.Combine(strTemp, "install.xml")))
    End Sub

End Class
