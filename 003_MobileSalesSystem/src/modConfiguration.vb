Imports System.IO
Imports System.Globalization

''' <summary>
''' The application settings, kept as module globals in one plain file of Name=Value lines beside
''' the executable (the data folder is itself a setting). The defaults stand until the file is read.
''' </summary>
Module modConfiguration

    ''' <summary>
    ''' GetConfigurationFileName places this file in the startup folder, not the data folder,
    ''' because the data folder path is itself read from this file.
    ''' </summary>
    Private Const CONFIGURATION_FILE_NAME As String = "MobileSalesSystem.settings"

    ''' <summary>
    ''' Lets only one thread read or write the settings file at a time, so a write from a worker
    ''' thread never overlaps a read.
    ''' </summary>
    Private m_objConfigurationLock As New Object

    ' Settings
    Public g_strApplicationDataDirectory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Mobile Sales")
    ''' <summary>
    ''' Kept with the literal %apppath% token; loading and writing pass it through unchanged.
    ''' </summary>
    Public g_strApplicationBackupPath As String = Path.Combine("%apppath%", "Backup")
    Public g_strDatabaseName As String = "MobileSales.sdf"
    Public g_strCSVExportPath As String = "Export"
    Public g_strAppErrorLog As String = "Error.log"
    Public g_strDefaultRepCode As String = ""
    Public g_strUpdateDownloadURI As String = "http://127.0.0.1:8080/MobileSalesWebUpdateService.asmx"
    Public g_strSoftwareUpdateDownloadURI As String = "http://127.0.0.1:8000/updates.xml"
    ''' <summary>
    ''' Written as "True" or "False". Boolean.Parse in LoadConfigurationData throws on any other
    ''' text, such as "1".
    ''' </summary>
    Public g_blnAlwaysAcceptSSLCert As Boolean = False
    Public g_strUploadEmailAddress As String = ""
    Public g_strUploadEmailSubject As String = "Mobile Sales Upload"
    Public g_strSmtpHost As String = "127.0.0.1"
    Public g_intSmtpPort As Integer = 25
    Public g_strSmtpEmail As String = ""
    Public g_strSmtpUsername As String = ""
    Public g_strSmtpPassword As String = ""
    ''' <summary>
    ''' clsUploadHandler sends plain SMTP only for the exact value "Normal"; any other value turns
    ''' on STARTTLS.
    ''' </summary>
    Public g_strSmtpConnectType As String = "Normal"
    ' Until a password is set, the empty password logs on.
    Public g_strSystemPasswordHash As String = clsSecurity.CreateHash("", clsSecurity.HashType.MD5)
    Public g_strUpdatePassword As String = ""
    ''' <summary>
    ''' MinValue stands until a date is stored. In the file it is written in round-trip "o" form,
    ''' for example 0001-01-01T00:00:00.0000000.
    ''' </summary>
    Public g_dUpdateCustomersFileDate As DateTime = DateTime.MinValue
    Public g_dUpdateProductsFileDate As DateTime = DateTime.MinValue
    Public g_dUpdateLastCheck As DateTime = DateTime.MinValue

    ' Version of the application that last wrote the settings
    Private m_strSettingsVersion As String = ""

    ' Session
    Public g_lngCurrentSaleID As Long
    ''' <summary>
    ''' Session values live only in memory; WriteConfigurationData does not write them.
    ''' </summary>
    Public g_lngCurrentProductID As Long
    Public g_strCurrentCustomerCode As String = ""
    Public g_strCurrentCustomerName As String = ""
    Public g_strCurrentSaleType As String = ""
    Public g_strCurrentRepCode As String = ""
    Public g_intCurrentCustomerPriceGroup As Integer = 1

    Public Function GetConfigurationFileName() As String
        Return Path.Combine(GetAppStartupPath(), CONFIGURATION_FILE_NAME)
    End Function

    ''' <summary>
    ''' Reads the settings file into the globals. A missing file or setting keeps the default.
    ''' </summary>
    Public Sub LoadConfigurationData()
        ' Name=Value pairs are collected first, so the file is read once under the lock and the
        ' globals are set after the lock is released.
        Dim dicValues As New Dictionary(Of String, String)

        SyncLock m_objConfigurationLock
            ' With no file, every global keeps its default and m_strSettingsVersion stays "", so
            ' UpgradeAppSettings will write a full file. Exit Sub inside SyncLock still releases
            ' the lock.
            If Not File.Exists(GetConfigurationFileName()) Then Exit Sub
            For Each strLine As String In File.ReadAllLines(GetConfigurationFileName())
                ' Splits at the first '=', so a value may itself contain '=', as in Base64 padding
                ' or a URI query. A line with no '=', or one starting with '=', is skipped. When a
                ' name is repeated, the last value wins.
                Dim intPos As Integer = strLine.IndexOf("="c)
                If intPos > 0 Then dicValues(strLine.Substring(0, intPos)) = strLine.Substring(intPos + 1)
            Next
        End SyncLock

        ' Each setting falls back to its current value, so an older file that lacks a name leaves
        ' that default in place.
        m_strSettingsVersion = ReadSetting(dicValues, "Version", m_strSettingsVersion)
        g_strApplicationDataDirectory = ReadSetting(dicValues, "ApplicationDataDirectory", g_strApplicationDataDirectory)
        g_strApplicationBackupPath = ReadSetting(dicValues, "ApplicationBackupPath", g_strApplicationBackupPath)
        g_strDatabaseName = ReadSetting(dicValues, "DatabaseName", g_strDatabaseName)
        g_strCSVExportPath = ReadSetting(dicValues, "CSVExportPath", g_strCSVExportPath)
        g_strAppErrorLog = ReadSetting(dicValues, "AppErrorLog", g_strAppErrorLog)
        g_strDefaultRepCode = ReadSetting(dicValues, "DefaultRepCode", g_strDefaultRepCode)
        g_strUpdateDownloadURI = ReadSetting(dicValues, "UpdateDownloadURI", g_strUpdateDownloadURI)
        g_strSoftwareUpdateDownloadURI = ReadSetting(dicValues, "SoftwareUpdateDownloadURI", g_strSoftwareUpdateDownloadURI)
        ' A bad value here, in SmtpPort or in a date throws to the caller. Globals assigned before
        ' that point already hold values from the file.
        g_blnAlwaysAcceptSSLCert = Boolean.Parse(ReadSetting(dicValues, "AlwaysAcceptSSLCert", g_blnAlwaysAcceptSSLCert.ToString()))
        g_strUploadEmailAddress = ReadSetting(dicValues, "UploadEmailAddress", g_strUploadEmailAddress)
        g_strUploadEmailSubject = ReadSetting(dicValues, "UploadEmailSubject", g_strUploadEmailSubject)
        g_strSmtpHost = ReadSetting(dicValues, "SmtpHost", g_strSmtpHost)
        g_intSmtpPort = Integer.Parse(ReadSetting(dicValues, "SmtpPort", g_intSmtpPort.ToString()), CultureInfo.InvariantCulture)
        g_strSmtpEmail = ReadSetting(dicValues, "SmtpEmail", g_strSmtpEmail)
        g_strSmtpUsername = ReadSetting(dicValues, "SmtpUsername", g_strSmtpUsername)
        g_strSmtpPassword = ReadSetting(dicValues, "SmtpPassword", g_strSmtpPassword)
        g_strSmtpConnectType = ReadSetting(dicValues, "SmtpConnectType", g_strSmtpConnectType)
        g_strSystemPasswordHash = ReadSetting(dicValues, "SystemPasswordHash", g_strSystemPasswordHash)
        g_strUpdatePassword = ReadSetting(dicValues, "UpdatePassword", g_strUpdatePassword)
        g_dUpdateCustomersFileDate = ReadDateSetting(dicValues, "UpdateCustomersFileDate", g_dUpdateCustomersFileDate)
        g_dUpdateProductsFileDate = ReadDateSetting(dicValues, "UpdateProductsFileDate", g_dUpdateProductsFileDate)
        g_dUpdateLastCheck = ReadDateSetting(dicValues, "UpdateLastCheck", g_dUpdateLastCheck)
    End Sub

    ''' <summary>
    ''' Writes every setting to the settings file. Also called from worker threads.
    ''' </summary>
    Public Sub WriteConfigurationData()
        ' Uses the same lock as LoadConfigurationData, so a write from a worker thread cannot
        ' interleave with a read or another write.
        SyncLock m_objConfigurationLock
            ' False means overwrite: the whole file is rewritten each time, with every setting in
            ' this fixed order.
            Using swConfig As New StreamWriter(GetConfigurationFileName(), False)
                swConfig.WriteLine("Version=" & m_strSettingsVersion)
                swConfig.WriteLine("ApplicationDataDirectory=" & g_strApplicationDataDirectory)
                swConfig.WriteLine("ApplicationBackupPath=" & g_strApplicationBackupPath)
                swConfig.WriteLine("DatabaseName=" & g_strDatabaseName)
                swConfig.WriteLine("CSVExportPath=" & g_strCSVExportPath)
                swConfig.WriteLine("AppErrorLog=" & g_strAppErrorLog)
                swConfig.WriteLine("DefaultRepCode=" & g_strDefaultRepCode)
                swConfig.WriteLine("UpdateDownloadURI=" & g_strUpdateDownloadURI)
                swConfig.WriteLine("SoftwareUpdateDownloadURI=" & g_strSoftwareUpdateDownloadURI)
                swConfig.WriteLine("AlwaysAcceptSSLCert=" & g_blnAlwaysAcceptSSLCert.ToString())
                swConfig.WriteLine("UploadEmailAddress=" & g_strUploadEmailAddress)
                swConfig.WriteLine("UploadEmailSubject=" & g_strUploadEmailSubject)
                swConfig.WriteLine("SmtpHost=" & g_strSmtpHost)
                ' The invariant culture, matched by Integer.Parse on load, keeps "25" readable on
                ' any device locale.
                swConfig.WriteLine("SmtpPort=" & g_intSmtpPort.ToString(CultureInfo.InvariantCulture))
                swConfig.WriteLine("SmtpEmail=" & g_strSmtpEmail)
                swConfig.WriteLine("SmtpUsername=" & g_strSmtpUsername)
                swConfig.WriteLine("SmtpPassword=" & g_strSmtpPassword)
                swConfig.WriteLine("SmtpConnectType=" & g_strSmtpConnectType)
                swConfig.WriteLine("SystemPasswordHash=" & g_strSystemPasswordHash)
                swConfig.WriteLine("UpdatePassword=" & g_strUpdatePassword)
                ' "o" keeps the DateTime Kind. ReadDateSetting parses with RoundtripKind, so a UTC
                ' value comes back as UTC.
                swConfig.WriteLine("UpdateCustomersFileDate=" & g_dUpdateCustomersFileDate.ToString("o", CultureInfo.InvariantCulture))
                swConfig.WriteLine("UpdateProductsFileDate=" & g_dUpdateProductsFileDate.ToString("o", CultureInfo.InvariantCulture))
                swConfig.WriteLine("UpdateLastCheck=" & g_dUpdateLastCheck.ToString("o", CultureInfo.InvariantCulture))
            End Using
        End SyncLock
    End Sub

    ''' <summary>
    ''' A new application version (or a first start) writes the settings file again, so that it
    ''' holds every setting of this version, those it lacked with their defaults.
    ''' </summary>
    Public Sub UpgradeAppSettings()
        ' A missing file leaves the stored version as "", which differs from any non-empty
        ' application version, so a first start writes the file.
        If m_strSettingsVersion = GetAppVersion() Then Exit Sub
        ' The new version is set before writing, so the file records it and the next start exits
        ' at the check above.
        m_strSettingsVersion = GetAppVersion()
        WriteConfigurationData()
    End Sub

    ''' <summary>
    ''' Only presence matters: a line "Name=" yields "" rather than the default.
    ''' </summary>
    Private Function ReadSetting(ByVal dicValues As Dictionary(Of String, String), ByVal strName As String, ByVal strDefault As String) As String
        If dicValues.ContainsKey(strName) Then Return dicValues(strName)
        Return strDefault
    End Function

    ''' <summary>
    ''' A value in an unknown format throws FormatException. A missing name returns the default,
    ''' MinValue for the update dates.
    ''' </summary>
    Private Function ReadDateSetting(ByVal dicValues As Dictionary(Of String, String), ByVal strName As String, ByVal dDefault As DateTime) As DateTime
        If Not dicValues.ContainsKey(strName) Then Return dDefault
        Return DateTime.Parse(dicValues(strName), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
    End Function

End Module
