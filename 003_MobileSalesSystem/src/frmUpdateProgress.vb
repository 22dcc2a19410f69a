Public Class frmUpdateProgress

    Private Const PROGRESS_DISPLAY_STEP As Integer = 25

    '----- Forcing a delegate for use with invoke on a windows mobile form
    '      from a thread
    '      These are just function prototypes
    Private Delegate Sub InvokeSetStatusText(ByVal strText As String)
    Private Delegate Sub InvokeSetErrorText(ByVal strText As String)
    Private Delegate Sub InvokeSetCancelText(ByVal strText As String)
    Private Delegate Sub InvokeSetRetryEnable(ByVal blnEnable As Boolean)
    Private Delegate Sub InvokeSetProgress(ByVal intValue As Integer, ByVal intMax As Integer)

    Private m_tUpdateThread As System.Threading.Thread = Nothing

    Private m_wsUpdateService As MobileSalesSystem.MobileSalesWebUpdateService.MobileSalesWebUpdateService

    Private m_strCustomersFile As String = String.Empty
    Private m_strProductsFile As String = String.Empty

    Private m_intUpdateMode As Integer


#Region "Form Management"

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        CleanupUpdate()

        If butCancel.Text = "Close" Then
            Me.Close()
        End If
    End Sub

    Private Sub butRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRetry.Click
        butRetry.Visible = False

        'restart the update in the current update mode
        StartUpdate()
    End Sub

#End Region

#Region "Update Functions"

    Public Sub StartWebUpdate()
        lblInstructions.Text = "Updating product and customer information. This may take several minutes."
        SetStatus("Starting...")

        m_intUpdateMode = 1

        RunUpdateThread()
    End Sub

    Public Sub StartLocalUpdate(ByVal strCustomersFile As String, ByVal strProductsFile As String)
        lblInstructions.Text = "Updating product and customer information. This may take several minutes."
        SetStatus("Starting...")

        m_strCustomersFile = strCustomersFile
        m_strProductsFile = strProductsFile

        m_intUpdateMode = 2

        RunUpdateThread()
    End Sub

    Public Sub StartSoftwareUpdate()
        lblInstructions.Text = "Updating software. This may take several minutes."
        SetStatus("Starting...")

        m_intUpdateMode = 3

        RunUpdateThread()
    End Sub

#End Region

#Region "Update Thread Management Functions"

    Private Sub RunUpdateThread()
        StartUpdate()   'start the thread
        ShowDialog()    'display form

        'form is closing
        CleanupUpdate() 'kill thread
    End Sub

    Private Sub StartUpdate()
        CleanupUpdate()

        'create the new form thread
        If m_intUpdateMode = 1 Then
            m_tUpdateThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf WebUpdateWorker))
        ElseIf m_intUpdateMode = 2 Then
            m_tUpdateThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf LocalUpdateWorker))
        ElseIf m_intUpdateMode = 3 Then
            m_tUpdateThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf SoftwareUpdateWorker))
        Else
            Exit Sub
        End If

        'start the thread
        m_tUpdateThread.Start()
    End Sub

    Private Sub CleanupUpdate()
        Try
            'kill the form thread
            If m_tUpdateThread IsNot Nothing Then
                m_tUpdateThread.Abort()
                m_tUpdateThread = Nothing
            End If
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

#End Region

