' Stand-in for SQL Server Compact's updatable result sets (SqlCeResultSet, SqlCeUpdatableRecord,
' ResultSetOptions, DbInsertOptions) over SQLite: a record is inserted into the table the SELECT
' names; with PositionOnInsertedRow the result set then stands on the inserted row, read back by
' its rowid, otherwise it keeps its position (none, when it was just opened).
Imports System.Text.RegularExpressions

<Flags()> _
Public Enum ResultSetOptions
    Updatable = 1
    Scrollable = 2
End Enum

Public Enum DbInsertOptions
    KeepCurrentPosition = 1
    PositionOnInsertedRow = 2
End Enum

Public Class SqlCeResultSet
    Private ReadOnly m_conConnection As SqliteConnection
    Private ReadOnly m_strTable As String
    Private ReadOnly m_astrColumns As String()
    Private m_aobjCurrentRow As Object()

    Friend Sub New(ByVal cmdSelect As SqlCeCommand)
        Dim cmdSqlite As SqliteCommand = cmdSelect.Prepared()
        m_conConnection = cmdSqlite.Connection
        m_strTable = Regex.Match(cmdSelect.CommandText, "\bFROM\s+\[?(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        Using rdrColumns As SqliteDataReader = SqliteCall(Function() cmdSqlite.ExecuteReader(CommandBehavior.SchemaOnly))
            ReDim m_astrColumns(rdrColumns.FieldCount - 1)
            For intOrdinal As Integer = 0 To m_astrColumns.Length - 1
                m_astrColumns(intOrdinal) = rdrColumns.GetName(intOrdinal)
            Next
        End Using
    End Sub

    Public Function CreateRecord() As SqlCeUpdatableRecord
        Return New SqlCeUpdatableRecord(m_astrColumns.Length)
    End Function

    Public Sub Insert(ByVal recNew As SqlCeUpdatableRecord)
        Insert(recNew, DbInsertOptions.KeepCurrentPosition)
    End Sub

    ''' <summary>
    ''' Only the columns set in the record are written; the others (the identity key) take their
    ''' defaults.
    ''' </summary>
    Public Sub Insert(ByVal recNew As SqlCeUpdatableRecord, ByVal dioOptions As DbInsertOptions)
        Dim lstColumns As New List(Of String), lstValues As New List(Of String)
        Using cmdInsert As New SqliteCommand(m_conConnection)
            For intOrdinal As Integer = 0 To m_astrColumns.Length - 1
                If recNew.m_ablnSet(intOrdinal) Then
                    lstColumns.Add("[" & m_astrColumns(intOrdinal) & "]")
                    lstValues.Add("@p" & intOrdinal)
                    cmdInsert.Parameters.AddWithValue("@p" & intOrdinal, recNew.m_aobjValues(intOrdinal))
                End If
            Next
            cmdInsert.CommandText = "INSERT INTO [" & m_strTable & "] (" & String.Join(", ", lstColumns) & ") VALUES (" & String.Join(", ", lstValues) & "); " & _
                "SELECT * FROM [" & m_strTable & "] WHERE rowid = last_insert_rowid()"
            Using rdrInserted As SqliteDataReader = SqliteCall(AddressOf cmdInsert.ExecuteReader)
                If dioOptions <> DbInsertOptions.PositionOnInsertedRow Then Exit Sub
                rdrInserted.Read()
                m_aobjCurrentRow = New Object(rdrInserted.FieldCount - 1) {}
                rdrInserted.GetValues(m_aobjCurrentRow)
            End Using
        End Using
    End Sub

    Public Function GetInt32(ByVal intOrdinal As Integer) As Integer
        ' Convert.ToInt32 accepts any convertible value, such as the Int64 that SQLite returns for
        ' an integer column or a numeric string, whereas SqlCeResultSet.GetInt32 in SQL Server
        ' Compact throws InvalidCastException for a column that is not an int.
        Return Convert.ToInt32(m_aobjCurrentRow(intOrdinal))
    End Function

    Public Sub Close()
        m_aobjCurrentRow = Nothing
    End Sub

End Class

Public Class SqlCeUpdatableRecord
    Friend ReadOnly m_aobjValues As Object()
    Friend ReadOnly m_ablnSet As Boolean()

    Friend Sub New(ByVal intFieldCount As Integer)
        m_aobjValues = New Object(intFieldCount - 1) {}
        m_ablnSet = New Boolean(intFieldCount - 1) {}
    End Sub

    ''' <summary>
    ''' Private in this stub, whereas SqlCeUpdatableRecord in SQL Server Compact exposes SetValue as
    ''' a public method.
    ''' </summary>
    Private Sub SetValue(ByVal intOrdinal As Integer, ByVal objValue As Object)
        m_aobjValues(intOrdinal) = objValue
        m_ablnSet(intOrdinal) = True
    End Sub

    Public Sub SetString(ByVal intOrdinal As Integer, ByVal strValue As String)
        SetValue(intOrdinal, strValue)
    End Sub

    Public Sub SetInt32(ByVal intOrdinal As Integer, ByVal intValue As Integer)
        SetValue(intOrdinal, intValue)
    End Sub

    Public Sub SetDecimal(ByVal intOrdinal As Integer, ByVal decValue As Decimal)
        SetValue(intOrdinal, decValue)
    End Sub

End Class
