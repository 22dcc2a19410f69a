' Stand-in for SQL Server Compact's SqlCeException, SqlCeErrorCollection and SqlCeError: an error
' from SQLite surfaces as one SqlCeException holding one SqlCeError with SQLite's message and code.
Imports System.Collections.ObjectModel

Public Class SqlCeException
    Inherits DbException

    Private ReadOnly m_colErrors As SqlCeErrorCollection

    Friend Sub New(ByVal exSqlite As SqliteException)
        MyBase.New(exSqlite.Message)
        HResult = exSqlite.HResult
        m_colErrors = New SqlCeErrorCollection(New SqlCeError(exSqlite))
    End Sub

    Public ReadOnly Property Errors() As SqlCeErrorCollection
        Get
            Return m_colErrors
        End Get
    End Property

End Class

Public Class SqlCeErrorCollection
    Inherits ReadOnlyCollection(Of SqlCeError)

    Friend Sub New(ByVal errOnly As SqlCeError)
        MyBase.New(New SqlCeError() {errOnly})
    End Sub

End Class

''' <summary>
''' NativeError is SQLite's result code; SQLite gives no error parameters, so they are zeros and
''' empty strings.
''' </summary>
Public Class SqlCeError
    Private ReadOnly m_exSqlite As SqliteException

    Friend Sub New(ByVal exSqlite As SqliteException)
        m_exSqlite = exSqlite
    End Sub

    Public ReadOnly Property HResult() As Integer
        Get
            Return m_exSqlite.HResult
        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return m_exSqlite.Message
        End Get
    End Property

    Public ReadOnly Property NativeError() As Integer
        Get
            Return CInt(m_exSqlite.ErrorCode)
        End Get
    End Property

    Public ReadOnly Property Source() As String
        Get
            Return m_exSqlite.Source
        End Get
    End Property

    Public ReadOnly Property NumericErrorParameters() As Integer()
        Get
            Return New Integer() {0, 0, 0}
        End Get
    End Property

    Public ReadOnly Property ErrorParameters() As String()
        Get
            Return New String() {"", "", ""}
        End Get
    End Property

End Class

Friend Module modSqliteErrors

    ''' <summary>
    ''' Runs one call into SQLite and turns its error into a SqlCeException, as the callers catch.
    ''' </summary>
    Friend Function SqliteCall(Of T)(ByVal fnCall As Func(Of T)) As T
        Try
            Return fnCall()
        Catch ex As SqliteException
            Throw New SqlCeException(ex)
        End Try
    End Function

    Friend Sub SqliteDo(ByVal subCall As Action)
        SqliteCall(Function()
                       subCall()
                       Return True
                   End Function)
    End Sub

End Module
