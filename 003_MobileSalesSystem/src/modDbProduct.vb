' Wraps reads and writes of the Product table in parameterised SQL Server Compact commands, each
' handed to a shared SQLCE helper routine. The table must exist before any other method runs, and
' CreateTableProduct makes the database and table when they are missing. CreateProduct adds a row
' and returns the Long that the identity helper yields. Rows are read back as DataSets, counts or
' single columns, and are changed or deleted one at a time by ProductID. The second CreateProduct
' overload runs on a connection the caller supplies, and DeleteAllProducts also runs in the
' caller's transaction.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data.SqlServerCe

Module modDbProduct

    ' =========================
    ' = CREATE TABLE
    ' =========================

    Public Sub CreateTableProduct()
        ' Only SqlCeException is caught here, so any other exception type leaves this Sub and
        ' reaches the caller.
        Try
            ' The database is made first because the table check and the CREATE TABLE below both
            ' run against it.
            SQLCECreateDatabase()

            ' The check makes repeat calls do nothing, so rows already stored survive a second
            ' start-up. ProductCode and ProductBarcode have no UNIQUE constraint, so duplicates
            ' can be stored. The lengths limit input: a 21-character code does not fit
            ' nvarchar(20).
            If Not SQLCECheckTableExists("Product") Then
                ' == SQL ==
                Dim strSQL As String = "CREATE TABLE [Product] ( " & _
                                       " [ProductID] int IDENTITY(1, 1) NOT NULL PRIMARY KEY, " & _
                                       " [ProductCode] nvarchar(20) NOT NULL, " & _
                                       " [ProductBarcode] nvarchar(25) NOT NULL, " & _
                                       " [ProductDescription] nvarchar(150) NOT NULL, " & _
                                       " [ProductPackingQuantity] nvarchar(20) NOT NULL)"


                ' == EXECUTE COMMAND ==
                SQLCEExecuteSQLStatement(strSQL)

            End If

        Catch exSqlCe As SqlCeException
            ' A failed CREATE TABLE goes to HandleException instead of being thrown, so a caller
            ' cannot tell from this Sub whether the table now exists.
            HandleException(exSqlCe)

        End Try

    End Sub

    ' =========================
    ' = CREATE
    ' =========================

    Public Function CreateProduct(ByVal strProductCode As String, ByVal strProductBarcode As String, ByVal strProductDescription As String, ByVal strProductPackingQuantity As String) As Long
        ' == SQL ==
        Dim strSQL As String = "INSERT INTO [Product] (ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity) VALUES (@ProductCode, @ProductBarcode, @ProductDescription, @ProductPackingQuantity)"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)
        ' AddWithValue infers each parameter's type from its .NET value, so these String arguments
        ' become Unicode string parameters that match the nvarchar columns.
        comSqlCe.Parameters.AddWithValue("@ProductBarcode", strProductBarcode)
        comSqlCe.Parameters.AddWithValue("@ProductDescription", strProductDescription)
        ' ProductPackingQuantity is a text column, so a value such as "12" is stored and returned
        ' as a string, and no numeric check happens here.
        comSqlCe.Parameters.AddWithValue("@ProductPackingQuantity", strProductPackingQuantity)

        ' == EXECUTE COMMAND ==
        Return SQLCEExecuteCommandGetIdentity(comSqlCe)

    End Function

    ''' <summary>
    ''' This is the same INSERT as the overload above, but it runs on the connection the caller
    ''' passes in, so a batch of inserts can share one connection. The returned Long comes from
    ''' SQLCEExecuteCommandGetIdentity on that connection.
    ''' </summary>
    Public Function CreateProduct(ByVal strProductCode As String, ByVal strProductBarcode As String, ByVal strProductDescription As String, ByVal strProductPackingQuantity As String, ByRef conConnection As SqlCeConnection) As Long
        ' == SQL ==
        Dim strSQL As String = "INSERT INTO [Product] (ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity) VALUES (@ProductCode, @ProductBarcode, @ProductDescription, @ProductPackingQuantity)"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)
        comSqlCe.Parameters.AddWithValue("@ProductBarcode", strProductBarcode)
        comSqlCe.Parameters.AddWithValue("@ProductDescription", strProductDescription)
        comSqlCe.Parameters.AddWithValue("@ProductPackingQuantity", strProductPackingQuantity)

        ' == EXECUTE COMMAND ==
        Return SQLCEExecuteCommandGetIdentity(comSqlCe, conConnection)

    End Function

    ' =========================
    ' = READ
    ' =========================

    Public Function GetProductDataSet() As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID, ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity FROM [Product]"

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(strSQL)

    End Function

    ''' <summary>
    ''' This is the same SELECT as the unpaged read, with intOffset and intLimit handed to
    ''' SQLCEReturnDataSet. The SQL has no ORDER BY, so which rows land on a given page depends on
    ''' the order in which the engine returns them.
    ''' </summary>
    Public Function GetProductDataSet(ByVal intOffset As Integer, ByVal intLimit As Integer) As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID, ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity FROM [Product]"

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(strSQL, intOffset, intLimit)

    End Function

    ''' <summary>
    ''' COUNT(ProductID) counts non-null IDs, and ProductID is NOT NULL, so the result equals the
    ''' row count; an empty table gives 0 rather than no row. CLng is needed because Option Strict
    ''' On forbids implicit narrowing from the Object that the scalar helper returns.
    ''' </summary>
    Public Function GetProductCount() As Long
        ' == SQL ==
        Dim strSQL As String = "SELECT COUNT(ProductID) FROM [Product]"

        ' == EXECUTE COMMAND ==
        Return CLng(SQLCEReturnScalar(strSQL))

    End Function

    ''' <summary>
    ''' The value is bound as a parameter and wrapped in % on the SQL side, which makes this a
    ''' substring match: "AB" matches both "AB1" and "XAB". An empty string matches every row. A %
    ''' or _ inside the argument still acts as a LIKE wildcard, because it becomes part of the
    ''' pattern.
    ''' </summary>
    Public Function GetProductDataSetSearchProductCode(ByVal strProductCode As String) As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID, ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity FROM [Product] WHERE ProductCode LIKE '%' + @ProductCode + '%'"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(comSqlCe)

    End Function

    ''' <summary>
    ''' This uses the same WHERE clause as both code-search reads, so its count matches the rows
    ''' they return; any change must be made to all three.
    ''' </summary>
    Public Function GetProductCountSearchProductCode(ByVal strProductCode As String) As Long
        ' == SQL ==
        Dim strSQL As String = "SELECT COUNT(ProductID) FROM [Product] WHERE ProductCode LIKE '%' + @ProductCode + '%'"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)

        ' == EXECUTE COMMAND ==
        Return CLng(SQLCEReturnScalar(comSqlCe))

    End Function

    ''' <summary>
    ''' This is the paged form of the code search; as with the other paged read, no ORDER BY fixes
    ''' the row order across pages.
    ''' </summary>
    Public Function GetProductDataSetSearchProductCode(ByVal strProductCode As String, ByVal intOffset As Integer, ByVal intLimit As Integer) As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID, ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity FROM [Product] WHERE ProductCode LIKE '%' + @ProductCode + '%'"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(comSqlCe, intOffset, intLimit)

    End Function

    ''' <summary>
    ''' ProductID is the primary key, so the DataSet holds at most one row, and an ID with no match
    ''' selects none.
    ''' </summary>
    Public Function GetProductDataSetByProductID(ByVal lngProductID As Long) As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID, ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity FROM [Product] WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(comSqlCe)

    End Function

    ''' <summary>
    ''' This is an exact match, unlike the LIKE search. ProductCode is not unique in the table, so
    ''' more than one row can come back.
    ''' </summary>
    Public Function GetProductDataSetByProductCode(ByVal strProductCode As String) As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID, ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity FROM [Product] WHERE ProductCode = @ProductCode"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(comSqlCe)

    End Function

    ''' <summary>
    ''' This is an exact match on the barcode; nothing in the table stops two products from sharing
    ''' a barcode, so several rows can come back.
    ''' </summary>
    Public Function GetProductDataSetByProductBarcode(ByVal strProductBarcode As String) As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID, ProductCode, ProductBarcode, ProductDescription, ProductPackingQuantity FROM [Product] WHERE ProductBarcode = @ProductBarcode"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductBarcode", strProductBarcode)

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(comSqlCe)

    End Function

    ' =========================
    ' = UPDATE
    ' =========================

    Public Sub SetProductCode(ByVal lngProductID As Long, ByVal strProductCode As String)
        ' == SQL ==
        Dim strSQL As String = "UPDATE [Product] SET ProductCode = @ProductCode WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)
        ' Because ProductID is the primary key, the UPDATE changes at most one row, and an ID with
        ' no row changes nothing.
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' Only the barcode column changes, and the new value must fit nvarchar(25); the other columns
    ''' of the row keep their values.
    ''' </summary>
    Public Sub SetProductBarcode(ByVal lngProductID As Long, ByVal strProductBarcode As String)
        ' == SQL ==
        Dim strSQL As String = "UPDATE [Product] SET ProductBarcode = @ProductBarcode WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductBarcode", strProductBarcode)
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' The new description must fit nvarchar(150), and because the column is NOT NULL, the row
    ''' cannot be left without one.
    ''' </summary>
    Public Sub SetProductDescription(ByVal lngProductID As Long, ByVal strProductDescription As String)
        ' == SQL ==
        Dim strSQL As String = "UPDATE [Product] SET ProductDescription = @ProductDescription WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductDescription", strProductDescription)
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' The packing quantity is written as text, just as on insert, so any string up to 20
    ''' characters is accepted.
    ''' </summary>
    Public Sub SetProductPackingQuantity(ByVal lngProductID As Long, ByVal strProductPackingQuantity As String)
        ' == SQL ==
        Dim strSQL As String = "UPDATE [Product] SET ProductPackingQuantity = @ProductPackingQuantity WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPackingQuantity", strProductPackingQuantity)
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ' =========================
    ' = GET FUNCTIONS
    ' =========================

    Public Function GetProductCode(ByVal lngProductID As Long) As String
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductCode FROM [Product] WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        Return CStr(SQLCEReturnScalar(comSqlCe))

    End Function

    ''' <summary>
    ''' ProductBarcode is NOT NULL, so a matching row always yields a value for CStr to convert.
    ''' CStr is the explicit Object-to-String conversion that Option Strict On requires.
    ''' </summary>
    Public Function GetProductBarcode(ByVal lngProductID As Long) As String
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductBarcode FROM [Product] WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        Return CStr(SQLCEReturnScalar(comSqlCe))

    End Function

    ''' <summary>
    ''' This reads one column by primary key, so at most one description can match.
    ''' </summary>
    Public Function GetProductDescription(ByVal lngProductID As Long) As String
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductDescription FROM [Product] WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        Return CStr(SQLCEReturnScalar(comSqlCe))

    End Function

    ''' <summary>
    ''' The quantity comes back as the stored text, not as a number, matching how it was written.
    ''' </summary>
    Public Function GetProductPackingQuantity(ByVal lngProductID As Long) As String
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductPackingQuantity FROM [Product] WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        Return CStr(SQLCEReturnScalar(comSqlCe))

    End Function

    ' =========================
    ' = GET ID FUNCTIONS
    ' =========================

    Public Function GetProductIDFromProductCode(ByVal strProductCode As String) As Long
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID FROM [Product] WHERE ProductCode = @ProductCode"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductCode", strProductCode)

        ' == EXECUTE COMMAND ==
        Return CLng(SQLCEReturnScalar(comSqlCe))

    End Function

    ' =========================
    ' = DELETE
    ' =========================

    Public Sub DeleteProduct(ByVal lngProductID As Long)
        ' == SQL ==
        Dim strSQL As String = "DELETE FROM [Product] WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' This leaves every ProductPrice row in place. DELETE does not reset the IDENTITY counter, so
    ''' new products keep numbering after the last ProductID used. It runs in the caller's transaction
    ''' on its connection.
    ''' </summary>
    Public Sub DeleteAllProducts(ByRef conn As SqlCeConnection, ByVal trans As SqlCeTransaction)
        ' == SQL ==
        Dim strSQL As String = "DELETE FROM [Product]"

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(New SqlCeCommand(strSQL) With {.Transaction = trans}, conn)

    End Sub

End Module
