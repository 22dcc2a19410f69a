Imports System.Xml
Imports System.IO
Imports System.Text

''' <summary>
''' Holds the parsed update catalogue, keyed by software name. It is filled either from a stream at
''' construction, or by setting a URI and calling RefreshUpdates, which downloads and parses it.
''' Until one of these runs, the dictionary is empty and name lookups fail.
''' </summary>
Public Class UpdateManager
    Private m_uUpdateXmlUri As Uri
    ''' <summary>
    ''' Keys are the name values of the software elements. ParseXmlDocument clears the dictionary
    ''' before each load, so a refresh replaces entries instead of merging them, and a repeated name
    ''' in the XML throws from Dictionary.Add.
    ''' </summary>
    Private m_dicUpdateSoftware As New Dictionary(Of String, UpdateSoftwareEntry)
    ''' <summary>
    ''' The URI stays Nothing here, so UpdateXmlUri must be set before RefreshUpdates has a source
    ''' to download.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(UpdateXmlUri As Uri)
        m_uUpdateXmlUri = UpdateXmlUri
    End Sub
    Public Sub New(UpdateXmlUri As String)
        m_uUpdateXmlUri = New Uri(UpdateXmlUri)
    End Sub
    ''' <summary>
    ''' Parses at once and stores no URI, so RefreshUpdates on this instance needs UpdateXmlUri set
    ''' afterward.
    ''' </summary>
    Public Sub New(UpdateXmlStream As Stream)
        Dim xdUpdateXml As XmlDocument
        xdUpdateXml = CreateXmlDocument(UpdateXmlStream)
        ParseXmlDocument(xdUpdateXml)
    End Sub
    ''' <summary>
    ''' Runs synchronously. CreateXmlDocument runs before the catalogue is cleared, so download or
    ''' malformed-XML errors leave the old entries intact. A failing software element leaves a
    ''' partly filled dictionary.
    ''' </summary>
    Public Sub RefreshUpdates()
        DownloadUpdateInformation(m_uUpdateXmlUri)
    End Sub
    ''' <summary>
    ''' Reads and writes a module-level value used by every download in the library, so setting it
    ''' on one instance changes it for all instances.
    ''' </summary>
    Public Property UserAgent() As String
        Get
            Return g_strUserAgent
        End Get
        Set(value As String)
            g_strUserAgent = value
        End Set
    End Property
    Public Property UpdateXmlUri() As Uri
        Get
            Return m_uUpdateXmlUri
        End Get
        Set(value As Uri)
            m_uUpdateXmlUri = value
        End Set
    End Property
    ''' <summary>
    ''' Builds a new list on each call, so callers can change it without touching the catalogue. The
    ''' order is the dictionary's enumeration order.
    ''' </summary>
    Public Function GetSoftwareList() As Generic.List(Of String)
        Dim kvpSoftwareEntry As KeyValuePair(Of String, UpdateSoftwareEntry)
        Dim lstSoftware As New Generic.List(Of String)
        For Each kvpSoftwareEntry In m_dicUpdateSoftware
            lstSoftware.Add(kvpSoftwareEntry.Key)
        Next kvpSoftwareEntry
        Return lstSoftware
    End Function
    ''' <summary>
    ''' True only when the listed latest version is strictly greater. For example, 1.2.0 against a
    ''' current 1.1.5 gives True, and equal versions give False. Any exception, including an unknown
    ''' name, also gives False, so False means either up to date or not listed.
    ''' </summary>
    Public Function CompareLatestVersion(softwareName As String, currentVersion As Version) As Boolean
        Try
            Dim uesEntry As UpdateSoftwareEntry
            uesEntry = m_dicUpdateSoftware(softwareName)

            If uesEntry.LatestVersion > currentVersion Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike CompareLatestVersion, an unknown name throws KeyNotFoundException here.
    ''' </summary>
    Public Function GetSoftware(softwareName As String) As UpdateSoftwareEntry
        Return m_dicUpdateSoftware(softwareName)
    End Function
    Private Sub DownloadUpdateInformation(uXmlFile As Uri)
        Dim strXmlFile As String
        Dim xdUpdateXml As XmlDocument
        strXmlFile = DownloadFileToString(uXmlFile)
        xdUpdateXml = CreateXmlDocument(strXmlFile)
        ParseXmlDocument(xdUpdateXml)
    End Sub
    ''' <summary>
    ''' For Each converts every child of the root to XmlElement, so the root must hold only element
    ''' children; a comment node there would fail the conversion. Elements not named software are
    ''' skipped.
    ''' </summary>
    Private Sub ParseXmlDocument(xdUpdateXml As XmlDocument)
        Dim xeElement As XmlElement
        Dim uesEntry As UpdateSoftwareEntry
        m_dicUpdateSoftware.Clear()
        For Each xeElement In xdUpdateXml.DocumentElement
            If xeElement.Name = "software" Then
                uesEntry = New UpdateSoftwareEntry(xeElement)
                m_dicUpdateSoftware.Add(uesEntry.SoftwareName, uesEntry)
            End If
        Next
    End Sub
End Class
''' <summary>
''' One software item built from a software element with name, latestversion and versions children.
''' Each version child becomes an UpdateVersionEntry keyed by its Version.
''' </summary>
Public NotInheritable Class UpdateSoftwareEntry
    Private m_strSoftwareName As String
    Private m_vLatestVersion As Version
    Private m_dicUpdateVersions As New Dictionary(Of Version, UpdateVersionEntry)
    Friend Sub New()

    End Sub
    Friend Sub New(xeSoftwareEntry As XmlElement)
        Dim xeElement As XmlElement
        Dim uveEntry As UpdateVersionEntry
        m_strSoftwareName = xeSoftwareEntry("name").InnerText
        m_vLatestVersion = New Version(xeSoftwareEntry("latestversion").InnerText)

        For Each xeElement In xeSoftwareEntry("versions")
            If xeElement.Name = "version" Then
                uveEntry = New UpdateVersionEntry(xeElement)
                ' The key is read after construction, so a version child element overrides the
                ' attribute for keying. Two entries with equal versions throw on Add.
                m_dicUpdateVersions.Add(uveEntry.Version, uveEntry)
            End If
        Next
    End Sub
    Public ReadOnly Property SoftwareName() As String
        Get
            Return m_strSoftwareName
        End Get
    End Property
    Public ReadOnly Property LatestVersion() As Version
        Get
            Return m_vLatestVersion
        End Get
    End Property
    ''' <summary>
    ''' Returns the live dictionary, so callers' changes alter this entry.
    ''' </summary>
    Public ReadOnly Property UpdateVersions() As Dictionary(Of Version, UpdateVersionEntry)
        Get
            Return m_dicUpdateVersions
        End Get
    End Property
    ''' <summary>
    ''' Version compares unspecified parts as -1. So latestversion "1.2" does not match a version
    ''' "1.2.0", and this lookup then throws KeyNotFoundException.
    ''' </summary>
    Public Function GetLatestVersion() As UpdateVersionEntry
        Return m_dicUpdateVersions(m_vLatestVersion)
    End Function

