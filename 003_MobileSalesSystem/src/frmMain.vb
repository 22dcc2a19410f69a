Imports System.ComponentModel

Public Class frmMain
    Private Const UPLOAD_CHECK_INTERVAL As Integer = 60 'seconds
    Private m_tUploadUpdateThread As Threading.Thread

    Private WithEvents m_objUploader As clsUploadHandler

    Private m_blnSoftwareUpdateAvailable As Boolean
    Private m_blnCustomerProductUpdateAvailable As Boolean
    Private m_blnExiting As Boolean

    Private Delegate Sub InvokeSetUploadUpdateTimerInterval(ByVal intInterval As Integer)
    Private Delegate Sub InvokeSetStatus(ByVal strText As String)
    Private Delegate Sub InvokeSetUploadNowEnable(ByVal blnEnable As Boolean)
    Private Delegate Sub InvokeSetProgress(ByVal intSent As Integer, ByVal intTotal As Integer)
    Private Delegate Sub InvokeSetUploadUpdateMessageTimerEnabled(ByVal blnEnabled As Boolean)

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intResult As Integer

        intResult = QuerySalesNeedUpload.Count
        ' With sales queued, the count is shown as a temporary message that clears after 5
        ' seconds.
        SetStatus("" & intResult & " sales in upload queue", (intResult > 0))

        UpdateIncompleteDisplay()

        SetCursorNormal()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Call CleanupUpload()
    End Sub

    Private Sub btnBeginSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeginSale.Click
        Dim frmNewSale As frmNewSale
        Dim frmEditSale As frmEditSale
        Dim dlgResult As Windows.Forms.DialogResult

        frmNewSale = New frmNewSale

        ' The announce timer stays off while the sale screens are open, so update prompts cannot
        ' appear over them.
        timUpdateAnnounce.Enabled = False
        dlgResult = frmNewSale.ShowDialog()
        frmNewSale.Dispose()
        frmNewSale = Nothing

        'The new sale form executes the new sale type screen and then the setup sale screen.
        'If the previous screen returned OK (so the sale was initiated) we can move on with the
        'sale. If the user cancelled either of the screens, no sale was created.
        If dlgResult = Windows.Forms.DialogResult.OK Then
            frmEditSale = New frmEditSale
            dlgResult = frmEditSale.ShowDialog
            frmEditSale.Dispose()
            frmEditSale = Nothing

            'Set the cursor to the wait for the check
            SetCursorWait()

            If dlgResult = Windows.Forms.DialogResult.OK Then
                'The sale was completed, so we check the upload process so it can be sent to the
                'server.
                InitiateUploadCheck()
            End If

            'Update the number of incompletes displayed on the main screen.
            UpdateIncompleteDisplay()

        End If
        'Set the main cursor to the normal cursor
        BackupDatabase()
        SetCursorNormal()
        timUpdateAnnounce.Enabled = True
    End Sub

    Private Sub btnResumeSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResumeSale.Click
        Dim frmSelectSale As frmSelectIncompleteSale
        Dim frmEditSale As frmEditSale
        Dim dlgResult As Windows.Forms.DialogResult

        'Display the incomplete sales selection form.
        frmSelectSale = New frmSelectIncompleteSale

        timUpdateAnnounce.Enabled = False
        dlgResult = frmSelectSale.ShowDialog
        frmSelectSale.Dispose()
        frmSelectSale = Nothing

        If dlgResult = Windows.Forms.DialogResult.OK Then
            'An incomplete sale was selected, so editing can continue.
            frmEditSale = New frmEditSale
            dlgResult = frmEditSale.ShowDialog
            frmEditSale.Dispose()
            frmEditSale = Nothing

            'Set the cursor to the wait for the check
            SetCursorWait()

            If dlgResult = Windows.Forms.DialogResult.OK Then
                'The sale was completed, so we check the upload process so it can be sent to the
                'server.
                InitiateUploadCheck()

            End If

            'Update the number of incompletes displayed on the main screen.
            UpdateIncompleteDisplay()
        End If

        'Set the main cursor to the normal cursor
        BackupDatabase()
        SetCursorNormal()
        timUpdateAnnounce.Enabled = True
    End Sub

    Private Sub butSendNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSendNow.Click
        ' A non-empty thread field means a worker is still running.
        If m_tUploadUpdateThread Is Nothing Then
            butSendNow.Enabled = False

            InitiateUploadCheck()
        End If
    End Sub

    Private Sub butCancelSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancelSale.Click
        Dim frmSelectSale As frmSelectIncompleteSale
        Dim dlgResult As Windows.Forms.DialogResult

        'Display the incomplete sales selection form.
        frmSelectSale = New frmSelectIncompleteSale

        timUpdateAnnounce.Enabled = False
        dlgResult = frmSelectSale.ShowDialog
        frmSelectSale.Dispose()
        frmSelectSale = Nothing


        If dlgResult = Windows.Forms.DialogResult.OK Then
            'An incomplete sale was selected, delete the sale
            If MsgBox("You are about to delete this sale. Do you want to continue?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Delete Sale") = MsgBoxResult.Yes Then
                'Delete the sale line, then delete the sale
                DeleteSaleLineBySaleID(g_lngCurrentSaleID)
                DeleteSale(g_lngCurrentSaleID)
            End If
            'Update the number of incompletes displayed on the main screen.
            UpdateIncompleteDisplay()
        End If

        'Set the main cursor to the normal cursor
        BackupDatabase()
        SetCursorNormal()
        timUpdateAnnounce.Enabled = True
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim frmUpdate As frmUpdate
        Dim dlgResult As Windows.Forms.DialogResult

        frmUpdate = New frmUpdate
        timUpdateAnnounce.Enabled = False
        dlgResult = frmUpdate.ShowDialog()
        frmUpdate.Dispose()
        frmUpdate = Nothing

        If dlgResult = Windows.Forms.DialogResult.OK Then
            SetCursorWait()

            BackupDatabase()

            SetCursorNormal()
        End If

        timUpdateAnnounce.Enabled = True
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Dim frmLogOn As frmLogOn
        Dim frmSettings As frmSettings
        Dim dlgResult As Windows.Forms.DialogResult

        frmLogOn = New frmLogOn
        timUpdateAnnounce.Enabled = False
        dlgResult = frmLogOn.ShowDialog()
        frmLogOn.Dispose()
        frmLogOn = Nothing

        If dlgResult = Windows.Forms.DialogResult.OK Then
            frmSettings = New frmSettings
            dlgResult = frmSettings.ShowDialog()
            frmSettings.Dispose()
            frmSettings = Nothing
        End If

        ' This runs whether or not the log-on and settings dialogs returned OK.
        SetCursorWait()
        CheckAppFileStructure()
        RestoreDatabase()
        CreateDatabase()
        BackupDatabase()
        SetCursorNormal()

        timUpdateAnnounce.Enabled = True
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim frmAbout As frmAbout
        Dim dlgResult As Windows.Forms.DialogResult

        frmAbout = New frmAbout
        dlgResult = frmAbout.ShowDialog()

        frmAbout.Dispose()
        frmAbout = Nothing
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Call CleanupUpload()
        Me.Close()
    End Sub

    Private Sub timUploadTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUploadUpdateTimer.Tick
        If m_tUploadUpdateThread Is Nothing Then
            'Try uploading any unsent sales in the system
            InitiateUploadCheck()
        End If
    End Sub

    ''' <summary>
    ''' The flags are set by the worker thread and read here once a second. Only one prompt is shown
    ''' per tick, with the software update taking precedence; the customer/product prompt follows on
    ''' a later tick.
    ''' </summary>
    Private Sub timUpdateAnnounce_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timUpdateAnnounce.Tick
        If m_blnSoftwareUpdateAvailable Then
            m_blnSoftwareUpdateAvailable = False

            'A software update is available so ask the user to update the software.
            timUpdateAnnounce.Enabled = False
            If MsgBox("There is a new software version available. Update?", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.Yes Then
                'A software update is available. Open the progress form and start the updatedialog.
                Dim frm As frmUpdateProgress = New frmUpdateProgress
                frm.StartSoftwareUpdate()
                frm.Dispose()
                frm = Nothing
            End If
            timUpdateAnnounce.Enabled = True
        Else
            If m_blnCustomerProductUpdateAvailable Then
                m_blnCustomerProductUpdateAvailable = False

                'Web update is available so ask the user to update the web stuff.
                timUpdateAnnounce.Enabled = False
                If MsgBox("There are customer/product updates available. Download?", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.Yes Then
                    'Web updates are available. Open the progress form and start updating everything.
                    Dim frm As frmUpdateProgress = New frmUpdateProgress
                    frm.StartWebUpdate()
                    frm.Dispose()
                    frm = Nothing

                    m_blnCustomerProductUpdateAvailable = False
                End If
                timUpdateAnnounce.Enabled = True
            End If
        End If
    End Sub

#Region "Upload"

    ''' <summary>
    ''' Called from both the Exit button and Closing; it aborts any running worker and then ends the
    ''' whole application, not just this form.
    ''' </summary>
    Private Sub CleanupUpload()
        'Stop the background upload/update check thread, and restore the screen.
        If Not m_tUploadUpdateThread Is Nothing Then
            m_tUploadUpdateThread.Abort()
            m_tUploadUpdateThread = Nothing
        End If

        ' Application.Exit raises Closing, which calls here again: end the application only once.
        If m_blnExiting Then Exit Sub
        m_blnExiting = True
        Application.Exit()
    End Sub

    Private Sub timUploadMessageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUploadUpdateMessageTimer.Tick
        SetStatus(String.Empty, False)
        SetProgress(0, 0)
    End Sub

    Private Sub UpdateIncompleteDisplay()
        'Query and display the number of incomplete sales on the main screen.
        Dim intResult As Integer

        intResult = QueryIncompleteSales.Count

        If intResult = 0 Then
            lblIncompleteSales.Visible = False
        Else
            lblIncompleteSales.Text = intResult & " unfinished sales"
            lblIncompleteSales.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Starts no second worker while one is still running: a sale finished meanwhile waits for
    ''' the timer.
    ''' </summary>
    Private Sub InitiateUploadCheck()
        'Start the upload/update check thread 
        If m_tUploadUpdateThread IsNot Nothing Then Exit Sub
        m_tUploadUpdateThread = New Threading.Thread(AddressOf UploadUpdateWorker)
        m_tUploadUpdateThread.Start()
    End Sub

    ''' <summary>
    ''' Runs on a background thread, so every screen change goes through the Set helpers, which
    ''' marshal to the UI thread with a blocking Invoke.
    ''' </summary>
    Private Sub UploadUpdateWorker()
        Dim blnResult As Boolean

        Try
            SetUploadNowEnable(False)

            SetStatus("Connecting...", False)
            'Connect to the internet. Use the cradle.

            blnResult = InternetConnectionState()
            If Not blnResult Then
                'Try to connect again through code
                blnResult = InternetConnect()
            End If

            If Not blnResult Then
                SetStatus("No internet", True)
                Exit Try
            End If

            '
            'Start uploading stored sales.
            '

            Dim lstSaleIDs As List(Of Long)

            'Check the sales marked as ready for upload.
            lstSaleIDs = QuerySalesNeedUpload()
            If lstSaleIDs.Count > 0 Then
                SetStatus("Sending Sales", False)

                ' The sent sales and exported CSV files are removed only when every queued sale
                ' uploaded; after any failure nothing is deleted, and unsent sales stay queued for
                ' the next tick.
                If SendSales(lstSaleIDs) Then
                    DeleteSentSales()

                    'When sending sales is completed, we can delete all the exported csv files
                    DeleteExportedCSVs()
                End If
            End If

            'Check for updates after a day. For now we allow one check per day to safe bandwidth.
            If DateDiff(DateInterval.Day, g_dUpdateLastCheck, Now) >= 1 Then
                ' The check time is saved before any update check runs, so a check that throws
                ' still waits for the next calendar day.
                g_dUpdateLastCheck = Now
                WriteConfigurationData()

                SetStatus("Checking software updates...", False)
                Dim updates As MobileUpdateLibrary.UpdateManager = New MobileUpdateLibrary.UpdateManager(g_strSoftwareUpdateDownloadURI)
                updates.RefreshUpdates()

                If updates.CompareLatestVersion("Valtatia Mobile Sales System", New Version(GetAppVersion())) Then
                    m_blnSoftwareUpdateAvailable = True
                End If

                SetStatus("Checking pricelist updates...", False)
                ' OrElse skips the product check once customer updates are found; either result
                ' sets the same flag.
                If CheckForCustomerUpdates() OrElse CheckForProductUpdates() Then
                    m_blnCustomerProductUpdateAvailable = True
                End If
            End If

            ' When a software update was flagged, the last status text and progress are left as
            ' they are.
            If Not m_blnSoftwareUpdateAvailable Then
                Dim intResult As Integer

                intResult = QuerySalesNeedUpload.Count
                If intResult = 0 Then
                    'Nothing to show, so show nothing
                    SetStatus("Done", True)
                Else
                    SetStatus("" & intResult & " sales in upload queue", False)
                End If

                SetProgress(0, 0)
            End If

        Catch ex As Exception
            SetStatus("Error: " & ex.Message, True)
            SetProgress(0, 0)
        End Try

        UpdateSendNowEnableState()

        'Reset the upload/update check time for quicker interval to 60 seconds
        SetUploadUpdateTimerInterval(UPLOAD_CHECK_INTERVAL * 1000)
        ' Clearing this field is what lets the timer and Send Now start another worker, so it must
        ' stay the last step after the interval reset.
        m_tUploadUpdateThread = Nothing
    End Sub

    Private Sub UpdateSendNowEnableState()
        Dim intResult As Integer

        intResult = QuerySalesNeedUpload.Count
        If intResult = 0 Then
            SetUploadNowEnable(False)

        Else
            SetUploadNowEnable(True)

        End If
    End Sub

    Private Function SendSales(ByVal lstSaleIDs As List(Of Long)) As Boolean
        Dim lngID As Long
        Dim blnResult As Boolean
        Dim blnError As Boolean

        blnError = False

        For Each lngID In lstSaleIDs
            'All good, start the upload process here.
            m_objUploader = New clsUploadHandler()
            ' Assigning the WithEvents field hooks OnStatusUpdate for this sale, and the handler
            ' reads LastError from it, so it stays set until UploadSale returns.
            blnResult = m_objUploader.UploadSale(lngID)
            If blnResult Then
                'Upload successfull. Mark sale as uploaded.
                SetSaleSent(lngID, True)
            End If
            m_objUploader = Nothing

            GC.Collect()

            'If sending went well, delete the sale, else let it stay
            If Not blnResult Then blnError = True
        Next

        ' Returns False if any single sale failed, even though the sales that did succeed are
        ' already marked sent.
        Return Not blnError
    End Function

    Private Sub m_objUploader_OnStatusUpdate(ByVal strStatus As String, ByVal intBytesSent As Integer, ByVal intBytesTotal As Integer) Handles m_objUploader.OnStatusUpdate
        ' The progress bar lies over the status text: it is set first, so an error hides it.
        SetProgress(intBytesSent, intBytesTotal)
        If strStatus = "Error" Then
            SetStatus(m_objUploader.LastError, False)
            ' Holds the error text on screen for 5 seconds before the next status overwrites it,
            ' blocking whichever thread raised the event.
            System.Threading.Thread.Sleep(5000)
        Else
            SetStatus(strStatus, False)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A temporary message starts the 5000 ms message timer, which clears the text and progress; a
    ''' non-temporary one stops that timer so the text stays. For example, "Done" vanishes after 5
    ''' s, while "3 sales in upload queue" remains.
    ''' </summary>
    Private Sub SetStatus(ByVal strText As String, ByVal blnTempMessage As Boolean)
        If Me.lblStatus.InvokeRequired Then
            Dim d As New InvokeSetStatus(AddressOf DelegateSetStatus)
            Me.lblStatus.Invoke(d, New Object() {strText})
        Else
            DelegateSetStatus(strText)
        End If

        ' The timer is switched through lblStatus's Invoke because every control on this form
        ' shares the UI thread.
        If Me.lblStatus.InvokeRequired Then
            Dim d As New InvokeSetUploadUpdateMessageTimerEnabled(AddressOf DelegateSetUploadUpdateMessageTimerEnabled)
            Me.lblStatus.Invoke(d, New Object() {blnTempMessage})
        Else
            DelegateSetUploadUpdateMessageTimerEnabled(blnTempMessage)
        End If
    End Sub

    Private Sub SetUploadNowEnable(ByVal blnEnable As Boolean)
        If Me.butSendNow.InvokeRequired Then
            Dim d As New InvokeSetUploadNowEnable(AddressOf DelegateSetUploadNowEnableState)
            Me.butSendNow.Invoke(d, New Object() {blnEnable})
        Else
            DelegateSetUploadNowEnableState(blnEnable)
        End If
    End Sub

    Private Sub SetProgress(ByVal intSent As Integer, ByVal intTotal As Integer)
        ' Through lblStatus, as the timer: the hidden bar has no handle yet, so under Mono its
        ' InvokeRequired is False and a worker thread would create it and own it.
        If Me.lblStatus.InvokeRequired Then
            Dim d As New InvokeSetProgress(AddressOf DelegateSetProgress)
            Me.lblStatus.Invoke(d, New Object() {intSent, intTotal})
        Else
            DelegateSetProgress(intSent, intTotal)
        End If
    End Sub

    Private Sub SetUploadUpdateTimerInterval(ByVal intInterval As Integer)
        If Me.lblStatus.InvokeRequired Then
            Dim d As New InvokeSetUploadUpdateTimerInterval(AddressOf DelegateSetUploadUpdateTimerInterval)
            Me.lblStatus.Invoke(d, New Object() {intInterval})
        Else
            DelegateSetUploadUpdateTimerInterval(intInterval)
        End If
    End Sub

    Private Sub DelegateSetStatus(ByVal strText As String)
        Me.lblStatus.Text = strText
        Me.lblStatus.Refresh()
    End Sub

    Private Sub DelegateSetUploadNowEnableState(ByVal blnEnable As Boolean)
        Me.butSendNow.Enabled = blnEnable
        Me.butSendNow.Refresh()
    End Sub

    ''' <summary>
    ''' A total of zero or less hides the bar. Value must stay within 0 to Maximum, so intSent must
    ''' not exceed intTotal; in the hide branch Value is reset to 0 before Maximum drops to 0.
    ''' </summary>
    Private Sub DelegateSetProgress(ByVal intSent As Integer, ByVal intTotal As Integer)
        If intTotal > 0 Then
            Me.pbUpload.Visible = True
            Me.pbUpload.Maximum = intTotal
            Me.pbUpload.Value = intSent
            Me.pbUpload.Refresh()
        Else
            Me.pbUpload.Visible = False
            Me.pbUpload.Value = 0
            Me.pbUpload.Maximum = 0
        End If
    End Sub

    Private Sub DelegateSetUploadUpdateMessageTimerEnabled(ByVal blnEnabled As Boolean)
        Me.timUploadUpdateMessageTimer.Enabled = blnEnabled
    End Sub

    Private Sub DelegateSetUploadUpdateTimerInterval(ByVal intInterval As Integer)
        Me.timUploadUpdateTimer.Interval = intInterval
    End Sub

#End Region

End Class
