Imports System.IO
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' CSV files: the offline customer/product update files read in, and the sale exports written out.
''' Fields are separated by commas; a field holding a comma, a quote or a line break is quoted,
''' with its quotes doubled.
''' </summary>
Module modCsvFiles

    ''' <summary>
    ''' Reads a CSV file into one table of text columns, named from the first line when it is a
    ''' header (else Column1, Column2...). An empty field is read as "".
    ''' </summary>
    Public Function ReadCsvToDataSet(ByVal strFileName As String, ByVal blnHasHeader As Boolean) As DataSet
        Dim dsResults As New DataSet
        Dim dtTable As DataTable = dsResults.Tables.Add("Table")
        Dim astrFields() As String

        Using tfpFile As New TextFieldParser(strFileName)
            tfpFile.SetDelimiters(",")
            tfpFile.HasFieldsEnclosedInQuotes = True
            tfpFile.TrimWhiteSpace = False
            astrFields = tfpFile.ReadFields()
            If astrFields Is Nothing Then Return dsResults

            For i As Integer = 0 To astrFields.Length - 1
                dtTable.Columns.Add(If(blnHasHeader, astrFields(i), "Column" & (i + 1)), GetType(String))
            Next
            If Not blnHasHeader Then AddCsvRow(dtTable, astrFields)

            Do
                astrFields = tfpFile.ReadFields()
                If astrFields Is Nothing Then Exit Do
                AddCsvRow(dtTable, astrFields)
            Loop
        End Using

        Return dsResults
    End Function

    ''' <summary>
    ''' Writes one CSV line.
    ''' </summary>
    Public Sub WriteCsvLine(ByVal swWriter As StreamWriter, ByVal astrFields() As String)
        For i As Integer = 0 To astrFields.Length - 1
            Dim strField As String = If(astrFields(i), "")
            If i > 0 Then swWriter.Write(",")
            If strField.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                strField = """" & strField.Replace("""", """""") & """"
            End If
            swWriter.Write(strField)
        Next
        swWriter.WriteLine()
    End Sub

    ' Blank lines are skipped; extra fields are dropped and missing ones read as "".
    Private Sub AddCsvRow(ByVal dtTable As DataTable, ByVal astrFields() As String)
        If astrFields.Length = 1 AndAlso astrFields(0).Length = 0 Then Exit Sub

        Dim drRow As DataRow = dtTable.NewRow()
        For i As Integer = 0 To dtTable.Columns.Count - 1
            drRow(i) = If(i < astrFields.Length, astrFields(i), "")
        Next
        dtTable.Rows.Add(drRow)
    End Sub

End Module
