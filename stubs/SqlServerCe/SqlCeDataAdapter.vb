' Stand-in for SQL Server Compact's SqlCeDataAdapter: fills a DataSet from a SqlCeCommand through
' Mono.Data.Sqlite's data adapter.

Public Class SqlCeDataAdapter
    Inherits System.ComponentModel.Component

    Private ReadOnly m_cmdSelect As SqlCeCommand

    Public Sub New(ByVal cmdSelect As SqlCeCommand)
        m_cmdSelect = cmdSelect
    End Sub

    ''' <summary>
    ''' Skips intStartRecord rows and takes at most intMaxRecords (0 takes all).
    ''' </summary>
    Public Function Fill(ByVal dsData As DataSet, ByVal intStartRecord As Integer, ByVal intMaxRecords As Integer, ByVal strSrcTable As String) As Integer
        Dim daSqlite As New SqliteDataAdapter(m_cmdSelect.Prepared())
        Return SqliteCall(Function() daSqlite.Fill(dsData, intStartRecord, intMaxRecords, strSrcTable))
    End Function

End Class
