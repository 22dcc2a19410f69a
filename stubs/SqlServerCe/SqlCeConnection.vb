' Stand-in for SQL Server Compact's SqlCeConnection and SqlCeTransaction, which do not run here:
' the .sdf file named by "Data Source" is opened as a SQLite database through Mono.Data.Sqlite
' (created when missing).
Imports System.IO

Public Class SqlCeConnection
    Implements IDisposable

    Friend ReadOnly m_conSqlite As New SqliteConnection()

    ''' <summary>
    ''' Only "Data Source" is read, with or without spaces around the "=". Each commit is written
    ''' without waiting for the disk (synchronous off), so imports of thousands of rows stay quick.
    ''' </summary>
    Public Sub New(ByVal strConnectionString As String)
        Dim csbGiven As New DbConnectionStringBuilder()
        csbGiven.ConnectionString = strConnectionString
        Dim csbSqlite As New SqliteConnectionStringBuilder()
        csbSqlite.DataSource = CStr(csbGiven("Data Source")).Replace("\"c, Path.DirectorySeparatorChar)
        csbSqlite.SyncMode = SynchronizationModes.Off
        m_conSqlite.ConnectionString = csbSqlite.ConnectionString
    End Sub

    Public Sub Open()
        SqliteDo(AddressOf m_conSqlite.Open)
    End Sub

    ''' <summary>
    ''' SQLite runs every command of the connection in its open transaction; closing the connection
    ''' before Commit rolls the transaction back.
    ''' </summary>
    Public Function BeginTransaction() As SqlCeTransaction
        Return New SqlCeTransaction(SqliteCall(AddressOf m_conSqlite.BeginTransaction))
    End Function

    Public Sub Close()
        m_conSqlite.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_conSqlite.Dispose()
    End Sub

End Class

Public Class SqlCeTransaction
    Private ReadOnly m_trnSqlite As SqliteTransaction

    Friend Sub New(ByVal trnSqlite As SqliteTransaction)
        m_trnSqlite = trnSqlite
    End Sub

    Public Sub Commit()
        SqliteDo(AddressOf m_trnSqlite.Commit)
    End Sub

End Class