#Region "Web Update Function"

    Private Sub WebUpdateWorker()
        Try
            'check if there is a network connection
            Dim blnConnected As Boolean = InternetConnectionState()

            'if there is no connection, attempt to open one
            If Not blnConnected Then
                SetStatus("Connecting to internet...")
                blnConnected = InternetConnect()
            End If

            'if there's a connection to use, proceed
            If blnConnected Then
                Dim dComputerCustomersFileDate As Date
                Dim dComputerProductsFileDate As Date

                Dim dsComputerCustomers As System.Data.DataSet = Nothing
                Dim dsComputerProducts As System.Data.DataSet = Nothing

                'connect to server
                SetStatus("Connecting to server...")

                'use test certificate option
                If g_blnAlwaysAcceptSSLCert Then
                    System.Net.ServicePointManager.CertificatePolicy = New CertificateValidationAlwaysAccept()
                End If

                'create new web service object
                m_wsUpdateService = New MobileSalesSystem.MobileSalesWebUpdateService.MobileSalesWebUpdateService()
                m_wsUpdateService.Url = g_strUpdateDownloadURI

                'get server time and adjust clock
                SetStatus("Syncing date/time...")
                Try
                    'get server time
                    Dim dServerTime As DateTime = m_wsUpdateService.GetTimeDate()

                    'set time on this computer
                    SetSystemTimeUTC(dServerTime)
                Catch exThreadAbort As Threading.ThreadAbortException
                    'update cancelled by user
                    Throw exThreadAbort
                Catch ex As Exception
                    'end update
                    SetStatusError("Error syncing date/time!", ex.Message)
                    'end update
                    Exit Sub
                End Try

                'get date file was last modified on the local server for customers
                SetStatus("Query customers date...")
                Try
                    'get modify time from server
                    dComputerCustomersFileDate = m_wsUpdateService.GetCustomersModifyTime(clsSecurity.CreateTemporalSaltedHash(g_strUpdatePassword, clsSecurity.HashType.MD5))
                Catch exThreadAbort As Threading.ThreadAbortException
                    'update cancelled by user
                    Throw exThreadAbort
                Catch ex As Exception
                    'end update
                    SetStatusError("Error getting customers date!", ex.Message)
                    'end update
                    Exit Sub
                End Try

                'check if new customers need to be downloaded
                If dComputerCustomersFileDate.CompareTo(g_dUpdateCustomersFileDate) > 0 Then

                    'download latest customers file
                    SetStatus("Download customers...")
                    Try
                        'download DataSet from server
                        dsComputerCustomers = m_wsUpdateService.GetCustomersDataSet(clsSecurity.CreateTemporalSaltedHash(g_strUpdatePassword, clsSecurity.HashType.MD5))
                    Catch exThreadAbort As Threading.ThreadAbortException
                        'update cancelled by user
                        Throw exThreadAbort
                    Catch ex As Exception
                        'end update
                        SetStatusError("Error getting customers!", ex.Message)
                        'end update
                        Exit Sub
                    End Try

                End If


                'get date file was last modified on the local server for products
                SetStatus("Query products date...")
                Try
                    'get modify time from server
                    dComputerProductsFileDate = m_wsUpdateService.GetProductsModifyTime(clsSecurity.CreateTemporalSaltedHash(g_strUpdatePassword, clsSecurity.HashType.MD5))
                Catch exThreadAbort As Threading.ThreadAbortException
                    'update cancelled by user
                    Throw exThreadAbort
                Catch ex As Exception
                    'end update
                    SetStatusError("Error getting products date!", ex.Message)
                    'end update
                    Exit Sub
                End Try

                'check if new products need to be downloaded
                If dComputerProductsFileDate.CompareTo(g_dUpdateProductsFileDate) > 0 Then
                    'download latest products file
                    SetStatus("Download products...")
                    Try
                        'download DataSet from server
                        dsComputerProducts = m_wsUpdateService.GetProductsDataSet(clsSecurity.CreateTemporalSaltedHash(g_strUpdatePassword, clsSecurity.HashType.MD5))
                    Catch exThreadAbort As Threading.ThreadAbortException
                        'update cancelled by user
                        Throw exThreadAbort
                    Catch ex As Exception
                        'end update
                        SetStatusError("Error getting products!", ex.Message)
                        'end update
                        Exit Sub
                    End Try
                End If

                'determine if new customers were downloaded, if so import
                If Not dsComputerCustomers Is Nothing Then
                    'New web DataSet was downloaded, as it differed from our date.
                    Try
                        'import new DataSet
                        ImportCustomers(dsComputerCustomers)
                    Catch exThreadAbort As Threading.ThreadAbortException
                        'update cancelled by user
                        Throw exThreadAbort
                    Catch ex As Exception
                        'end update
                        SetStatusError("Error importing customers!", ex.Message)
                        'end update
                        Exit Sub
                    End Try

                    'remember the server date of the imported customers
                    g_dUpdateCustomersFileDate = dComputerCustomersFileDate
                End If

                'determine if new products were downloaded, if so import
                If Not dsComputerProducts Is Nothing Then
                    'New web DataSet was downloaded, as it differed from our date.
                    Try
                        'import new DataSet
                        ImportProducts(dsComputerProducts)
                    Catch exThreadAbort As Threading.ThreadAbortException
                        'update cancelled by user
                        Throw exThreadAbort
                    Catch ex As Exception
                        'end update
                        SetStatusError("Error importing products!", ex.Message)
                        'end update
                        Exit Sub
                    End Try

                    'remember the server date of the imported products
                    g_dUpdateProductsFileDate = dComputerProductsFileDate
                End If

                'update config file
                WriteConfigurationData()

                'updated successfully
                SetStatusSuccess("Done!")

            Else
                'connection failed
                SetStatusFailed("Connection Failed!")
            End If
        Catch exThreadAbort As Threading.ThreadAbortException
            'update cancelled
            SetStatusFailed("User cancelled operation")

        Catch ex As Exception
            'could not check for update
            SetStatusError("Application error!", ex.Message)
        End Try
    End Sub

