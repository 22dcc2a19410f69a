' Records an unexpected exception by appending a text report to an error log in the application
' data directory, then shows the same report in a critical message box. The report is built first,
' so a logging failure never stops the message from appearing. Any error while writing or closing
' the log is swallowed. SQL Server Compact exceptions get an extra section for each error, listing
' its codes and parameters.
Imports System.IO
Imports System.Data.SqlServerCe

Module modErrorHandling

    Public Sub HandleException(ByVal ex As Exception)

        Dim flError As FileInfo = _
            New FileInfo(Path.Combine(g_strApplicationDataDirectory, g_strAppErrorLog))

        Dim objErrorFile As FileStream = Nothing
        Dim strError As String

        Dim objErrWriter As StreamWriter = Nothing

        ' Built outside the Try so the text is still available for the message box when the log
        ' cannot be written.
        strError = CompileErrorReport(ex)

        Try
            If (flError.Directory.Exists = False) Then flError.Directory.Create()

            ' An existing log is opened in Append mode so earlier reports are kept; otherwise
            ' FileInfo.Create makes a new empty file.
            If flError.Exists Then
                objErrorFile = New FileStream(flError.FullName, FileMode.Append)
            Else
                objErrorFile = flError.Create
            End If

            objErrWriter = New StreamWriter(objErrorFile)
            objErrWriter.Write(strError)
            ' The dashed line separates consecutive reports in the same log.
            objErrWriter.WriteLine("----------------------------")

        Catch InnerEx As Exception
            ' Don't do anything
        Finally
            If objErrWriter IsNot Nothing Then
                Try
                    objErrWriter.Flush() : objErrWriter.Close()
                    objErrWriter.Dispose()
                Catch
                    ' Don't do anything
                End Try
            End If

            ' The file stream is disposed on its own too, because the writer is still Nothing if
            ' the failure came before it was created, and a failed flush leaves it open.
            If objErrorFile IsNot Nothing Then
                Try
                    objErrorFile.Dispose() : objErrorFile = Nothing
                Catch
                    ' Don't do anything
                End Try
            End If
        End Try

        ' Runs after the Finally block, so the user sees the error whether or not logging
        ' succeeded.
        MsgBox("Application Error!" & Chr(13) & Chr(10) & _
            "Details:" & Chr(13) & Chr(10) & strError, _
            MsgBoxStyle.Critical, "Error")
    End Sub


    Private Function CompileErrorReport(ByVal ex As Exception) As String

        Dim sbErrorText As New System.Text.StringBuilder()

        sbErrorText.AppendLine(" Timestamp: " & Now.ToString("yyyy/MM/dd HH:mm:ss"))
        sbErrorText.AppendLine(" Message  : " & ex.Message)
        ' The inner exception is written with ToString, so its type, message and stack trace all
        ' appear, while the outer exception contributes only its message.
        If ex.InnerException IsNot Nothing Then sbErrorText.AppendLine(" Inner Ex.: " & ex.InnerException.ToString)

        If TypeOf ex Is SqlCeException Then
            sbErrorText.Append(CompileErrorReportSqlCe(CType(ex, SqlCeException)))
        End If

        Return sbErrorText.ToString()
    End Function

    Private Function CompileErrorReportSqlCe(ByVal ex As System.Data.SqlServerCe.SqlCeException) As String

        Dim errCollection As System.Data.SqlServerCe.SqlCeErrorCollection = ex.Errors
        Dim index As Integer

        Dim sbErrorText As New System.Text.StringBuilder()

        For Each err As System.Data.SqlServerCe.SqlCeError In errCollection
            ' index starts at 0, so the first error is numbered 1.
            index += 1

            sbErrorText.AppendLine(" SqlCe Error #" & index)
            ' The HRESULT is printed in hexadecimal; for example, -2147467259 becomes 80004005.
            sbErrorText.AppendLine("  Error Code: " & err.HResult.ToString("X"))
            sbErrorText.AppendLine("  Message   : " & err.Message)
            sbErrorText.AppendLine("  Minor Err.: " & err.NativeError)
            sbErrorText.AppendLine("  Source    : " & err.Source)

            For Each numPar As Integer In err.NumericErrorParameters
                ' Zero numeric parameters here and empty string parameters below are skipped, so
                ' only parameters that carry a value are listed.
                If (numPar <> 0) Then sbErrorText.AppendLine("  Num. Par. : " & numPar)
            Next

            For Each errPar As String In err.ErrorParameters
                If (errPar.Length > 0) Then sbErrorText.AppendLine(vbCr & "  Err. Par. : " & errPar)
            Next
        Next

        Return sbErrorText.ToString()
    End Function

End Module
