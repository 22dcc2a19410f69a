Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' A finalized sale uploaded through clsUploadHandler to aiosmtpd on a free loopback port.
''' </summary>
Public Class UploadTests
    Inherits TestFolders

    ''' <summary>
    ''' The finalized sale that the constructor creates for each test.
    ''' </summary>
    Private ReadOnly m_lngSaleID As Long
    Private ReadOnly m_lstStatus As New List(Of String)
    ''' <summary>
    ''' The progress counts from the last status event, which the mailing test compares.
    ''' </summary>
    Private m_intLastSent, m_intLastTotal As Integer

    ''' <summary>
    ''' Each test gets a new database holding one finalized sale with two lines. P1's description
    ''' contains a comma to test CSV quoting.
    ''' </summary>
    Public Sub New()
        CreateDatabase()
        CreateProduct("P1", "B1", "Widget, large", "6")
        CreateProduct("P2", "B2", "Gadget", "1")
        m_lngSaleID = CreateNewSale("C1", "Default", "R1")
        AddSaleLine(m_lngSaleID, "P1", 2, 2.5D)
        AddSaleLine(m_lngSaleID, "P2", 3, 4D)
        FinalizeSale(m_lngSaleID)

        g_strUploadEmailAddress = "sales@office.example" : g_strUploadEmailSubject = "Sales R1"
        g_strSmtpEmail = "rep@device.example" : g_strSmtpHost = "127.0.0.1" : g_strSmtpConnectType = "Normal"
        ' A free port with nothing listening; tests that need a mail server start one on it.
        g_intSmtpPort = FreePort()
    End Sub

    ''' <summary>
    ''' Attaches a handler that records every status and keeps the last counts, then uploads the
    ''' sale.
    ''' </summary>
    Private Function Upload(ByVal objUploader As clsUploadHandler) As Boolean
        AddHandler objUploader.OnStatusUpdate, Sub(strStatus, intSent, intTotal)
                                                   m_lstStatus.Add(strStatus) : m_intLastSent = intSent : m_intLastTotal = intTotal
                                               End Sub
        Return objUploader.UploadSale(m_lngSaleID)
    End Function

    <Fact>
    Public Sub SaleIsMailedWithItsCsvAttached()
        Dim strMailDir As String = Path.Combine(m_strRoot, "mail")
        ' aiosmtpd with its Mailbox handler stores each received message as a file in the mail
        ' folder's "new" subfolder.
        Dim prcSmtp As Process = Process.Start("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & g_intSmtpPort & " -c aiosmtpd.handlers.Mailbox " & strMailDir)
        Try
            ' Waits up to about 10 s for the mail server to accept connections.
            For i As Integer = 1 To 100
                Try
                    Using tcClient As New TcpClient("127.0.0.1", g_intSmtpPort) : End Using
                    Exit For
                Catch ex As SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next

            Assert.True(Upload(New clsUploadHandler()))
        Finally
            ' Killed in Finally so the server never outlives a failed upload.
            prcSmtp.Kill()
        End Try

        ' Single() also asserts that exactly one message arrived.
        Dim strMessage As String = File.ReadAllText(Directory.GetFiles(Path.Combine(strMailDir, "new")).Single())
        Assert.Contains("To: sales@office.example", strMessage)
        Assert.Contains("From: rep@device.example", strMessage)
        Assert.Contains("Subject: Sales R1", strMessage)
        ' After "attachment;" the part headers run to the first blank line, and the next segment
        ' is the base64 body. Blank lines with either LF or CRLF endings are accepted.
        Dim strAttachment As String = strMessage.Substring(strMessage.IndexOf("attachment;")).Split(New String() {vbLf & vbLf, vbCrLf & vbCrLf}, StringSplitOptions.None)(1)
        Dim astrLines() As String = Encoding.UTF8.GetString(Convert.FromBase64String(strAttachment)).TrimEnd().Split(ControlChars.Lf)
        ' The customer line comes first, then the header and one row per sale line. The
        ' comma-holding description is quoted, and the price uses CStr because its format follows
        ' the current culture.
        Assert.Equal(New String() {"CUSTOMER:,C1", "CODE,DESCRIPTION,PACKING,PRICE,QTY",
                                   "P1,""Widget, large"",6," & CStr(2.5D) & ",2", "P2,Gadget,1,4,3"}, astrLines.Select(Function(s) s.TrimEnd(ControlChars.Cr)).ToArray())

        Assert.True(m_intLastTotal > 0)
        ' The last progress event reports all of the total as sent.
        Assert.Equal(m_intLastTotal, m_intLastSent)
    End Sub

    <Fact>
    Public Sub NothingListeningFailsAndLeavesTheSaleQueued()
        Dim objUploader As New clsUploadHandler()

        ' With no listener the upload fails, the last status is "Error", an error text is kept,
        ' and the sale is still waiting for upload.
        Assert.False(Upload(objUploader))
        Assert.Equal("Error", m_lstStatus.Last())
        Assert.NotEqual("", objUploader.LastError)
        Assert.Equal(New List(Of Long) From {m_lngSaleID}, QuerySalesNeedUpload())
    End Sub

    <Fact>
    Public Sub SecondTryWithNothingListeningFailsOnTheConnectionAgain()
        Dim objUploader As New clsUploadHandler()
        Assert.False(Upload(objUploader))
        Dim strFirstError As String = objUploader.LastError

        ' Run as the program runs it, off the form's thread: an export error stops it at a message box.
        Dim tskSecond As Task(Of Boolean) = Task.Run(Function() objUploader.UploadSale(m_lngSaleID))
        ' The 30 s bound makes a message box that blocks the upload end the test instead of
        ' hanging it.
        Assert.True(tskSecond.Wait(30000))
        Assert.False(tskSecond.Result)
        ' The second attempt must fail with the same error text as the first.
        Assert.Equal(strFirstError, objUploader.LastError)
        ' The status before the last one must be the sending step, so the second attempt reached
        ' the connection again.
        Assert.Equal("Sending sale " & m_lngSaleID, m_lstStatus(m_lstStatus.Count - 2))
    End Sub

    ' A sale finished on the main screen (Resume, Finalize, Yes) while the timer's upload still waits
    ' on a mail server that takes the connection and never answers: no second upload starts.
    <Fact>
    Public Sub FinishingASaleWhileAnUploadRunsStartsNoSecondUpload()
        ' The second sale is not finalized, so it is the one the incomplete-sale list offers for
        ' resuming.
        CreateCustomer("C1", "First Customer", 1)
        Dim lngSecondID As Long = CreateNewSale("C1", "Default", "R1")
        AddSaleLine(lngSecondID, "P2", 1, 4D)
        g_dUpdateLastCheck = Now
        ' The listener accepts the connection but never answers, which keeps the timer's upload
        ' waiting.
        Dim tlServer As New TcpListener(IPAddress.Loopback, g_intSmtpPort)
        Dim tcClient As TcpClient = Nothing
        Dim intUploads As Integer = 0, intStep As Integer = 0
        Dim frm As New frmMain
        ' Counts each upload that starts, by its "Connecting..." status on the main form.
        AddHandler frm.lblStatus.TextChanged, Sub() If frm.lblStatus.Text = "Connecting..." Then intUploads += 1
        ' A Forms timer ticks on this thread, including inside the modal dialogs' message loops,
        ' so it can play the user's steps in order.
        Dim tmrUser As New Timer With {.Interval = 100}
        AddHandler tmrUser.Tick, Sub()
                                     ' The most recently opened form is the one on top.
                                     Dim frmTop As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                     If intStep = 0 AndAlso TypeOf frmTop Is frmSelectIncompleteSale Then
                                         intStep = 1
                                         CType(frmTop, frmSelectIncompleteSale).dgCustomer.CurrentCell = New DataGridCell(0, 1)
                                         frmTop.BeginInvoke(New MethodInvoker(AddressOf CType(frmTop, frmSelectIncompleteSale).btnSelect.PerformClick))
                                     ElseIf intStep = 1 AndAlso TypeOf frmTop Is frmEditSale Then
                                         intStep = 2
                                         frmTop.BeginInvoke(New MethodInvoker(AddressOf CType(frmTop, frmEditSale).btnFinalize.PerformClick))
                                     ElseIf intStep = 2 AndAlso Not TypeOf frmTop Is frmEditSale Then
                                         intStep = 3
                                         frmTop.DialogResult = DialogResult.Yes
                                     End If
                                 End Sub
        ' Runs this thread's message loop until the condition holds or the deadline passes, so
        ' timers and BeginInvoke calls keep running.
        Dim Pump = Sub(intSeconds As Integer, fnDone As Func(Of Boolean))
                       Dim dtEnd As Date = Now.AddSeconds(intSeconds)
                       While Not fnDone() AndAlso Now < dtEnd
                           Application.DoEvents()
                           Threading.Thread.Sleep(10)
                       End While
                   End Sub
        tlServer.Start()
        Try
            frm.Show()
            ' Under Mono the timer started with the form (before its window) may not tick: start it again.
            frm.timUploadUpdateTimer.Enabled = False : frm.timUploadUpdateTimer.Enabled = True
            ' Waits up to 20 s for the timer's upload to connect to the listener.
            Pump(20, Function() tlServer.Pending())
            Assert.True(tlServer.Pending())
            tcClient = tlServer.AcceptTcpClient()
            tmrUser.Start()
            ' The click opens the resume dialog modally and returns only after the timer has
            ' played every step.
            frm.btnResumeSale.PerformClick()
            tmrUser.Dispose()
            ' Allows 3 s for any second upload to start and show in the count.
            Pump(3, Function() False)
        Finally
            ' The upload fails once its connection closes, shows the error for 5 s and ends with the
            ' timer back at a minute.
            If tcClient IsNot Nothing Then tcClient.Close()
            tlServer.Stop()
            ' Waits up to 30 s for the timer to return to a one-minute interval before the form is
            ' disposed.
            Pump(30, Function() frm.timUploadUpdateTimer.Interval = 60000)
            frm.Dispose()
        End Try

        Assert.Equal(3, intStep)
        Assert.Equal(1, intUploads)
        ' Neither sale was sent, so both remain queued in order.
        Assert.Equal(New List(Of Long) From {m_lngSaleID, lngSecondID}, QuerySalesNeedUpload())
    End Sub

End Class