#End Region

#Region "Local Update Function"

    Private Sub LocalUpdateWorker()
        Try
            Dim dsComputerCustomers As System.Data.DataSet
            Dim dsComputerProducts As System.Data.DataSet

            'load local files
            SetStatus("Loading customers...")
            Try
                dsComputerCustomers = ReadCsvToDataSet(m_strCustomersFile, True)
            Catch exThreadAbort As Threading.ThreadAbortException
                'update cancelled by user
                Throw exThreadAbort
            Catch ex As Exception
                'end update
                SetStatusError("Error loading customers!", ex.Message)
                Exit Sub
            End Try

            SetStatus("Loading products...")
            Try
                dsComputerProducts = ReadCsvToDataSet(m_strProductsFile, True)
            Catch exThreadAbort As Threading.ThreadAbortException
                'update cancelled by user
                Throw exThreadAbort
            Catch ex As Exception
                'end update
                SetStatusError("Error loading products!", ex.Message)
                Exit Sub
            End Try


            'import customers
            Try
                ImportCustomers(dsComputerCustomers)
            Catch exThreadAbort As Threading.ThreadAbortException
                'update cancelled by user
                Throw exThreadAbort
            Catch ex As Exception
                'end update
                SetStatusError("Error importing customers!", ex.Message)
                Exit Sub
            End Try
            g_dUpdateCustomersFileDate = System.IO.File.GetLastWriteTime(m_strCustomersFile)

            'import products
            Try
                ImportProducts(dsComputerProducts)
            Catch exThreadAbort As Threading.ThreadAbortException
                'update cancelled by user
                Throw exThreadAbort
            Catch ex As Exception
                'end update
                SetStatusError("Error importing products!", ex.Message)
                Exit Sub
            End Try
            g_dUpdateProductsFileDate = System.IO.File.GetLastWriteTime(m_strProductsFile)

            'update config file
            WriteConfigurationData()

            'updated successfully
            SetStatusSuccess("Done!")
        Catch exThreadAbort As Threading.ThreadAbortException
            'update cancelled
            SetStatusFailed("User cancelled operation")

        Catch ex As Exception
            'could not check for update
            SetStatusError("Application error!", ex.Message)
        End Try
    End Sub

#End Region

#Region "Software Update Function"

    Private Sub SoftwareUpdateWorker()
        Try
            'check if there is a network connection
            Dim blnConnected As Boolean = InternetConnectionState()

            'if there is no connection, attempt to open one
            If Not blnConnected Then
                SetStatus("Connecting to internet...")
                blnConnected = InternetConnect()
            End If

            'if there's a connection to use, proceed
            If blnConnected Then
                Dim objUpdateManager As New MobileUpdateLibrary.UpdateManager(g_strSoftwareUpdateDownloadURI)

                SetStatus("Checking for update...")
                objUpdateManager.RefreshUpdates()

                SetStatus("Downloading update...")
                objUpdateManager.GetSoftware("Valtatia Mobile Sales System").GetLatestVersion().Download()

                'update config file
                WriteConfigurationData()

                SetStatus("Installing...")
                objUpdateManager.GetSoftware("Valtatia Mobile Sales System").GetLatestVersion().Install()

            Else
                'connection failed
                SetStatusFailed("Connection Failed!")
            End If
        Catch exThreadAbort As Threading.ThreadAbortException
            'update cancelled
            SetStatusFailed("User cancelled operation")

        Catch ex As Exception
            'could not check for update
            SetStatusError("Application error!", ex.Message)
        End Try
    End Sub

#End Region

