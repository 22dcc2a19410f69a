' Stand-in for SQL Server Compact's SqlCeCommand and its parameter collection: runs the project's
' SQL on SQLite through Mono.Data.Sqlite, rewriting the few SQL Server forms that SQLite reads
' otherwise (see SqlForSqlite).
Imports System.Text.RegularExpressions

Public Class SqlCeCommand
    Implements IDisposable

    Private ReadOnly m_cmdSqlite As New SqliteCommand()
    Private ReadOnly m_colParameters As New SqlCeParameterCollection(m_cmdSqlite.Parameters)

    Private ReadOnly m_strCommandText As String

    Public Property Connection() As SqlCeConnection

    ''' <summary>
    ''' Kept only: SQLite runs the command in its connection's open transaction.
    ''' </summary>
    Public Property Transaction() As SqlCeTransaction

    Public Sub New()
    End Sub

    Public Sub New(ByVal strCommandText As String)
        m_strCommandText = strCommandText
    End Sub

    Public Sub New(ByVal strCommandText As String, ByVal conConnection As SqlCeConnection)
        m_strCommandText = strCommandText
        Connection = conConnection
    End Sub

    Public ReadOnly Property Parameters() As SqlCeParameterCollection
        Get
            Return m_colParameters
        End Get
    End Property

    Public Function ExecuteNonQuery() As Integer
        Return SqliteCall(AddressOf Prepared().ExecuteNonQuery)
    End Function

    Public Function ExecuteScalar() As Object
        Return SqliteCall(AddressOf Prepared().ExecuteScalar)
    End Function

    ''' <summary>
    ''' The result set works on the table named after FROM, over this command's connection; the
    ''' command itself may be disposed as soon as this returns.
    ''' </summary>
    Public Function ExecuteResultSet(ByVal rsoOptions As ResultSetOptions) As SqlCeResultSet
        Return New SqlCeResultSet(Me)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_cmdSqlite.Dispose()
    End Sub

    Friend ReadOnly Property CommandText() As String
        Get
            Return m_strCommandText
        End Get
    End Property

    ''' <summary>
    ''' The SQLite command with this command's text (rewritten), connection and parameters.
    ''' </summary>
    Friend Function Prepared() As SqliteCommand
        m_cmdSqlite.CommandText = SqlForSqlite(m_strCommandText)
        m_cmdSqlite.Connection = If(Connection Is Nothing, Nothing, Connection.m_conSqlite)
        Return m_cmdSqlite
    End Function

    ' A string literal, or a "+" with a string literal on one side of it.
    Private Shared ReadOnly s_rxConcatenation As New Regex("('(?:[^']|'')*')|\s*\+\s*(?=')|(?<=')\s*\+\s*")
    Private Shared ReadOnly s_rxIdentityKey As New Regex("\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s*(NOT\s+NULL\s+)?PRIMARY\s+KEY", RegexOptions.IgnoreCase)
    Private Shared ReadOnly s_rxTextColumn As New Regex("\bnvarchar\s*\(\s*\d+\s*\)", RegexOptions.IgnoreCase)
    Private Shared ReadOnly s_rxLastIdentity As New Regex("@@IDENTITY\b", RegexOptions.IgnoreCase)
    Private Shared ReadOnly s_rxTablesView As New Regex("\bINFORMATION_SCHEMA\.TABLES\b", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' The SQL as SQLite runs it: "+" joining strings becomes "||" (numeric "+" stays), an int
    ''' IDENTITY primary key becomes an autoincrement rowid key (DELETE keeps its counter, as an
    ''' IDENTITY seed), a CREATE TABLE's nvarchar columns compare text ignoring case, as SQL Server
    ''' Compact does, @@IDENTITY is the rowid of the last insert on the same connection, and
    ''' INFORMATION_SCHEMA.TABLES lists the tables by TABLE_NAME.
    ''' </summary>
    Friend Shared Function SqlForSqlite(ByVal strSql As String) As String
        strSql = s_rxConcatenation.Replace(strSql, Function(m) If(m.Groups(1).Success, m.Value, " || "))
        strSql = s_rxIdentityKey.Replace(strSql, "INTEGER PRIMARY KEY AUTOINCREMENT")
        If strSql.TrimStart().StartsWith("CREATE TABLE", StringComparison.OrdinalIgnoreCase) Then
            strSql = s_rxTextColumn.Replace(strSql, "$0 COLLATE NOCASE")
        End If
        strSql = s_rxLastIdentity.Replace(strSql, "last_insert_rowid()")
        Return s_rxTablesView.Replace(strSql, "(SELECT name AS TABLE_NAME, 'TABLE' AS TABLE_TYPE FROM sqlite_master WHERE type = 'table')")
    End Function

End Class

Public Class SqlCeParameterCollection
    Private ReadOnly m_colSqlite As SqliteParameterCollection

    Friend Sub New(ByVal colSqlite As SqliteParameterCollection)
        m_colSqlite = colSqlite
    End Sub

    Public Function AddWithValue(ByVal strParameterName As String, ByVal objValue As Object) As DbParameter
        Return m_colSqlite.AddWithValue(strParameterName, objValue)
    End Function

End Class
