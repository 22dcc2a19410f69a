Imports System.Net
Imports System.IO

Friend Module modFileDownload
    ''' <summary>
    ''' Size of each read from a response stream, in bytes.
    ''' </summary>
    Private Const FILE_TRANSFER_CHUNK_SIZE As Integer = 4096

    ''' <summary>
    ''' Streams the response to the file in chunks, creating or overwriting it. Unlike
    ''' DownloadFileToMemoryStream, exceptions propagate unwrapped and the response is not closed on
    ''' failure.
    ''' </summary>
    Friend Sub DownloadFileToFilesystem(uDownloadSource As Uri, strDownloadDest As String)
        Dim abData As Byte()
        Dim hwrRequest As HttpWebRequest
        Dim hwrResponse As HttpWebResponse = Nothing
        Dim sStream As Stream
        Dim fStream As FileStream
        Dim intByteCount As Integer

        ReDim abData(FILE_TRANSFER_CHUNK_SIZE - 1)
        hwrRequest = WebRequest.Create(uDownloadSource)
        hwrRequest.UserAgent = g_strUserAgent
        hwrRequest.AllowAutoRedirect = True
        ' CertificatePolicy is process-wide, so setting it on every call also applies it to every
        ' other request in the process.
        ServicePointManager.CertificatePolicy = New CertificateValidationAlwaysAccept()
        hwrResponse = hwrRequest.GetResponse()
        sStream = hwrResponse.GetResponseStream()

        Using sStream
            fStream = New FileStream(strDownloadDest, FileMode.Create, FileAccess.Write)
            Using fStream
                Do
                    intByteCount = sStream.Read(abData, 0, abData.Length)
                    fStream.Write(abData, 0, intByteCount)
                Loop While intByteCount <> 0
                fStream.Close()
                sStream.Close()
            End Using ' Destination file
        End Using ' Source file
        hwrResponse.Close()
    End Sub
    ''' <summary>
    ''' StreamReader detects a byte-order mark and otherwise decodes as UTF-8.
    ''' </summary>
    Friend Function DownloadFileToString(uDownloadSource As Uri) As String
        Dim sString As String = Nothing
        Using mStream As MemoryStream = DownloadFileToMemoryStream(uDownloadSource)
            Using rReader As New StreamReader(mStream, True)
                sString = rReader.ReadToEnd()
                rReader.Close()
                mStream.Close()
            End Using
        End Using
        Return sString
    End Function
    ''' <summary>
    ''' Copies the whole buffered download into an array sized to its length. The StreamReader is
    ''' never read from.
    ''' </summary>
    Friend Function DownloadFileToByteArray(uDownloadSource As Uri) As Byte()
        Dim abData As Byte()
        Using mStream As MemoryStream = DownloadFileToMemoryStream(uDownloadSource)
            Using rReader As StreamReader = New StreamReader(mStream, True)
                ReDim abData(mStream.Length - 1)
                mStream.Read(abData, 0, abData.Length)
                rReader.Close()
                mStream.Close()
            End Using
        End Using
        Return abData
    End Function
    ''' <summary>
    ''' Buffers the whole response in memory and rewinds to position 0 so callers read from the
    ''' start. Any failure closes the partial stream and rethrows a generic "Error downloading
    ''' file." exception, with the original as InnerException.
    ''' </summary>
    Friend Function DownloadFileToMemoryStream(uDownloadSource As Uri) As MemoryStream
        Dim abData As Byte()
        Dim hwrRequest As HttpWebRequest
        Dim hwrResponse As HttpWebResponse = Nothing
        Dim sStream As Stream
        Dim intByteCount As Integer
        Dim mStream As MemoryStream = Nothing

        ReDim abData(FILE_TRANSFER_CHUNK_SIZE - 1)

        Try
            hwrRequest = WebRequest.Create(uDownloadSource)
            hwrRequest.UserAgent = g_strUserAgent
            hwrRequest.AllowAutoRedirect = True
            ServicePointManager.CertificatePolicy = New CertificateValidationAlwaysAccept()
            hwrResponse = hwrRequest.GetResponse()

            mStream = New MemoryStream()
            sStream = hwrResponse.GetResponseStream()

            Using sStream
                Do
                    intByteCount = sStream.Read(abData, 0, abData.Length)
                    mStream.Write(abData, 0, intByteCount)
                Loop While intByteCount <> 0
                hwrResponse.Close()
                sStream.Close()
            End Using

            mStream.Seek(0, SeekOrigin.Begin)
        Catch ex As Exception
            If mStream IsNot Nothing Then
                Try
                    mStream.Close()
                Catch
                End Try
                mStream = Nothing
            End If
            Throw New Exception("Error downloading file.", ex)
        End Try

        Return mStream
    End Function
End Module
