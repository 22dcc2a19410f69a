Imports System.IO
Imports System.Net
Imports System.Net.Mail

''' <summary>
''' Uploads a finalized sale: exports it to CSV and e-mails the file as an attachment through the
''' SMTP server of the settings. Marking the sale sent and deleting the file are left to the caller.
''' </summary>
Public Class clsUploadHandler

    Public Event OnStatusUpdate(ByVal strStatus As String, ByVal intBytesSent As Integer, ByVal intBytesTotal As Integer)

    Private m_strLastError As String = String.Empty

    Public ReadOnly Property LastError() As String
        Get
            Return m_strLastError
        End Get
    End Property

    ''' <summary>
    ''' Returns True when the sale was e-mailed. On failure the status "Error" is raised and
    ''' LastError holds the reason.
    ''' </summary>
    Public Function UploadSale(ByVal lngSaleID As Long) As Boolean
        Dim strFile As String
        Dim intTotal As Integer

        Try
            RaiseEvent OnStatusUpdate("Exporting sale " & lngSaleID, 0, 0)
            strFile = ExportSaleCsv(lngSaleID)
            If strFile Is Nothing Then Throw New IOException("Sale " & lngSaleID & " could not be exported.")
            intTotal = CInt(New FileInfo(strFile).Length)

            RaiseEvent OnStatusUpdate("Sending sale " & lngSaleID, 0, intTotal)
            Using mmMessage As New MailMessage(g_strSmtpEmail, g_strUploadEmailAddress, g_strUploadEmailSubject, ""), atFile As New Attachment(strFile)
                mmMessage.Attachments.Add(atFile)

                Using scClient As New SmtpClient(g_strSmtpHost, g_intSmtpPort)
                    ' SmtpClient speaks TLS only after STARTTLS: every connect type but Normal asks for
                    ' it, and DirectSSL (TLS from the first byte) is not to be had.
                    scClient.EnableSsl = (g_strSmtpConnectType <> "Normal")
                    If g_strSmtpUsername.Length > 0 Then scClient.Credentials = New NetworkCredential(g_strSmtpUsername, g_strSmtpPassword)
                    scClient.Send(mmMessage)
                End Using
            End Using

            RaiseEvent OnStatusUpdate("Sent sale " & lngSaleID, intTotal, intTotal)
            Return True

        Catch ex As Exception
            ' The innermost reason (such as "Connection refused") fits the status line.
            m_strLastError = "Error: " & ex.GetBaseException().Message
            RaiseEvent OnStatusUpdate("Error", 0, 0)
            Return False
        End Try
    End Function

End Class
