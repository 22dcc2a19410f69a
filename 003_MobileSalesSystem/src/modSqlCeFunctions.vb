Imports System.IO
Imports System.Data.SqlServerCe

''' <summary>
''' Helpers over the application database. Commands come without a connection: each helper opens
''' one from GetDatabaseConnectionString() for the call (so they may run on any thread), unless the
''' caller hands in its own open connection.
''' </summary>
Module modSqlCeFunctions

    ''' <summary>
    ''' Creates the database file when it does not exist.
    ''' </summary>
    Public Sub SQLCECreateDatabase()
        If File.Exists(GetDatabaseFileName()) Then Exit Sub

        Using sqlcEngine As New SqlCeEngine(GetDatabaseConnectionString())
            sqlcEngine.CreateDatabase()
        End Using
    End Sub

    Public Function SQLCECheckTableExists(ByVal strTableName As String) As Boolean
        Dim cmd As New SqlCeCommand("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @TableName")
        cmd.Parameters.AddWithValue("@TableName", strTableName)
        Return CInt(SQLCEReturnScalar(cmd)) > 0
    End Function

    Public Sub SQLCEExecuteSQLStatement(ByVal strSQL As String)
        SQLCEExecuteCommand(New SqlCeCommand(strSQL))
    End Sub

    Public Sub SQLCEExecuteCommand(ByVal cmd As SqlCeCommand)
        Dim conn As SqlCeConnection = SQLCEConnect()
        Try
            SQLCEExecuteCommand(cmd, conn)
        Finally
            SQLCEDisconnect(conn)
        End Try
    End Sub

    Public Sub SQLCEExecuteCommand(ByVal cmd As SqlCeCommand, ByRef conn As SqlCeConnection)
        cmd.Connection = conn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Runs an INSERT and returns the identity it gave the new row.
    ''' </summary>
    Public Function SQLCEExecuteCommandGetIdentity(ByVal cmd As SqlCeCommand) As Long
        Dim conn As SqlCeConnection = SQLCEConnect()
        Try
            Return SQLCEExecuteCommandGetIdentity(cmd, conn)
        Finally
            SQLCEDisconnect(conn)
        End Try
    End Function

    Public Function SQLCEExecuteCommandGetIdentity(ByVal cmd As SqlCeCommand, ByRef conn As SqlCeConnection) As Long
        SQLCEExecuteCommand(cmd, conn)
        Using cmdIdentity As New SqlCeCommand("SELECT @@IDENTITY", conn)
            Return CLng(cmdIdentity.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' First column of the first row, or Nothing when there is no row.
    ''' </summary>
    Public Function SQLCEReturnScalar(ByVal strSQL As String) As Object
        Return SQLCEReturnScalar(New SqlCeCommand(strSQL))
    End Function

    Public Function SQLCEReturnScalar(ByVal cmd As SqlCeCommand) As Object
        Dim conn As SqlCeConnection = SQLCEConnect()
        Try
            cmd.Connection = conn
            Return cmd.ExecuteScalar()
        Finally
            cmd.Dispose()
            SQLCEDisconnect(conn)
        End Try
    End Function

    ''' <summary>
    ''' The rows in one table named "Table", columns in SELECT order. Never Nothing.
    ''' </summary>
    Public Function SQLCEReturnDataSet(ByVal strSQL As String) As DataSet
        Return SQLCEReturnDataSet(New SqlCeCommand(strSQL))
    End Function

    Public Function SQLCEReturnDataSet(ByVal cmd As SqlCeCommand) As DataSet
        Return SQLCEReturnDataSet(cmd, 0, 0)
    End Function

    Public Function SQLCEReturnDataSet(ByVal strSQL As String, ByVal intOffset As Integer, ByVal intLimit As Integer) As DataSet
        Return SQLCEReturnDataSet(New SqlCeCommand(strSQL), intOffset, intLimit)
    End Function

    ''' <summary>
    ''' The window of intLimit rows from row intOffset on (a limit of 0 reads to the end).
    ''' </summary>
    Public Function SQLCEReturnDataSet(ByVal cmd As SqlCeCommand, ByVal intOffset As Integer, ByVal intLimit As Integer) As DataSet
        Dim dsResults As New DataSet
        Dim conn As SqlCeConnection = SQLCEConnect()
        Try
            cmd.Connection = conn
            Using daAdapter As New SqlCeDataAdapter(cmd)
                daAdapter.Fill(dsResults, intOffset, intLimit, "Table")
            End Using
            Return dsResults
        Finally
            cmd.Dispose()
            SQLCEDisconnect(conn)
        End Try
    End Function

    Public Function SQLCEConnect() As SqlCeConnection
        Dim conn As New SqlCeConnection(GetDatabaseConnectionString())
        conn.Open()
        Return conn
    End Function

    Public Sub SQLCEDisconnect(ByVal conn As SqlCeConnection)
        conn.Close()
        conn.Dispose()
    End Sub

End Module
