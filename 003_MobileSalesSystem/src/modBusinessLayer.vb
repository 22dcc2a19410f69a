Imports System.Data.SqlServerCe
Imports System.IO

''' <summary>
''' Business layer
''' </summary>
''' <remarks>Hooks up app logic with data layer</remarks>
Module modBusinessLayer

    ''' <summary>
    ''' Gets product price 
    ''' </summary>
    ''' <param name="lngProductID">Product primary key</param>
    ''' <param name="intPriceGroup">Price group</param>
    ''' <returns>Decimal</returns>
    Public Function GetProductPrice(ByVal lngProductID As Long, ByVal intPriceGroup As Integer) As Decimal

        Dim sql As String
        Dim command As SqlCeCommand

        sql = "SELECT ProductPriceUnit FROM [ProductPrice] WHERE ProductID = @ProductID AND ProductPriceGroup = @ProductPriceGroup"

        ' Create command and add args
        command = New SqlCeCommand(sql)
        command.Parameters.AddWithValue("@ProductID", lngProductID)
        command.Parameters.AddWithValue("@ProductPriceGroup", intPriceGroup)

        ' Each product and price group pair is expected to give one price. The first column of the
        ' first row is used.
        Return CDec(SQLCEReturnScalar(command))

    End Function

    ''' <summary>
    ''' Get a dataset of incomplete sales
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Function GetIncompleteSalesDataSet() As DataSet
        Dim strSql As String
        strSql = "SELECT SaleID, SaleCustomerCode, SaleTotal FROM [Sale] WHERE SaleFinalized = 0 AND SaleSent = 0"
        GetIncompleteSalesDataSet = SQLCEReturnDataSet(strSql)
    End Function

    ''' <summary>
    ''' Get a dataset of incomplete sales whose customer code contains the given text
    ''' </summary>
    ''' <param name="strCustomerCode">Customer code to search for</param>
    ''' <returns>DataSet</returns>
    Public Function GetIncompleteSalesDataSetSearchCustomerCode(ByVal strCustomerCode As String) As DataSet

        Dim sql As String
        Dim command As SqlCeCommand

        ' An empty search string becomes '%%', which matches every sale with a non-null code. Any
        ' % or _ typed by the user acts as a wildcard.
        sql = "SELECT SaleID, SaleCustomerCode, SaleTotal FROM [Sale] WHERE SaleFinalized = 0 AND SaleSent = 0 AND SaleCustomerCode LIKE '%' + @CustomerCode + '%'"

        ' Create command and add args
        command = New SqlCeCommand(sql)
        command.Parameters.AddWithValue("@CustomerCode", strCustomerCode)

        Return SQLCEReturnDataSet(command)

    End Function

    ''' <summary>
    ''' Get a dataset of all sales whose customer code contains the given text
    ''' </summary>
    ''' <param name="strCustomerCode">Customer code to search for</param>
    ''' <returns>DataSet</returns>
    Public Function GetSaleDataSetSearchCustomerCode(ByVal strCustomerCode As String) As DataSet

        Dim sql As String
        Dim command As SqlCeCommand

        ' An empty search string becomes '%%', which matches every sale with a non-null code. Any
        ' % or _ typed by the user acts as a wildcard.
        sql = "SELECT SaleID, SaleTimestamp, SaleCustomerCode, SaleType, SaleRepCode, SaleTotal, SaleFinalized, SaleSent FROM [Sale] WHERE SaleCustomerCode LIKE '%' + @SaleCustomerCode + '%'"

        ' Create command and add args
        command = New SqlCeCommand(sql)
        command.Parameters.AddWithValue("@SaleCustomerCode", strCustomerCode)

        Return SQLCEReturnDataSet(command)

    End Function

    ''' <summary>
    ''' Create a New Sale
    ''' </summary>
    ''' <param name="strCustomerCode">Customer Code</param>
    ''' <param name="strSaleType">Sale Type</param>
    ''' <param name="strRepCode">Rep Code</param>
    ''' <returns>ID of new record</returns>
    Public Function CreateNewSale(ByVal strCustomerCode As String, ByVal strSaleType As String, ByVal strRepCode As String) As Long

        ' A new sale starts with a zero total, not finalized and not sent, so it shows at once in
        ' the incomplete lists.
        CreateNewSale = modDbSale.CreateSale(Now, strCustomerCode, strSaleType, strRepCode, 0, False, False)

    End Function

    ''' <summary>
    ''' Query all incomplete sales into a list
    ''' </summary>
    ''' <returns>List Of(Of Long)</returns>
    Public Function QueryIncompleteSales() As List(Of Long)

        Dim dbRow As DataRow
        Dim dbSet As DataSet
        Dim list As List(Of Long)
        Dim strSql As String

        list = New List(Of Long)

        ' A sale is incomplete while it is neither finalized nor sent. FinalizeSale moves it into
        ' the upload list.
        strSql = "SELECT SaleID FROM [Sale] WHERE SaleFinalized = 0 AND SaleSent = 0"
        dbSet = SQLCEReturnDataSet(strSql)

        ' If the helper returns Nothing, the caller gets an empty list, not an exception.
        If Not dbSet Is Nothing Then
            For Each dbRow In dbSet.Tables(0).Rows
                list.Add(CLng(dbRow.Item("SaleID")))
            Next
        End If

        Return list

    End Function

    ''' <summary>
    ''' Query all sales that need uploaded
    ''' </summary>
    ''' <returns>List Of(Of Long)</returns>
    Public Function QuerySalesNeedUpload() As List(Of Long)

        Dim dbRow As DataRow
        Dim dbSet As DataSet
        Dim list As List(Of Long)
        Dim strSql As String

        list = New List(Of Long)

        ' A sale needs upload once finalized and until it is marked sent. After that,
        ' DeleteSentSales removes it.
        strSql = "SELECT SaleID FROM [Sale] WHERE SaleFinalized = 1 AND SaleSent = 0"
        dbSet = SQLCEReturnDataSet(strSql)

        ' If the helper returns Nothing, the caller gets an empty list, not an exception.
        If Not dbSet Is Nothing Then
            For Each dbRow In dbSet.Tables(0).Rows
                list.Add(CLng(dbRow.Item("SaleID")))
            Next
        End If

        Return list

    End Function

    ''' <summary>
    ''' Finalize an incomplete sale
    ''' </summary>
    ''' <param name="lngSaleID">Sale ID</param>
    Public Sub FinalizeSale(ByVal lngSaleID As Long)

        Dim sql As String
        Dim command As SqlCeCommand

        ' This overwrites the creation timestamp, so the export file name carries the finalize
        ' time.
        sql = "UPDATE [Sale] SET SaleFinalized = 1, SaleTimestamp = @SaleTimestamp WHERE SaleID = @SaleID"

        ' Create command and add args
        command = New SqlCeCommand(sql)
        command.Parameters.AddWithValue("@SaleID", lngSaleID)
        command.Parameters.AddWithValue("@SaleTimestamp", Now)

        ' Execute command
        SQLCEExecuteCommand(command)

    End Sub

    ''' <summary>
    ''' Marks a sale as having been sent
    ''' </summary>
    ''' <param name="lngSaleID">Sale ID</param>
    Public Sub MarkSaleAsSent(ByVal lngSaleID As Long)

        ' Once sent, the sale is picked up by DeleteSentSales.
        SetSaleSent(lngSaleID, True)

    End Sub

    ''' <summary>
    ''' Deletes any sales that have been marked as sent, as well as their sale lines
    ''' </summary>
    Public Sub DeleteSentSales()

        Dim dbRow As DataRow
        Dim dbSet As DataSet

        dbSet = SQLCEReturnDataSet("SELECT SaleID FROM [Sale] WHERE SaleSent = 1")
        ' Lines are deleted before their sale, so no line is left pointing at a removed sale.
        For Each dbRow In dbSet.Tables(0).Rows

            ' First delete lines
            DeleteSaleLineBySaleID(CLng(dbRow.Item(0)))

            ' Now delete sale
            DeleteSale(CLng(dbRow.Item(0)))

        Next dbRow

    End Sub

    ''' <summary>
    ''' Get a dataset of the lines of a sale
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Function GetSaleLinesDataSet(lngSaleID As Long) As DataSet

        GetSaleLinesDataSet = GetSaleLineDataSetBySaleID(lngSaleID)

    End Function

    ''' <summary>
    ''' Adds a new Sale Line
    ''' </summary>
    ''' <param name="lngSaleID">Sale ID</param>
    ''' <param name="strProductCode">Product code</param>
    ''' <param name="intQuantity">Quantity</param>
    ''' <param name="decUnitPrice">Unit price</param>
    ''' <returns>Sale line ID</returns>
    Public Function AddSaleLine(ByVal lngSaleID As Long, ByVal strProductCode As String, ByVal intQuantity As Integer, ByVal decUnitPrice As Decimal) As Long

        Dim dbSet As DataSet
        Dim dbRow As DataRow

        ' Get product data
        dbSet = modDbProduct.GetProductDataSetByProductCode(strProductCode)
        ' The product code must exist. Rows(0) throws on an empty result. Description and packing
        ' are copied onto the line, so later product changes don't alter existing lines.
        dbRow = dbSet.Tables(0).Rows(0)

        ' Insert the sale line
        AddSaleLine = modDbSaleLine.CreateSaleLine(lngSaleID, strProductCode, CStr(dbRow.Item("ProductDescription")), CStr(dbRow.Item("ProductPackingQuantity")), intQuantity, decUnitPrice)

    End Function

    ''' <summary>
    ''' Updates the unit price for a sale line
    ''' </summary>
    ''' <param name="lngSaleLineID">Sale line ID</param>
    ''' <param name="decUnitPrice">Unit price</param>
    Public Sub UpdateSaleLineUnitPrice(ByVal lngSaleLineID As Long, ByVal decUnitPrice As Decimal)

        Dim lngSaleID As Long

        ' Get sale line data
        lngSaleID = GetSaleLineSaleID(lngSaleLineID)

        ' Update price
        SetSaleLineUnitPrice(lngSaleLineID, decUnitPrice)
        ' The total is recalculated only after the new price is stored, so it includes the change.
        RecalculateSaleTotal(lngSaleID)


    End Sub

    ''' <summary>
    ''' Updates the quantity for a sale line
    ''' </summary>
    ''' <param name="lngSaleLineID">Sale line ID</param>
    ''' <param name="intQuantity">Quantity</param>
    Public Sub UpdateSaleLineQuantity(ByVal lngSaleLineID As Long, ByVal intQuantity As Integer)

        Dim lngSaleID As Long

        ' Get sale line data
        lngSaleID = GetSaleLineSaleID(lngSaleLineID)

        ' Update quantity
        SetSaleLineQuantity(lngSaleLineID, intQuantity)
        ' The total is recalculated only after the new quantity is stored, so it includes the
        ' change.
        RecalculateSaleTotal(lngSaleID)

    End Sub

    ''' <summary>
    ''' Recalculates the total for a sale
    ''' </summary>
    ''' <param name="lngSaleID">Sale ID</param>
    Public Sub RecalculateSaleTotal(ByVal lngSaleID As Long)

        Dim dbSet As DataSet
        Dim dbRow As DataRow
        Dim decNewTotal As Decimal

        ' Get sales line data
        dbSet = GetSaleLineDataSetBySaleID(lngSaleID)
        For Each dbRow In dbSet.Tables(0).Rows
            ' The running total starts at zero, so a sale with no lines gets a total of 0. For
            ' example, lines of 2.50 x 4 and 1.25 x 2 give 12.50.
            decNewTotal += dbRow.Item("SaleLineUnitPrice") * dbRow.Item("SaleLineQuantity")
        Next dbRow

        ' Update sale total
        modDbSale.SetSaleTotal(lngSaleID, decNewTotal)

    End Sub

    ''' <summary>
    ''' Removes a sale line
    ''' </summary>
    ''' <param name="lngSaleLineID">Sale line ID</param>
    Public Sub RemoveSaleLine(ByVal lngSaleLineID As Long)

        Dim lngSaleID As Long

        ' Get sale line data
        lngSaleID = GetSaleLineSaleID(lngSaleLineID)

        modDbSaleLine.DeleteSaleLine(lngSaleLineID)
        ' The total is recalculated once the line is gone, so it no longer includes it.
        RecalculateSaleTotal(lngSaleID)

    End Sub

    ''' <summary>
    ''' Generates the export CSV file name for a sale
    ''' </summary>
    ''' <param name="lngSaleID">Sale ID</param>
    Public Function GenerateExportCsvName(ByVal lngSaleID As Long) As String

        Dim dbSet As DataSet
        Dim dbRow As DataRow

        ' Get sale data
        dbSet = modDbSale.GetSaleDataSetBySaleID(lngSaleID)
        dbRow = dbSet.Tables(0).Rows(0)

        ' The name is the rep code, customer code, sale ID and sale type joined by underscores. It
        ' ends with a 14-digit timestamp and ".csv", e.g. "R1_C9_42_S_" followed by the digits.
        GenerateExportCsvName = CStr(dbRow.Item("SaleRepCode") & "_" & dbRow.Item("SaleCustomerCode") & "_" & dbRow.Item("SaleID") & "_" & dbRow.Item("SaleType") & "_" & CDate(dbRow.Item("SaleTimestamp")).ToString("yyyyMMddHHmmss") & ".csv")

        ' Release data
        dbRow = Nothing

    End Function

    ''' <summary>
    ''' Exports a given sale to a CSV file
    ''' </summary>
    ''' <param name="lngSaleID">Sale ID</param>
    ''' <returns>Path to generated file, or Nothing</returns>
    Public Function ExportSaleCsv(ByVal lngSaleID As Long) As String

        Dim swExport As StreamWriter = Nothing
        Dim dbSet As DataSet = Nothing
        Dim dbSetLines As DataSet = Nothing
        Dim dbRowLine As DataRow
        Dim strPath As String

        ' Any failure, such as an unknown sale ID, a missing export folder or an IO error, goes to
        ' HandleException, and the function returns Nothing. Callers must check for Nothing before
        ' using the path. The Finally block runs before the caller gets the path, so the writer is
        ' already closed and flushed by then.
        Try

            ' Create path
            strPath = Path.Combine(Path.Combine(g_strApplicationDataDirectory, g_strCSVExportPath), GenerateExportCsvName(lngSaleID))

            ' Get sale header
            dbSet = modDbSale.GetSaleDataSetBySaleID(lngSaleID)
            ' The header and the lines are both read before the writer opens, and the writer
            ' overwrites any file with the same name.
            dbSetLines = GetSaleLinesDataSet(lngSaleID)

            ' Open writer
            swExport = New StreamWriter(strPath, False)

            ' Write header
            WriteCsvLine(swExport, New String() {"CUSTOMER:", CStr(dbSet.Tables(0).Rows(0).Item("SaleCustomerCode"))})

            ' Write column headers
            WriteCsvLine(swExport, New String() {"CODE", "DESCRIPTION", "PACKING", "PRICE", "QTY"})

            ' Write sale lines
            For Each dbRowLine In dbSetLines.Tables(0).Rows
                ' CStr formats numbers with the device's current culture, so the decimal separator
                ' follows device settings.
                WriteCsvLine(swExport, New String() {CStr(dbRowLine.Item("SaleLineProductCode")), CStr(dbRowLine.Item("SaleLineDescription")), CStr(dbRowLine.Item("SaleLineProductPackingQuantity")), CStr(dbRowLine.Item("SaleLineUnitPrice")), CStr(dbRowLine.Item("SaleLineQuantity"))})
            Next

            ' Done
            Return strPath

        Catch ex As Exception

            ' Error!
            HandleException(ex)
            Return Nothing

        Finally

            ' Close up
            If Not swExport Is Nothing Then swExport.Close() : swExport.Dispose() : swExport = Nothing
            If Not dbSetLines Is Nothing Then dbSetLines.Dispose() : dbSetLines = Nothing
            If Not dbSet Is Nothing Then dbSet.Dispose() : dbSet = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Deletes all the exported sales
    ''' </summary>
    Public Sub DeleteExportedCSVs()

        Try

            ' Get relevant files
            Dim dir As DirectoryInfo = New DirectoryInfo(Path.Combine(g_strApplicationDataDirectory, g_strCSVExportPath))
            ' The outer Try makes a missing export folder a no-op.
            Dim files() As FileInfo = dir.GetFiles("*.csv")
            For Each file As FileInfo In files

                ' Attempt to delete...
                Try

                    ' Each file is tried on its own, so one locked file doesn't stop the rest from
                    ' being deleted.
                    file.Delete()

                Catch

                    ' Ignore exception...

                End Try
            Next
        Catch

            ' Ignore

        End Try

    End Sub

End Module
