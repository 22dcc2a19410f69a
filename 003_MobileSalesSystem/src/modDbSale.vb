''' <summary>
''' Keeps the Sale table of the local SQL Server Compact database. CreateTableSale builds the table
''' once. Every other routine builds SQL and hands it to the shared SQLCE helpers to read, insert,
''' update or delete rows: a parameterized SqlCeCommand where a value is involved, or plain SQL text
''' for whole-table statements. Each row is addressed by SaleID, the IDENTITY key that CreateSale
''' returns, so callers carry that key between the setters and getters. CreateTableSale has to run
''' before the other routines, because none of them checks that the table exists. The lines of a
''' sale live in the separate SaleLine table, which this module never touches.
''' </summary>
Module modDbSale
    ''' <summary>
    ''' Creates the database before checking for the table, because the existence check needs a
    ''' database to look in. The CREATE runs only when the table is missing, so editing the column
    ''' list has no effect on a database that already holds a Sale table. Only SqlCeException is
    ''' caught and passed to HandleException; any other exception reaches the caller.
    ''' </summary>
    Public Sub CreateTableSale()
        Dim strSQL As String
        ' SaleID starts at 1 and rises by 1 per insert. SaleTimestamp is the only column that
        ' accepts NULL. The three codes are capped at 20 characters. The money column keeps four
        ' decimal places, so 12.345 is stored as 12.3450.
        Try
            '' Creates the database if it doesn't exist
            SQLCECreateDatabase()
            '' Execute only if the table does not exist
            If Not SQLCECheckTableExists("Sale") Then
                '' Create table statement
                strSQL = "CREATE TABLE [Sale] ( " & _
                " [SaleID] int IDENTITY(1, 1) NOT NULL PRIMARY KEY, " & _
                " [SaleTimestamp] datetime NULL, " & _
                " [SaleCustomerCode] nvarchar(20) NOT NULL, " & _
                " [SaleType] nvarchar(20) NOT NULL, " & _
                " [SaleRepCode] nvarchar(20) NOT NULL, " & _
                " [SaleTotal] money DEFAULT 0 NOT NULL, " & _
                " [SaleFinalized] bit DEFAULT 0 NOT NULL, " & _
                " [SaleSent] bit DEFAULT 0 NOT NULL" & _
                ")"
                '' Execute our sql
                SQLCEExecuteSQLStatement(strSQL)
            End If
        Catch ex As System.Data.SqlServerCe.SqlCeException
            '' Handle any exceptions
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every Sale row with all eight columns. There is no ORDER BY, so row order is
    ''' whatever the engine yields; sort the DataSet on SaleID if order matters.
    ''' </summary>
    Public Function GetSaleDataSet() As DataSet
        Dim strSQL As String
        '' sql to return all
        strSQL = "SELECT SaleID, SaleTimestamp, SaleCustomerCode, SaleType, SaleRepCode, SaleTotal, SaleFinalized, SaleSent FROM [Sale]"
        '' return the dataset
        Return SQLCEReturnDataSet(strSQL)
    End Function
    ''' <summary>
    ''' SaleID is the primary key, so the DataSet holds one row for an existing sale and none for an
    ''' unknown ID. The ID goes in as a parameter, so the SQL text stays the same for every call.
    ''' </summary>
    Public Function GetSaleDataSetBySaleID(ByVal lngSaleID As Long) As DataSet
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' get a dataset of one record
        strSQL = "SELECT SaleID, SaleTimestamp, SaleCustomerCode, SaleType, SaleRepCode, SaleTotal, SaleFinalized, SaleSent FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' set the parameter
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the dataset
        Return SQLCEReturnDataSet(objCmd)
    End Function
    ''' <summary>
    ''' Inserts one sale and returns the SaleID the engine assigned; SaleID is left out of the
    ''' column list for that reason. SaleTotal, SaleFinalized and SaleSent are always supplied here,
    ''' so their DEFAULT 0 applies only to rows inserted by other means. AddWithValue infers each
    ''' parameter type from the .NET value, so a Boolean goes to a bit column and a Decimal to the
    ''' money column.
    ''' </summary>
    Public Function CreateSale(ByVal dSaleTimestamp As DateTime, ByVal strSaleCustomerCode As String, ByVal strSaleType As String, ByVal strSaleRepCode As String, ByVal decSaleTotal As Decimal, ByVal blnSaleFinalized As Boolean, ByVal blnSaleSent As Boolean) As Long
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' inserts a new record in table and returns the SaleID
        strSQL = "INSERT INTO [Sale] (SaleTimestamp, SaleCustomerCode, SaleType, SaleRepCode, SaleTotal, SaleFinalized, SaleSent) VALUES (@SaleTimestamp, @SaleCustomerCode, @SaleType, @SaleRepCode, @SaleTotal, @SaleFinalized, @SaleSent)"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' set the parameters
        objCmd.Parameters.AddWithValue("@SaleTimestamp", dSaleTimestamp)
        ' The customer, type and rep codes are NOT NULL columns limited to 20 characters each.
        objCmd.Parameters.AddWithValue("@SaleCustomerCode", strSaleCustomerCode)
        objCmd.Parameters.AddWithValue("@SaleType", strSaleType)
        objCmd.Parameters.AddWithValue("@SaleRepCode", strSaleRepCode)
        objCmd.Parameters.AddWithValue("@SaleTotal", decSaleTotal)
        objCmd.Parameters.AddWithValue("@SaleFinalized", blnSaleFinalized)
        objCmd.Parameters.AddWithValue("@SaleSent", blnSaleSent)
        '' return the new autonumber value
        Return SQLCEExecuteCommandGetIdentity(objCmd)
    End Function
    ''' <summary>
    ''' Every setter in this module has the same shape: a two-parameter UPDATE keyed on SaleID, sent
    ''' through SQLCEExecuteCommand. An ID that matches no row updates nothing. There is no Try
    ''' block, so errors from the helper go straight to the caller.
    ''' </summary>
    Public Sub SetSaleTimestamp(ByVal lngSaleID As Long, ByVal dSaleTimestamp As DateTime)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [Sale] SET SaleTimestamp = @SaleTimestamp WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleTimestamp", dSaleTimestamp)
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Every getter selects one column of the row with the given SaleID and returns the scalar
    ''' result, converted to the declared return type by VB's implicit conversion. SaleTimestamp is
    ''' the only nullable column, yet this function returns a DateTime, which has no null value.
    ''' Keep a timestamp on every row read through it.
    ''' </summary>
    Public Function GetSaleTimestamp(ByVal lngSaleID As Long) As DateTime
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleTimestamp FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Changes which customer the sale is booked to. The new code is held to the same 20-character
    ''' limit set in CreateTableSale.
    ''' </summary>
    Public Sub SetSaleCustomerCode(ByVal lngSaleID As Long, ByVal strSaleCustomerCode As String)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [Sale] SET SaleCustomerCode = @SaleCustomerCode WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleCustomerCode", strSaleCustomerCode)
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the customer code as a String.
    ''' </summary>
    Public Function GetSaleCustomerCode(ByVal lngSaleID As Long) As String
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleCustomerCode FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Replaces the sale type text. The column is NOT NULL and limited to 20 characters.
    ''' </summary>
    Public Sub SetSaleType(ByVal lngSaleID As Long, ByVal strSaleType As String)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [Sale] SET SaleType = @SaleType WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleType", strSaleType)
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    Public Function GetSaleType(ByVal lngSaleID As Long) As String
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleType FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Reassigns the rep code on the sale row only; no other table is updated.
    ''' </summary>
    Public Sub SetSaleRepCode(ByVal lngSaleID As Long, ByVal strSaleRepCode As String)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [Sale] SET SaleRepCode = @SaleRepCode WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleRepCode", strSaleRepCode)
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    Public Function GetSaleRepCode(ByVal lngSaleID As Long) As String
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleRepCode FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Stores the total exactly as given. Nothing in this module recomputes it from the SaleLine
    ''' rows, so the caller has to keep it in step with the lines. The money column keeps four
    ''' decimal places.
    ''' </summary>
    Public Sub SetSaleTotal(ByVal lngSaleID As Long, ByVal decSaleTotal As Decimal)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [Sale] SET SaleTotal = @SaleTotal WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleTotal", decSaleTotal)
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the stored money value as a Decimal. For a row inserted without a total, that value
    ''' is the column DEFAULT of 0.
    ''' </summary>
    Public Function GetSaleTotal(ByVal lngSaleID As Long) As Decimal
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleTotal FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' The Boolean maps to the bit column: True is stored as 1 and False as 0.
    ''' </summary>
    Public Sub SetSaleFinalized(ByVal lngSaleID As Long, ByVal blnSaleFinalized As Boolean)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [Sale] SET SaleFinalized = @SaleFinalized WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleFinalized", blnSaleFinalized)
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Reads the bit back as a Boolean, so a stored 1 becomes True.
    ''' </summary>
    Public Function GetSaleFinalized(ByVal lngSaleID As Long) As Boolean
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleFinalized FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Writes the sent flag the same way as SetSaleFinalized. The two flags are independent, and
    ''' neither setter reads or changes the other.
    ''' </summary>
    Public Sub SetSaleSent(ByVal lngSaleID As Long, ByVal blnSaleSent As Boolean)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [Sale] SET SaleSent = @SaleSent WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleSent", blnSaleSent)
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the sent flag as a Boolean; a row inserted by other means reads False through the
    ''' column DEFAULT.
    ''' </summary>
    Public Function GetSaleSent(ByVal lngSaleID As Long) As Boolean
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleSent FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Removes only the Sale row. The schema declares no foreign key or cascade, so the sale's
    ''' SaleLine rows stay until DeleteSaleLineBySaleID is called with the same ID.
    ''' </summary>
    Public Sub DeleteSale(ByVal lngSaleID As Long)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' delete the record
        strSQL = "DELETE FROM [Sale] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Empties the table. There is no WHERE clause or parameter, so plain SQL text goes to
    ''' SQLCEExecuteSQLStatement. DELETE does not reset the IDENTITY counter: after IDs 1 to 5 and a
    ''' wipe, the next CreateSale returns 6.
    ''' </summary>
    Public Sub DeleteAllSales()
        Dim strSQL As String
        '' delete statement
        strSQL = "DELETE FROM [Sale]"
        '' execute our command
        SQLCEExecuteSQLStatement(strSQL)
    End Sub
End Module
