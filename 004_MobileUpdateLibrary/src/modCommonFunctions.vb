Imports System.Xml
Imports System.IO

Friend Module modCommonFunctions
    ''' <summary>
    ''' Returns a fixed subfolder of the system temp path, creating it when absent. Every download
    ''' shares this folder, so files from earlier runs remain and same-named files are replaced. The
    ''' return type is undeclared, so it is Object.
    ''' </summary>
    Friend Function GetTemporaryPath()
        Dim strTempPath As String
        strTempPath = Path.Combine(Path.GetTempPath, "Valtatia Temp")
        If Directory.Exists(strTempPath) = False Then
            Directory.CreateDirectory(strTempPath)
        End If
        Return strTempPath
    End Function
    ''' <summary>
    ''' Closes both the reader and the stream passed in, so the caller cannot reuse that stream
    ''' afterward.
    ''' </summary>
    Friend Function ReadStreamToString(sStream As Stream) As String
        Dim srReader As New StreamReader(sStream)
        ReadStreamToString = srReader.ReadToEnd()
        srReader.Close()
        srReader = Nothing
        sStream.Close()
    End Function

    Friend Function CreateXmlDocument() As XmlDocument
        Dim xdDoc As New XmlDocument
        ' With no resolver, loading does not fetch external DTDs or entities.
        xdDoc.XmlResolver = Nothing
        Return xdDoc
    End Function

    Friend Function CreateXmlDocument(strDocument As String) As XmlDocument
        Dim xdDoc As XmlDocument = CreateXmlDocument()
        xdDoc.LoadXml(strDocument)
        Return xdDoc
    End Function

    Friend Function CreateXmlDocument(sStream As Stream) As XmlDocument
        Dim xdDoc As XmlDocument = CreateXmlDocument()
        Dim strDocument As String
        strDocument = ReadStreamToString(sStream)
        xdDoc.LoadXml(strDocument)
        Return xdDoc
    End Function

    Friend Function CreateXmlTextValue(strName As String, strValue As String, xdDocument As XmlDocument) As XmlElement
        Dim xeElement As XmlElement
        xeElement = xdDocument.CreateElement(strName)
        xeElement.AppendChild(xdDocument.CreateTextNode(strValue))
        Return xeElement
    End Function
End Module