End Class
''' <summary>
''' One downloadable release, also holding its download state. Download must run before Install on
''' the same instance, because Install reads the folder path and the flag that Download sets last.
''' </summary>
Public NotInheritable Class UpdateVersionEntry
    Private m_strAssemblyName As String
    Private m_vVersion As Version
    Private m_uBasePath As Uri
    Private m_uUpdaterPath As Uri
    Private m_uAppCab As Uri
    Private m_strAppStart As String
    Private m_blnRequireLicense As Boolean
    Private m_lstRequiredList As New Generic.List(Of Uri)
    Private m_lstDownloadList As New Generic.List(Of Uri)
    Private m_blnFilesDownloaded As Boolean
    Private m_strTempDownloadPath As String
    Friend Sub New()
    End Sub
    ''' <summary>
    ''' The version attribute is required. Unknown child names are ignored. Repeated requiredcab or
    ''' download elements add to their lists in document order, while a repeated single-valued
    ''' element keeps its last value.
    ''' </summary>
    Friend Sub New(xeVersionEntry As XmlElement)
        Dim xeElement As XmlElement
        m_vVersion = New Version(xeVersionEntry.Attributes("version").Value)
        For Each xeElement In xeVersionEntry
            Select Case xeElement.Name
                Case "assembly"
                    m_strAssemblyName = xeElement.InnerText
                Case "version"
                    m_vVersion = New Version(xeElement.InnerText)
                Case "basepath"
                    ' basepath must be absolute, because this Uri constructor rejects relative
                    ' strings. The other paths may be relative and are resolved against it in
                    ' Download.
                    m_uBasePath = New Uri(xeElement.InnerText)
                Case "updater"
                    m_uUpdaterPath = New Uri(xeElement.InnerText, UriKind.RelativeOrAbsolute)
                Case "requiredcab"
                    m_lstRequiredList.Add(New Uri(xeElement.InnerText, UriKind.RelativeOrAbsolute))
                Case "download"
                    m_lstDownloadList.Add(New Uri(xeElement.InnerText, UriKind.RelativeOrAbsolute))
                Case "appcab"
                    m_uAppCab = New Uri(xeElement.InnerText, UriKind.RelativeOrAbsolute)
                Case "appstart"
                    m_strAppStart = xeElement.InnerText
                Case "requirelicense"
                    ' Boolean.Parse accepts only "True" or "False", in any case and with
                    ' surrounding spaces, so "1" or "yes" throws.
                    m_blnRequireLicense = Boolean.Parse(xeElement.InnerText)
            End Select
        Next
    End Sub
    Public ReadOnly Property Version() As Version
        Get
            Return m_vVersion
        End Get
    End Property
    Public ReadOnly Property AssemblyName() As String
        Get
            Return m_strAssemblyName
        End Get
    End Property
    Public ReadOnly Property BasePath() As Uri
        Get
            Return m_uBasePath
        End Get
    End Property
    Public ReadOnly Property UpdaterPath() As Uri
        Get
            Return m_uUpdaterPath
        End Get
    End Property
    Public ReadOnly Property AppCab() As Uri
        Get
            Return m_uAppCab
        End Get
    End Property
    Public ReadOnly Property AppStart() As String
        Get
            Return m_strAppStart
        End Get
    End Property
    Public ReadOnly Property RequireLicense() As Boolean
        Get
            Return m_blnRequireLicense
        End Get
    End Property
    ''' <summary>
    ''' Returns the live list, so callers can add or remove required cabs before Download.
    ''' </summary>
    Public ReadOnly Property RequiredFiles() As Generic.List(Of Uri)
        Get
            Return m_lstRequiredList
        End Get
    End Property
    Public ReadOnly Property DownloadFiles() As Generic.List(Of Uri)
        Get
            Return m_lstDownloadList
        End Get
    End Property
    ''' <summary>
    ''' Downloads every file into the shared temporary folder and writes an install.xml manifest
    ''' there, listing each file by name. Files are saved under the last segment of their URI path,
    ''' so two URIs ending in the same name overwrite each other. Any failure throws before the flag
    ''' is set.
    ''' </summary>
    Public Sub Download()
        Dim strFileName As String
        Dim strTempPath As String
        strTempPath = GetTemporaryPath()
        Dim uDownload As Uri
        Dim uRelative As Uri
        Dim xdInstallDocument As XmlDocument
        Dim xeInstallRoot As XmlElement

        xdInstallDocument = CreateXmlDocument()
        ' Save uses this declaration to choose the encoding for install.xml, which here is the
        ' system default code page.
        xdInstallDocument.AppendChild(xdInstallDocument.CreateXmlDeclaration("1.0", Encoding.Default.WebName, "yes"))
        xeInstallRoot = xdInstallDocument.CreateElement("install")

        If (m_uUpdaterPath IsNot Nothing) Then
            ' Download installer
            uDownload = CombineUri(m_uBasePath, m_uUpdaterPath)
            DownloadFileToFilesystem(uDownload, Path.Combine(strTempPath, "installer.exe"))
        Else
            ' Use included installer
            Dim sStream As Stream
            Dim abData As Byte() = Nothing
            ' Without an updater element, the installer embedded in this assembly under this
            ' resource name is written out instead.
            sStream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("MobileUpdateLibrary.MobileInstaller.exe")
            ' ReDim takes an upper bound, so subtracting one makes the array exactly Length bytes.
            ReDim abData(sStream.Length - 1)
            sStream.Read(abData, 0, abData.Length)
            sStream.Close()
            sStream = Nothing
            Using fsFile As FileStream = File.Create(Path.Combine(strTempPath, "installer.exe"))
                fsFile.Write(abData, 0, abData.Length)
                fsFile.Close()
            End Using
        End If

        ' Download require cabs
        For Each uRelative In m_lstRequiredList
            uDownload = CombineUri(m_uBasePath, uRelative)
            ' LocalPath drops the query and fragment, so ".../cabs/core.cab?x=1" is saved as
            ' core.cab.
            strFileName = (New FileInfo(uDownload.LocalPath)).Name
            DownloadFileToFilesystem(uDownload, Path.Combine(strTempPath, strFileName))
            xeInstallRoot.AppendChild(CreateXmlTextValue("requiredcab", strFileName, xdInstallDocument))
        Next uRelative

        ' Download other files
        For Each uRelative In m_lstDownloadList
            uDownload = CombineUri(m_uBasePath, uRelative)
            strFileName = (New FileInfo(uDownload.LocalPath)).Name
            DownloadFileToFilesystem(uDownload, Path.Combine(strTempPath, strFileName))
            xeInstallRoot.AppendChild(CreateXmlTextValue("download", strFileName, xdInstallDocument))
        Next uRelative

        ' Download app cab
        uDownload = CombineUri(m_uBasePath, m_uAppCab)
        strFileName = (New FileInfo(uDownload.LocalPath)).Name
        DownloadFileToFilesystem(uDownload, Path.Combine(strTempPath, strFileName))
        xeInstallRoot.AppendChild(CreateXmlTextValue("appcab", strFileName, xdInstallDocument))

        ' Set app to restart
        If Not String.IsNullOrEmpty(m_strAppStart) Then
            xeInstallRoot.AppendChild(CreateXmlTextValue("appstart", m_strAppStart, xdInstallDocument))
        End If

        ' Set PID of calling process
        xeInstallRoot.AppendChild(CreateXmlTextValue("pid", Process.GetCurrentProcess.Id, xdInstallDocument))

        ' Save install.xml in temp directory
        xdInstallDocument.AppendChild(xeInstallRoot)
        xdInstallDocument.Save(Path.Combine(strTempPath, "install.xml"))

        ' Set IsDownloaded
        m_strTempDownloadPath = strTempPath
        ' Set only after install.xml is saved, so a failure during the first Download leaves
        ' Install throwing FileNotFoundException.
        m_blnFilesDownloaded = True
    End Sub
    ''' <summary>
    ''' Runs installer.exe without the shell, with the download folder (which also holds
    ''' install.xml) as working directory, and blocks until the installer exits.
    ''' </summary>
    Public Sub Install()
        If Not m_blnFilesDownloaded Then
            Throw New FileNotFoundException("Files have not been downloaded")
        End If
        Using pInstaller As New Diagnostics.Process
            With pInstaller
                .StartInfo.FileName = Path.Combine(m_strTempDownloadPath, "installer.exe")
                .StartInfo.UseShellExecute = False
                .StartInfo.WorkingDirectory = m_strTempDownloadPath
                .Start()
                .WaitForExit()
            End With
        End Using
    End Sub
End Class
