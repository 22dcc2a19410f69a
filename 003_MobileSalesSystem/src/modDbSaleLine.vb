''' <summary>
''' Keeps the SaleLine table, where each row holds one product entry of a sale and points back to a
''' Sale row through a plain SaleID column. CreateTableSaleLine builds the table once. Every other
''' routine builds SQL, parameterized through SqlCeCommand when a value is involved, and hands it to
''' the shared SQLCE helpers. Single lines are addressed by the SaleLineID that CreateSaleLine
''' returns, while GetSaleLineDataSetBySaleID and DeleteSaleLineBySaleID work on all lines of one
''' sale. No foreign key ties SaleID to the Sale table, so keeping the two tables consistent is left
''' to the callers.
''' </summary>
Module modDbSaleLine
    ''' <summary>
    ''' Creates the database first so that the table check has something to inspect. The CREATE runs
    ''' only when SaleLine is absent, so changes to the column list do not reach an existing table.
    ''' Only SqlCeException is caught and handed to HandleException.
    ''' </summary>
    Public Sub CreateTableSaleLine()
        Dim strSQL As String
        ' Every column is NOT NULL and none has a DEFAULT, so each insert must supply all six
        ' values. The packing quantity is text of up to 20 characters, the description up to 50,
        ' the quantity an int count, and the unit price money with four decimal places.
        Try
            '' Creates the database if it doesn't exist
            SQLCECreateDatabase()
            '' Execute only if the table does not exist
            If Not SQLCECheckTableExists("SaleLine") Then
                '' Create table statement
                strSQL = "CREATE TABLE [SaleLine] ( " & _
                " [SaleLineID] int IDENTITY(1, 1) NOT NULL PRIMARY KEY, " & _
                " [SaleID] int NOT NULL, " & _
                " [SaleLineProductCode] nvarchar(20) NOT NULL, " & _
                " [SaleLineDescription] nvarchar(50) NOT NULL, " & _
                " [SaleLineProductPackingQuantity] nvarchar(20) NOT NULL, " & _
                " [SaleLineQuantity] int NOT NULL, " & _
                " [SaleLineUnitPrice] money NOT NULL" & _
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
    ''' Returns every line of every sale in no fixed order. Filter or group the DataSet on SaleID to
    ''' split the lines by sale.
    ''' </summary>
    Public Function GetSaleLineDataSet() As DataSet
        Dim strSQL As String
        '' sql to return all
        strSQL = "SELECT SaleLineID, SaleID, SaleLineProductCode, SaleLineDescription, SaleLineProductPackingQuantity, SaleLineQuantity, SaleLineUnitPrice FROM [SaleLine]"
        '' return the dataset
        Return SQLCEReturnDataSet(strSQL)
    End Function
    ''' <summary>
    ''' SaleLineID is the primary key, so the DataSet holds one row or none.
    ''' </summary>
    Public Function GetSaleLineDataSetBySaleLineID(ByVal lngSaleLineID As Long) As DataSet
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' get a dataset of one record
        strSQL = "SELECT SaleLineID, SaleID, SaleLineProductCode, SaleLineDescription, SaleLineProductPackingQuantity, SaleLineQuantity, SaleLineUnitPrice FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' set the parameter
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' return the dataset
        Return SQLCEReturnDataSet(objCmd)
    End Function
    ''' <summary>
    ''' Returns all lines of one sale, or zero rows for a sale without lines or an unknown ID. There
    ''' is no ORDER BY, so sort on SaleLineID when entry order matters; IDENTITY hands out rising
    ''' numbers as lines are inserted.
    ''' </summary>
    Public Function GetSaleLineDataSetBySaleID(ByVal lngSaleID As Long) As DataSet
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' get a dataset of the sale's lines
        strSQL = "SELECT SaleLineID, SaleID, SaleLineProductCode, SaleLineDescription, SaleLineProductPackingQuantity, SaleLineQuantity, SaleLineUnitPrice FROM [SaleLine] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' set the parameter
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' return the dataset
        Return SQLCEReturnDataSet(objCmd)
    End Function
    ''' <summary>
    ''' Inserts a line and returns its new SaleLineID. lngSaleID is stored as given, without
    ''' checking that a Sale row with that ID exists. No line amount is stored: a line with quantity
    ''' 3 and unit price 2.50 is worth 7.50 only when a caller multiplies the two columns.
    ''' </summary>
    Public Function CreateSaleLine(ByVal lngSaleID As Long, ByVal strSaleLineProductCode As String, ByVal strSaleLineDescription As String, ByVal strSaleLineProductPackingQuantity As String, ByVal intSaleLineQuantity As Integer, ByVal decSaleLineUnitPrice As Decimal) As Long
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' inserts a new record in table and returns the SaleLineID
        strSQL = "INSERT INTO [SaleLine] (SaleID, SaleLineProductCode, SaleLineDescription, SaleLineProductPackingQuantity, SaleLineQuantity, SaleLineUnitPrice) VALUES (@SaleID, @SaleLineProductCode, @SaleLineDescription, @SaleLineProductPackingQuantity, @SaleLineQuantity, @SaleLineUnitPrice)"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' set the parameters
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        objCmd.Parameters.AddWithValue("@SaleLineProductCode", strSaleLineProductCode)
        objCmd.Parameters.AddWithValue("@SaleLineDescription", strSaleLineDescription)
        objCmd.Parameters.AddWithValue("@SaleLineProductPackingQuantity", strSaleLineProductPackingQuantity)
        ' The Integer maps to the int column, so only whole quantities can be stored.
        objCmd.Parameters.AddWithValue("@SaleLineQuantity", intSaleLineQuantity)
        objCmd.Parameters.AddWithValue("@SaleLineUnitPrice", decSaleLineUnitPrice)
        '' return the new autonumber value
        Return SQLCEExecuteCommandGetIdentity(objCmd)
    End Function
    ''' <summary>
    ''' Moves a line to another sale by rewriting its SaleID. The target is not checked against the
    ''' Sale table. Afterwards the line appears under the new sale in GetSaleLineDataSetBySaleID and
    ''' no longer under the old one.
    ''' </summary>
    Public Sub SetSaleLineSaleID(ByVal lngSaleLineID As Long, ByVal lngSaleID As Long)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [SaleLine] SET SaleID = @SaleID WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the ID of the owning sale, which can be passed to the modDbSale getters. The int
    ''' value is widened to Long on return.
    ''' </summary>
    Public Function GetSaleLineSaleID(ByVal lngSaleLineID As Long) As Long
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleID FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Changes only the product code. The description and packing quantity stored with the line
    ''' stay as they were, so update them too when a line switches to another product.
    ''' </summary>
    Public Sub SetSaleLineProductCode(ByVal lngSaleLineID As Long, ByVal strSaleLineProductCode As String)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [SaleLine] SET SaleLineProductCode = @SaleLineProductCode WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineProductCode", strSaleLineProductCode)
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the product code stored on the line.
    ''' </summary>
    Public Function GetSaleLineProductCode(ByVal lngSaleLineID As Long) As String
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleLineProductCode FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' The description column allows up to 50 characters, more than the 20 allowed for codes.
    ''' </summary>
    Public Sub SetSaleLineDescription(ByVal lngSaleLineID As Long, ByVal strSaleLineDescription As String)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [SaleLine] SET SaleLineDescription = @SaleLineDescription WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineDescription", strSaleLineDescription)
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the description text stored with the line.
    ''' </summary>
    Public Function GetSaleLineDescription(ByVal lngSaleLineID As Long) As String
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleLineDescription FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' The packing quantity is stored as text, not as a number, so nothing in this module uses it
    ''' in arithmetic.
    ''' </summary>
    Public Sub SetSaleLineProductPackingQuantity(ByVal lngSaleLineID As Long, ByVal strSaleLineProductPackingQuantity As String)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [SaleLine] SET SaleLineProductPackingQuantity = @SaleLineProductPackingQuantity WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineProductPackingQuantity", strSaleLineProductPackingQuantity)
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the packing quantity as the same String it was stored as.
    ''' </summary>
    Public Function GetSaleLineProductPackingQuantity(ByVal lngSaleLineID As Long) As String
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleLineProductPackingQuantity FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Sets the unit count on the line. Nothing here rejects a zero or negative value, so the int
    ''' column stores whatever is passed.
    ''' </summary>
    Public Sub SetSaleLineQuantity(ByVal lngSaleLineID As Long, ByVal intSaleLineQuantity As Integer)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [SaleLine] SET SaleLineQuantity = @SaleLineQuantity WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineQuantity", intSaleLineQuantity)
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the int column as an Integer.
    ''' </summary>
    Public Function GetSaleLineQuantity(ByVal lngSaleLineID As Long) As Integer
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleLineQuantity FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Replaces the unit price. The money column keeps only four decimal places.
    ''' </summary>
    Public Sub SetSaleLineUnitPrice(ByVal lngSaleLineID As Long, ByVal decSaleLineUnitPrice As Decimal)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' update the record
        strSQL = "UPDATE [SaleLine] SET SaleLineUnitPrice = @SaleLineUnitPrice WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineUnitPrice", decSaleLineUnitPrice)
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Returns the unit price as a Decimal; multiply it by GetSaleLineQuantity to get a line
    ''' amount.
    ''' </summary>
    Public Function GetSaleLineUnitPrice(ByVal lngSaleLineID As Long) As Decimal
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        strSQL = "SELECT SaleLineUnitPrice FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' return the value
        Return SQLCEReturnScalar(objCmd)
    End Function
    ''' <summary>
    ''' Removes one line by its key. The owning Sale row and its stored total are left untouched, so
    ''' call SetSaleTotal separately if that total was built from the lines.
    ''' </summary>
    Public Sub DeleteSaleLine(ByVal lngSaleLineID As Long)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' delete the record
        strSQL = "DELETE FROM [SaleLine] WHERE SaleLineID = @SaleLineID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleLineID", lngSaleLineID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Removes every line of one sale in a single statement, which makes it the companion of
    ''' DeleteSale, since DeleteSale leaves lines behind. A sale with no lines matches nothing, and
    ''' the statement still succeeds.
    ''' </summary>
    Public Sub DeleteSaleLineBySaleID(ByVal lngSaleID As Long)
        Dim strSQL As String
        Dim objCmd As System.Data.SqlServerCe.SqlCeCommand
        '' delete the records
        strSQL = "DELETE FROM [SaleLine] WHERE SaleID = @SaleID"
        objCmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL)
        '' Set parameter values
        objCmd.Parameters.AddWithValue("@SaleID", lngSaleID)
        '' execute the command
        SQLCEExecuteCommand(objCmd)
    End Sub
    ''' <summary>
    ''' Empties the table with plain SQL text because no parameter is needed. Running this together
    ''' with DeleteAllSales clears every sale and line. The IDENTITY counter is not reset, so new
    ''' lines continue from the last SaleLineID issued.
    ''' </summary>
    Public Sub DeleteAllSaleLines()
        Dim strSQL As String
        '' delete statement
        strSQL = "DELETE FROM [SaleLine]"
        '' execute our command
        SQLCEExecuteSQLStatement(strSQL)
    End Sub
End Module
