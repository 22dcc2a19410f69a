Option Explicit On
Option Infer Off
Option Strict On

Imports System.Data
Imports System.Data.SqlServerCe

''' <summary>
''' Database SQLCE functions on the Customer SQLCE Table
''' </summary>
''' <remarks></remarks>
Module modDbCustomer

    ''' <summary>
    ''' Check table exists, create if not exist
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateTableCustomer()
        'Table Definition
        'CustomerCode nvarchar(20)   (PrimaryKey)
        'CustomerName nvarchar(50)
        'CustomerPriceGroup int

        Try
            ' Called before the existence check so that the check and the CREATE below have a
            ' database file to run against.
            modSqlCeFunctions.SQLCECreateDatabase()

            ' Returning early keeps the routine repeatable: a second call would otherwise run
            ' CREATE TABLE against an existing table and fail.
            If modSqlCeFunctions.SQLCECheckTableExists("Customer") Then Exit Sub

            Dim strSQLStatement As String
            ' CustomerCode is the primary key, so it is unique and never null; every lookup,
            ' update and delete below matches on it. All three columns are NOT NULL, so an insert
            ' must supply each one. Names are limited to 50 characters and codes to 20.
            strSQLStatement = "CREATE TABLE [Customer] ( " & _
                    " [CustomerCode] nvarchar(20) NOT NULL PRIMARY KEY, " & _
                    " [CustomerName] nvarchar(50) NOT NULL, " & _
                    " [CustomerPriceGroup] int NOT NULL)"

            modSqlCeFunctions.SQLCEExecuteSQLStatement(strSQLStatement)

        Catch ex As Data.SqlServerCe.SqlCeException
            ' Only SqlCeException is caught here; any other exception type propagates to the
            ' caller.
            HandleException(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Use count to see if data exists
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCustomerCount() As Long
        ' COUNT over the primary-key column equals the row count, because that column can never be
        ' null.
        Dim strSQL As String = "SELECT COUNT(CustomerCode) FROM [Customer]"
        Return CType(modSqlCeFunctions.SQLCEReturnScalar(strSQL), Long)
    End Function
    ''' <summary>
    ''' Uses the same filter as GetCustomerDataSetSearchCustomerCode, so the count matches the rows
    ''' that search returns and can size paging for it.
    ''' </summary>
    Public Function GetCustomerCountSearchCustomerCode(ByVal strCustomerCode As String) As Long
        ' The value is bound as a parameter and wrapped in % on both sides, so it matches anywhere
        ' in the code. For example, "12" matches "A120" and "12B". A % or _ typed inside the value
        ' still acts as a LIKE wildcard.
        Dim strSQL As String = "SELECT COUNT(CustomerCode) FROM [Customer] WHERE CustomerCode LIKE '%' + @CustomerCode + '%'"
        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)
        Return CType(modSqlCeFunctions.SQLCEReturnScalar(cmd), Long)
    End Function
    ''' <summary>
    ''' Same substring rule as the code search, applied to CustomerName and matching
    ''' GetCustomerDataSetSearchCustomerName.
    ''' </summary>
    Public Function GetCustomerCountSearchCustomerName(ByVal strCustomerName As String) As Long
        Dim strSQL As String = "SELECT COUNT(CustomerCode) FROM [Customer] WHERE CustomerName LIKE '%' + @CustomerName + '%'"
        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerName", strCustomerName)
        Return CType(modSqlCeFunctions.SQLCEReturnScalar(cmd), Long)
    End Function

    ''' <summary>
    ''' Get dataset results for Customer
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCustomerDataSet() As DataSet
        ' Returns every row in one DataSet; the overload below takes offset and limit for paging.
        Dim strSQL As String = "SELECT CustomerCode, CustomerName, CustomerPriceGroup FROM [Customer]"
        Return modSqlCeFunctions.SQLCEReturnDataSet(strSQL)
    End Function
    ''' <summary>
    ''' Paging is applied by the helper from intOffset and intLimit, not in this SQL. The statement
    ''' has no ORDER BY, so which rows fall into a page follows the engine's row order.
    ''' </summary>
    Public Function GetCustomerDataSet(ByVal intOffset As Integer, ByVal intLimit As Integer) As DataSet
        Dim strSQL As String = "SELECT CustomerCode, CustomerName, CustomerPriceGroup FROM [Customer]"
        Return modSqlCeFunctions.SQLCEReturnDataSet(strSQL, intOffset, intLimit)
    End Function
    ''' <summary>
    ''' Unpaged substring search on CustomerCode; the overload below pages the same query.
    ''' </summary>
    Public Function GetCustomerDataSetSearchCustomerCode(ByVal strCustomerCode As String) As DataSet
        Dim strSQL As String = "SELECT CustomerCode, CustomerName, CustomerPriceGroup FROM [Customer] WHERE CustomerCode LIKE '%' + @CustomerCode + '%'"
        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)
        Return modSqlCeFunctions.SQLCEReturnDataSet(cmd)
    End Function
    ''' <summary>
    ''' Same filter as the unpaged version, with intOffset and intLimit handed to the helper for
    ''' paging.
    ''' </summary>
    Public Function GetCustomerDataSetSearchCustomerCode(ByVal strCustomerCode As String, ByVal intOffset As Integer, ByVal intLimit As Integer) As DataSet
        Dim strSQL As String = "SELECT CustomerCode, CustomerName, CustomerPriceGroup FROM [Customer] WHERE CustomerCode LIKE '%' + @CustomerCode + '%'"
        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)
        Return modSqlCeFunctions.SQLCEReturnDataSet(cmd, intOffset, intLimit)
    End Function
    ''' <summary>
    ''' Unpaged substring search on CustomerName; the overload below pages the same query.
    ''' </summary>
    Public Function GetCustomerDataSetSearchCustomerName(ByVal strCustomerName As String) As DataSet
        Dim strSQL As String = "SELECT CustomerCode, CustomerName, CustomerPriceGroup FROM [Customer] WHERE CustomerName LIKE '%' + @CustomerName + '%'"
        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerName", strCustomerName)
        Return modSqlCeFunctions.SQLCEReturnDataSet(cmd)
    End Function
    ''' <summary>
    ''' Same filter as the unpaged name search, paged by the helper.
    ''' </summary>
    Public Function GetCustomerDataSetSearchCustomerName(ByVal strCustomerName As String, ByVal intOffset As Integer, ByVal intLimit As Integer) As DataSet
        Dim strSQL As String = "SELECT CustomerCode, CustomerName, CustomerPriceGroup FROM [Customer] WHERE CustomerName LIKE '%' + @CustomerName + '%'"
        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerName", strCustomerName)
        Return modSqlCeFunctions.SQLCEReturnDataSet(cmd, intOffset, intLimit)
    End Function

    ''' <summary>
    ''' Get dataset results for Customer that matches a CustomerCode
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCustomerDataSetByCustomerCode(ByVal strCustomerCode As String) As DataSet
        ' Uses an exact match on the primary key, unlike the LIKE searches above. The result
        ' therefore holds at most one row, and an empty table when the code is unknown.
        Dim strSQL As String = "SELECT CustomerCode, CustomerName, CustomerPriceGroup FROM Customer WHERE CustomerCode = @CustomerCode"
        Dim sqlCmd As New SqlCeCommand(strSQL)
        sqlCmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)
        Return modSqlCeFunctions.SQLCEReturnDataSet(sqlCmd)
    End Function

    ''' <summary>
    ''' Create a Customer Record
    ''' </summary>
    ''' <param name="strCustomerCode"></param>
    ''' <remarks></remarks>
    Public Sub CreateCustomer(ByVal strCustomerCode As String, ByVal strCustomerName As String, ByVal intCustomerPriceGroup As Integer)
        ' Because CustomerCode is the primary key, the engine rejects a second insert with an
        ' existing code.
        Dim strSQL As String = "INSERT INTO [Customer] (CustomerCode, CustomerName, CustomerPriceGroup) VALUES (@CustomerCode, @CustomerName, @CustomerPriceGroup)"
        Dim sqlCmd As New SqlCeCommand(strSQL)
        sqlCmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)
        sqlCmd.Parameters.AddWithValue("@CustomerName", strCustomerName)
        sqlCmd.Parameters.AddWithValue("@CustomerPriceGroup", intCustomerPriceGroup)
        modSqlCeFunctions.SQLCEExecuteCommand(sqlCmd)
    End Sub
    ''' <summary>
    ''' Overload that runs the same INSERT on a connection the caller supplies. This lets the caller
    ''' issue several inserts over one connection it opens and owns.
    ''' </summary>
    Public Sub CreateCustomer(ByVal strCustomerCode As String, ByVal strCustomerName As String, ByVal intCustomerPriceGroup As Integer, ByRef conConnection As SqlCeConnection)
        Dim strSQL As String = "INSERT INTO [Customer] (CustomerCode, CustomerName, CustomerPriceGroup) VALUES (@CustomerCode, @CustomerName, @CustomerPriceGroup)"
        Dim sqlCmd As New SqlCeCommand(strSQL)
        sqlCmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)
        sqlCmd.Parameters.AddWithValue("@CustomerName", strCustomerName)
        sqlCmd.Parameters.AddWithValue("@CustomerPriceGroup", intCustomerPriceGroup)
        modSqlCeFunctions.SQLCEExecuteCommand(sqlCmd, conConnection)
    End Sub

    ''' <summary>
    ''' Set a Customer Name
    ''' </summary>
    ''' <param name="strCustomerCode">CustomerCode - Primary Key</param>
    ''' <param name="strCustomerName">Customer Name</param>
    ''' <remarks></remarks>
    Public Sub SetCustomerName(ByVal strCustomerCode As String, ByVal strCustomerName As String)
        ' Matches on the primary key, so at most one row changes. An unknown code updates nothing,
        ' and the statement itself raises no error for that.
        Dim strSQL As String = "UPDATE [Customer] SET CustomerName = @CustomerName WHERE CustomerCode = @CustomerCode"

        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerName", strCustomerName)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)

        ' Called without the module prefix, resolving to the same helper as the qualified calls
        ' elsewhere.
        SQLCEExecuteCommand(cmd)
    End Sub

    ''' <summary>
    ''' Get a Customer Name
    ''' </summary>
    ''' <param name="strCustomerCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCustomerName(ByVal strCustomerCode As String) As String
        ' At most one row can match the primary key. The scalar result is cast straight to String,
        ' so if the helper returns Nothing for an unknown code, the caller receives Nothing.
        Dim strSQL As String = "SELECT CustomerName FROM [Customer] WHERE CustomerCode = @CustomerCode"

        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)

        Return CType(SQLCEReturnScalar(cmd), String)
    End Function

    ''' <summary>
    ''' Set a Customer Price Group
    ''' </summary>
    ''' <param name="strCustomerCode"></param>
    ''' <remarks></remarks>
    Public Sub SetCustomerPriceGroup(ByVal strCustomerCode As String, ByVal intCustomerPriceGroup As Integer)
        ' Like SetCustomerName, this changes at most one row and silently changes none for an
        ' unknown code.
        Dim strSQL As String = "UPDATE [Customer] SET CustomerPriceGroup = @CustomerPriceGroup WHERE CustomerCode = @CustomerCode"

        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerPriceGroup", intCustomerPriceGroup)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)

        SQLCEExecuteCommand(cmd)
    End Sub

    ''' <summary>
    ''' Get a Customer Price Group
    ''' </summary>
    ''' <param name="strCustomerCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCustomerPriceGroup(ByVal strCustomerCode As String) As Integer
        ' Reads one column of at most one row. CType to Integer gives 0 if the helper returns
        ' Nothing. It would throw InvalidCastException if the helper returned DBNull or another
        ' value that cannot convert.
        Dim strSQL As String = "SELECT CustomerPriceGroup FROM [Customer] WHERE CustomerCode = @CustomerCode"

        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)

        Return CType(modSqlCeFunctions.SQLCEReturnScalar(cmd), Integer)
    End Function

    ''' <summary>
    ''' Delete a Customer by CustomerCode
    ''' </summary>
    ''' <param name="strCustomerCode"></param>
    ''' <remarks></remarks>
    Public Sub DeleteCustomer(ByVal strCustomerCode As String)
        ' Exact primary-key match, so at most one row is removed; an unknown code deletes nothing.
        Dim strSQL As String = "DELETE FROM [Customer] WHERE CustomerCode = @CustomerCode"

        Dim cmd As New SqlCeCommand(strSQL)
        cmd.Parameters.AddWithValue("@CustomerCode", strCustomerCode)

        SQLCEExecuteCommand(cmd)
    End Sub

    ''' <summary>
    ''' Delete all Customer records from the user's database, in the caller's transaction on its
    ''' connection
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DeleteAllCustomers(ByRef conn As SqlCeConnection, ByVal trans As SqlCeTransaction)
        ' The statement has no WHERE clause, so it clears the whole table.
        Dim strSQL As String = "DELETE FROM [Customer]"
        ' The caller's transaction is set on the command, and the caller's connection is passed to
        ' the helper. The transaction must belong to that connection. Committing or rolling back
        ' is left to the caller, so the delete can be undone together with the other work in the
        ' same transaction.
        SQLCEExecuteCommand(New SqlCeCommand(strSQL) With {.Transaction = trans}, conn)
    End Sub


End Module