#Region "Customer Import Function"

    Private Sub ImportCustomers(ByVal dsCustomers As System.Data.DataSet)
        Dim sqlcCommand As New Data.SqlServerCe.SqlCeCommand, sqlcConn As Data.SqlServerCe.SqlCeConnection
        Dim sqlcResults As Data.SqlServerCe.SqlCeResultSet = Nothing
        Dim sqlcTransaction As Data.SqlServerCe.SqlCeTransaction

        Dim drRow As DataRow

        Dim sqlcRecord As Data.SqlServerCe.SqlCeUpdatableRecord

        Dim intCount As Integer = 0, intMax As Integer

        SetStatus("Clearing customers...")

        sqlcConn = SQLCEConnect()

        ' The old customers go in one transaction with the new ones: a row that fails, or a cancel,
        ' closes the connection uncommitted, which rolls the delete back.
        sqlcTransaction = sqlcConn.BeginTransaction()
        Try
            DeleteAllCustomers(sqlcConn, sqlcTransaction)

            SetStatus("Importing customers...")

            sqlcCommand = New Data.SqlServerCe.SqlCeCommand("SELECT * FROM [Customer]", sqlcConn)
            sqlcCommand.Transaction = sqlcTransaction

            sqlcResults = sqlcCommand.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Updatable Or Data.SqlServerCe.ResultSetOptions.Scrollable)
            sqlcCommand.Dispose()

            intMax = dsCustomers.Tables(0).Rows.Count
            For Each drRow In dsCustomers.Tables(0).Rows
                With drRow
                    If intCount Mod PROGRESS_DISPLAY_STEP = PROGRESS_DISPLAY_STEP - 1 Then
                        SetStatus("Importing customer " & intCount + 1 & "/" & intMax & "...")
                        SetProgress(intCount, intMax)
                    End If

                    sqlcRecord = sqlcResults.CreateRecord()

                    sqlcRecord.SetString(0, .Item("cmCode"))
                    sqlcRecord.SetString(1, .Item("cmName"))
                    If .Item("cmPriceCat").ToString.Length = 0 Then
                        sqlcRecord.SetInt32(2, 1)
                    Else
                        sqlcRecord.SetInt32(2, .Item("cmPriceCat"))
                    End If

                    sqlcResults.Insert(sqlcRecord)
                    intCount += 1
                End With
            Next

            sqlcTransaction.Commit()
        Finally
            If sqlcResults IsNot Nothing Then sqlcResults.Close()

            SQLCEDisconnect(sqlcConn)
        End Try

        SetProgress(0, 0)
    End Sub

#End Region

