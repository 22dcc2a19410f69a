' Stand-in for SQL Server Compact's SqlCeEngine: CreateDatabase makes the SQLite database file
' that the connection string names (SQLite creates it on first open).

Public Class SqlCeEngine
    Implements IDisposable

    Private ReadOnly m_strConnectionString As String

    Public Sub New(ByVal strConnectionString As String)
        m_strConnectionString = strConnectionString
    End Sub

    Public Sub CreateDatabase()
        Using conNew As New SqlCeConnection(m_strConnectionString)
            conNew.Open()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
