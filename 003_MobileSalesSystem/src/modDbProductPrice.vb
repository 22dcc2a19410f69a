' Wraps reads and writes of the ProductPrice table in parameterised SQL Server Compact commands
' handed to shared SQLCE helpers; each row ties a ProductID to a price group and a unit price.
' CreateTableProductPrice makes the database and the table when they are missing, and it must run
' before the rest. Rows are inserted, read as DataSets or single values, and updated one column at
' a time by ProductPriceID. Deletes work by price ID, by product ID, or clear the whole table in
' the caller's transaction. Nothing in the table links ProductID to the Product table, so callers
' must keep the two in step.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data.SqlServerCe

''' <summary>
''' Price rows are keyed by their own ProductPriceID, and no constraint limits how many rows share a
''' ProductID or a (ProductID, ProductPriceGroup) pair.
''' </summary>
Module modDbProductPrice

    ' =========================
    ' = CREATE TABLE
    ' =========================

    Public Sub CreateTableProductPrice()
        ' Only SqlCeException is caught, so other exception types reach the caller.
        Try
            ' The database must exist before the table check below can run against it.
            SQLCECreateDatabase()

            ' The existence check lets this run on every start-up without touching stored prices.
            ' ProductID is a plain int with no foreign key, so a price row can point at a product
            ' that was never created or has since been deleted.
            If Not SQLCECheckTableExists("ProductPrice") Then
                ' == SQL ==
                Dim strSQL As String = "CREATE TABLE [ProductPrice] ( " & _
                                       " [ProductPriceID] int IDENTITY(1, 1) NOT NULL PRIMARY KEY, " & _
                                       " [ProductID] int NOT NULL, " & _
                                       " [ProductPriceGroup] int NOT NULL, " & _
                                       " [ProductPriceUnit] money NOT NULL)"


                ' == EXECUTE COMMAND ==
                SQLCEExecuteSQLStatement(strSQL)

            End If

        Catch exSqlCe As SqlCeException
            ' A failed CREATE TABLE is reported through HandleException, not thrown, so a caller
            ' cannot tell from this Sub whether the table exists.
            HandleException(exSqlCe)

        End Try

    End Sub

    ' =========================
    ' = CREATE
    ' =========================

    Public Sub CreateProductPrice(ByVal lngProductID As Long, ByVal intProductPriceGroup As Integer, ByVal decProductPriceUnit As Decimal)
        ' == SQL ==
        Dim strSQL As String = "INSERT INTO [ProductPrice] (ProductID, ProductPriceGroup, ProductPriceUnit) VALUES (@ProductID, @ProductPriceGroup, @ProductPriceUnit)"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)
        ' AddWithValue types each parameter from its argument, so the group becomes an Integer
        ' parameter and the unit price a Decimal parameter.
        comSqlCe.Parameters.AddWithValue("@ProductPriceGroup", intProductPriceGroup)
        ' ProductPriceUnit is a money column with four decimal places, so a Decimal with more
        ' digits, such as 1.23456, is stored to four places.
        comSqlCe.Parameters.AddWithValue("@ProductPriceUnit", decProductPriceUnit)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' This is the same INSERT run on the caller's connection. Unlike CreateProduct, it returns
    ''' nothing, so the new ProductPriceID is not reported to the caller.
    ''' </summary>
    Public Sub CreateProductPrice(ByVal lngProductID As Long, ByVal intProductPriceGroup As Integer, ByVal decProductPriceUnit As Decimal, ByRef conConnection As SqlCeConnection)
        ' == SQL ==
        Dim strSQL As String = "INSERT INTO [ProductPrice] (ProductID, ProductPriceGroup, ProductPriceUnit) VALUES (@ProductID, @ProductPriceGroup, @ProductPriceUnit)"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)
        comSqlCe.Parameters.AddWithValue("@ProductPriceGroup", intProductPriceGroup)
        comSqlCe.Parameters.AddWithValue("@ProductPriceUnit", decProductPriceUnit)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe, conConnection)

    End Sub

    ' =========================
    ' = READ
    ' =========================

    Public Function GetProductPriceDataSet() As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductPriceID, ProductID, ProductPriceGroup, ProductPriceUnit FROM [ProductPrice]"

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(strSQL)

    End Function

    ''' <summary>
    ''' The lookup is by primary key, so the DataSet holds at most one row.
    ''' </summary>
    Public Function GetProductPriceDataSetByProductPriceID(ByVal lngProductPriceID As Long) As DataSet
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductPriceID, ProductID, ProductPriceGroup, ProductPriceUnit FROM [ProductPrice] WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        Return SQLCEReturnDataSet(comSqlCe)

    End Function

    ' =========================
    ' = UPDATE
    ' =========================

    Public Sub SetProductID(ByVal lngProductPriceID As Long, ByVal lngProductID As Long)
        ' == SQL ==
        Dim strSQL As String = "UPDATE [ProductPrice] SET ProductID = @ProductID WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)
        ' SetProductID can move a price row to a different product, and nothing here checks that
        ' the product exists.
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' Only this row's group changes; other price rows for the same product keep theirs, so two
    ''' rows can end up in the same group.
    ''' </summary>
    Public Sub SetProductPriceGroup(ByVal lngProductPriceID As Long, ByVal intProductPriceGroup As Integer)
        ' == SQL ==
        Dim strSQL As String = "UPDATE [ProductPrice] SET ProductPriceGroup = @ProductPriceGroup WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPriceGroup", intProductPriceGroup)
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' The new price is held to the same four-place money scale as on insert.
    ''' </summary>
    Public Sub SetProductPriceUnit(ByVal lngProductPriceID As Long, ByVal decProductPriceUnit As Decimal)
        ' == SQL ==
        Dim strSQL As String = "UPDATE [ProductPrice] SET ProductPriceUnit = @ProductPriceUnit WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPriceUnit", decProductPriceUnit)
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ' =========================
    ' = GET FUNCTIONS
    ' =========================

    Public Function GetProductID(ByVal lngProductPriceID As Long) As Long
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductID FROM [ProductPrice] WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        Return CLng(SQLCEReturnScalar(comSqlCe))

    End Function

    ''' <summary>
    ''' CInt is needed because Option Strict On forbids implicit narrowing from the Object that the
    ''' scalar helper returns; ProductPriceGroup is an int column, so the value fits.
    ''' </summary>
    Public Function GetProductPriceGroup(ByVal lngProductPriceID As Long) As Integer
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductPriceGroup FROM [ProductPrice] WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        Return CInt(SQLCEReturnScalar(comSqlCe))

    End Function

    ''' <summary>
    ''' ProductPriceUnit is NOT NULL, so a matching row gives a money value for CDec to convert to
    ''' Decimal.
    ''' </summary>
    Public Function GetProductPriceUnit(ByVal lngProductPriceID As Long) As Decimal
        ' == SQL ==
        Dim strSQL As String = "SELECT ProductPriceUnit FROM [ProductPrice] WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        Return CDec(SQLCEReturnScalar(comSqlCe))

    End Function

    ' =========================
    ' = DELETE
    ' =========================

    Public Sub DeleteProductPrice(ByVal lngProductPriceID As Long)
        ' == SQL ==
        Dim strSQL As String = "DELETE FROM [ProductPrice] WHERE ProductPriceID = @ProductPriceID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductPriceID", lngProductPriceID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' This removes every price row for one product, whatever its group. DeleteProduct does not do
    ''' this itself, so a product's prices remain after it is deleted unless this method also runs.
    ''' </summary>
    Public Sub DeleteProductPriceByProductID(ByVal lngProductID As Long)
        ' == SQL ==
        Dim strSQL As String = "DELETE FROM [ProductPrice] WHERE ProductID = @ProductID"

        ' == COMMAND ==
        Dim comSqlCe As New SqlCeCommand(strSQL)

        ' == PARAMETERS ==
        comSqlCe.Parameters.AddWithValue("@ProductID", lngProductID)

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(comSqlCe)

    End Sub

    ''' <summary>
    ''' DELETE does not reset the IDENTITY counter, so new rows keep numbering after the last
    ''' ProductPriceID used. It runs in the caller's transaction on its connection.
    ''' </summary>
    Public Sub DeleteAllProductPrices(ByRef conn As SqlCeConnection, ByVal trans As SqlCeTransaction)
        ' == SQL ==
        Dim strSQL As String = "DELETE FROM [ProductPrice]"

        ' == EXECUTE COMMAND ==
        SQLCEExecuteCommand(New SqlCeCommand(strSQL) With {.Transaction = trans}, conn)

    End Sub

End Module