#Region "Product Import Function"

    Private Sub ImportProducts(ByVal dsProducts As System.Data.DataSet)
        Dim strColumnNames As New List(Of String)

        Dim sqlcCommand As New Data.SqlServerCe.SqlCeCommand, sqlcConn As Data.SqlServerCe.SqlCeConnection
        Dim sqlcProducts As Data.SqlServerCe.SqlCeResultSet = Nothing
        Dim sqlcPrices As Data.SqlServerCe.SqlCeResultSet = Nothing
        Dim sqlcTransaction As Data.SqlServerCe.SqlCeTransaction

        Dim drRow As DataRow
        Dim i, intMax As Integer, lngProductID As Long

        Dim sqlcProductsRecord As Data.SqlServerCe.SqlCeUpdatableRecord
        Dim sqlcPricesRecord As Data.SqlServerCe.SqlCeUpdatableRecord


        Dim intCount As Integer = 0

        ' get product price column names
        For Each objColumn As System.Data.DataColumn In dsProducts.Tables(0).Columns
            If objColumn.ColumnName.StartsWith("pmPrice") Then
                strColumnNames.Add(objColumn.ColumnName)
            End If
        Next


        SetStatus("Clearing products...")

        sqlcConn = SQLCEConnect()

        ' As with the customers: the old products and prices are deleted in the same transaction as
        ' the new ones are inserted, so a failed row or a cancel keeps them.
        sqlcTransaction = sqlcConn.BeginTransaction()
        Try
            DeleteAllProductPrices(sqlcConn, sqlcTransaction)
            DeleteAllProducts(sqlcConn, sqlcTransaction)

            SetStatus("Importing products...")

            sqlcCommand = New Data.SqlServerCe.SqlCeCommand("SELECT * FROM [Product]", sqlcConn)
            sqlcCommand.Transaction = sqlcTransaction
            sqlcProducts = sqlcCommand.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Updatable Or Data.SqlServerCe.ResultSetOptions.Scrollable)
            sqlcCommand.Dispose()

            sqlcCommand = New Data.SqlServerCe.SqlCeCommand("SELECT * FROM [ProductPrice]", sqlcConn)
            sqlcCommand.Transaction = sqlcTransaction
            sqlcPrices = sqlcCommand.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Updatable Or Data.SqlServerCe.ResultSetOptions.Scrollable)
            sqlcCommand.Dispose()

            intMax = dsProducts.Tables(0).Rows.Count
            For Each drRow In dsProducts.Tables(0).Rows
                With drRow
                    If intCount Mod PROGRESS_DISPLAY_STEP = PROGRESS_DISPLAY_STEP - 1 Then
                        SetStatus("Importing product " & intCount + 1 & "/" & intMax & "...")
                        SetProgress(intCount, intMax)
                    End If

                    sqlcProductsRecord = sqlcProducts.CreateRecord()

                    ' skip the ProductID (auto-increment) column
                    sqlcProductsRecord.SetString(1, .Item("pmCode"))
                    sqlcProductsRecord.SetString(2, .Item("pmBarCode"))
                    sqlcProductsRecord.SetString(3, .Item("pmDesc"))
                    sqlcProductsRecord.SetString(4, .Item("Packing"))

                    sqlcProducts.Insert(sqlcProductsRecord, Data.SqlServerCe.DbInsertOptions.PositionOnInsertedRow)

                    ' get ProductID (auto-increment) from inserted record
                    lngProductID = sqlcProducts.GetInt32(0)

                    For i = 0 To strColumnNames.Count - 1
                        ' if column given is empty or DBNull, skip
                        If IsDBNull(.Item(strColumnNames(i))) OrElse .Item(strColumnNames(i)).ToString.Length = 0 Then
                            Continue For
                        End If

                        sqlcPricesRecord = sqlcPrices.CreateRecord()

                        sqlcPricesRecord.SetInt32(1, lngProductID)
                        sqlcPricesRecord.SetInt32(2, i + 1)
                        sqlcPricesRecord.SetDecimal(3, .Item(strColumnNames(i)))

                        sqlcPrices.Insert(sqlcPricesRecord)
                    Next

                    intCount += 1
                End With
            Next

            sqlcTransaction.Commit()
        Finally
            If sqlcPrices IsNot Nothing Then sqlcPrices.Close()
            If sqlcProducts IsNot Nothing Then sqlcProducts.Close()

            SQLCEDisconnect(sqlcConn)
        End Try
        SetProgress(0, 0)
    End Sub

#End Region

#Region "Status Functions"

    Private Sub SetStatus(ByVal strStatusText As String)
        'these invokes are necessary since these functions will be called
        'from within a thread other than the main form

        If lblStatus.InvokeRequired Then
            Dim sstDelegate As New InvokeSetStatusText(AddressOf DelegateSetStatusText)
            lblStatus.Invoke(sstDelegate, New Object() {strStatusText})
        Else
            DelegateSetStatusText(strStatusText)
        End If

        If lblError.InvokeRequired Then
            Dim sstDelegate As New InvokeSetErrorText(AddressOf DelegateSetErrorText)
            lblError.Invoke(sstDelegate, New Object() {String.Empty})
        Else
            DelegateSetErrorText(String.Empty)
        End If

        If butCancel.InvokeRequired Then
            Dim sstDelegate As New InvokeSetCancelText(AddressOf DelegateSetCancelText)
            butCancel.Invoke(sstDelegate, New Object() {"Cancel"})
        Else
            DelegateSetCancelText("Cancel")
        End If

        If Me.InvokeRequired Then
            Dim sstDelegate As New InvokeSetRetryEnable(AddressOf DelegateSetRetryEnable)
            Me.Invoke(sstDelegate, New Object() {False})
        Else
            DelegateSetRetryEnable(False)
        End If
    End Sub

    Private Sub SetStatusFailed(ByVal strStatusText As String)
        'these invokes are necessary since these functions will be called
        'from within a thread other than the main form

        If lblStatus.InvokeRequired Then
            Dim sstDelegate As New InvokeSetStatusText(AddressOf DelegateSetStatusText)
            lblStatus.Invoke(sstDelegate, New Object() {strStatusText})
        Else
            DelegateSetStatusText(strStatusText)
        End If

        If lblError.InvokeRequired Then
            Dim sstDelegate As New InvokeSetErrorText(AddressOf DelegateSetErrorText)
            lblError.Invoke(sstDelegate, New Object() {String.Empty})
        Else
            DelegateSetErrorText(String.Empty)
        End If

        If butCancel.InvokeRequired Then
            Dim sstDelegate As New InvokeSetCancelText(AddressOf DelegateSetCancelText)
            butCancel.Invoke(sstDelegate, New Object() {"Close"})
        Else
            DelegateSetCancelText("Close")
        End If

        If Me.InvokeRequired Then
            Dim sstDelegate As New InvokeSetRetryEnable(AddressOf DelegateSetRetryEnable)
            Me.Invoke(sstDelegate, New Object() {True})
        Else
            DelegateSetRetryEnable(True)
        End If
    End Sub

    Private Sub SetStatusError(ByVal strStatusText As String, ByVal strErrorText As String)
        'these invokes are necessary since these functions will be called
        'from within a thread other than the main form

        If lblStatus.InvokeRequired Then
            Dim sstDelegate As New InvokeSetStatusText(AddressOf DelegateSetStatusText)
            lblStatus.Invoke(sstDelegate, New Object() {strStatusText})
        Else
            DelegateSetStatusText(strStatusText)
        End If

        If lblError.InvokeRequired Then
            Dim sstDelegate As New InvokeSetErrorText(AddressOf DelegateSetErrorText)
            lblError.Invoke(sstDelegate, New Object() {strErrorText})
        Else
            DelegateSetErrorText(strErrorText)
        End If

        If butCancel.InvokeRequired Then
            Dim sstDelegate As New InvokeSetCancelText(AddressOf DelegateSetCancelText)
            butCancel.Invoke(sstDelegate, New Object() {"Close"})
        Else
            DelegateSetCancelText("Close")
        End If

        If Me.InvokeRequired Then
            Dim sstDelegate As New InvokeSetRetryEnable(AddressOf DelegateSetRetryEnable)
            Me.Invoke(sstDelegate, New Object() {True})
        Else
            DelegateSetRetryEnable(True)
        End If
    End Sub

    Private Sub SetStatusSuccess(ByVal strStatusText As String)
        'these invokes are necessary since these functions will be called
        'from within a thread other than the main form

        If lblStatus.InvokeRequired Then
            Dim sstDelegate As New InvokeSetStatusText(AddressOf DelegateSetStatusText)
            lblStatus.Invoke(sstDelegate, New Object() {strStatusText})
        Else
            DelegateSetStatusText(strStatusText)
        End If

        If lblError.InvokeRequired Then
            Dim sstDelegate As New InvokeSetErrorText(AddressOf DelegateSetErrorText)
            lblError.Invoke(sstDelegate, New Object() {String.Empty})
        Else
            DelegateSetErrorText(String.Empty)
        End If

        If butCancel.InvokeRequired Then
            Dim sstDelegate As New InvokeSetCancelText(AddressOf DelegateSetCancelText)
            butCancel.Invoke(sstDelegate, New Object() {"Close"})
        Else
            DelegateSetCancelText("Close")
        End If

        If Me.InvokeRequired Then
            Dim sstDelegate As New InvokeSetRetryEnable(AddressOf DelegateSetRetryEnable)
            Me.Invoke(sstDelegate, New Object() {False})
        Else
            DelegateSetRetryEnable(False)
        End If
    End Sub

    Private Sub SetProgress(ByVal intValue As Integer, ByVal intMax As Integer)
        ' The bar and Retry start hidden, without a window of their own: invoke through the form.
        If Me.InvokeRequired Then
            Dim sstDelegate As New InvokeSetProgress(AddressOf DelegateSetProgress)
            Me.Invoke(sstDelegate, New Object() {intValue, intMax})
        Else
            DelegateSetProgress(intValue, intMax)
        End If
    End Sub

    Private Sub DelegateSetStatusText(ByVal strText As String)
        lblStatus.Text = strText
    End Sub

    Private Sub DelegateSetErrorText(ByVal strText As String)
        lblError.Text = strText
    End Sub

    Private Sub DelegateSetCancelText(ByVal strText As String)
        butCancel.Text = strText
    End Sub

    Private Sub DelegateSetRetryEnable(ByVal blnEnable As Boolean)
        butRetry.Visible = blnEnable
    End Sub

    Private Sub DelegateSetProgress(ByVal intValue As Integer, ByVal intMax As Integer)
        If intMax > 0 Then
            pbProgress.Visible = True
            pbProgress.Maximum = intMax
            pbProgress.Value = intValue
        Else
            pbProgress.Visible = False
            pbProgress.Value = 0
            pbProgress.Maximum = 0
        End If
    End Sub

#End Region

End Class
