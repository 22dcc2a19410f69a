Option Explicit On

Imports System
Imports Microsoft.Win32

''' <summary>
''' These classes are shared on the server AND the mobile device
''' Do NOT edit the class on this side unless you change it on the server (it will not break every time unless you change something major)
''' This class generates a device serial and saves/loads licenses/license requests
''' </summary>
''' <remarks></remarks>
Partial Public Class Licensing

#Region "Private Class constants/members"

    Private Const TRIAL_PERIOD_DAYS As Integer = 30

    Private Shared m_abytKey() As Byte = New Byte() {1, 2, 3, 4, 5, 6, 7, 8} '<- Do NOT change
    Private Shared m_abytIV() As Byte = New Byte() {8, 7, 6, 5, 4, 3, 2, 1}
    Private Shared m_cspCipher As System.Security.Cryptography.SymmetricAlgorithm = New System.Security.Cryptography.DESCryptoServiceProvider()

    Private Sub New()
    End Sub

#End Region

#Region "License generation methods (Generally only run on the server)"

    ''' <summary>
    ''' This function generates a license request based on the current application name and device
    ''' properties
    ''' </summary>
    ''' <returns>LicenseRequest type</returns>
    ''' <remarks></remarks>
    Public Shared Function GenerateLicensingRequest() As LicenseRequest
        Dim strSoftwareName As String = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        Dim strDeviceSerial As String = Licensing.GetDeviceSerial
        Return GenerateLicensingRequest(strSoftwareName, strDeviceSerial)
    End Function
    Public Shared Function GenerateLicensingRequest(ByVal strSoftwareName As String) As LicenseRequest
        Dim strDeviceSerial As String = Licensing.GetDeviceSerial
        Return GenerateLicensingRequest(strSoftwareName, strDeviceSerial)
    End Function
    Public Shared Function GenerateLicensingRequest(ByVal strSoftwareName As String, ByVal strDeviceSerial As String) As LicenseRequest
        Return New LicenseRequest(Now, strSoftwareName, strDeviceSerial)
    End Function

    ''' <summary>
    ''' This function generates a trial license based on your application name and device properties
    ''' </summary>
    ''' <returns>LicenseInfo trial license</returns>
    ''' <remarks></remarks>
    Public Shared Function GenerateTrialLicense() As LicenseInfo
        Dim strSoftwareName As String = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        Dim strDeviceSerial As String = Licensing.GetDeviceSerial
        Return GenerateTrialLicense(strSoftwareName, strDeviceSerial)
    End Function
    Public Shared Function GenerateTrialLicense(ByVal strSoftwareName As String) As LicenseInfo
        Dim strDeviceSerial As String = Licensing.GetDeviceSerial
        Return GenerateTrialLicense(strSoftwareName, strDeviceSerial)
    End Function
    Public Shared Function GenerateTrialLicense(ByVal strSoftwareName As String, ByVal strDeviceSerial As String) As LicenseInfo
        Return New LicenseInfo(LicenseTypeValue.Trial, Now.AddDays(TRIAL_PERIOD_DAYS), strSoftwareName, strDeviceSerial, "Trial")
    End Function

    ''' <summary>
    ''' Generate a full license from the specified request
    ''' </summary>
    ''' <param name="lrRequest">License request generated from device</param>
    ''' <param name="strLicensedCompany"></param>
    ''' <returns></returns>
    ''' <remarks>Do not include any spaces or special characters for the LicensedCompany, only ASCII characters</remarks>
    Public Shared Function GenerateFullLicense(ByVal lrRequest As LicenseRequest, ByVal strLicensedCompany As String) As LicenseInfo
        Return New LicenseInfo(LicenseTypeValue.Full, DateTime.MaxValue, lrRequest.SoftwareName, lrRequest.DeviceSerial, strLicensedCompany)
    End Function

#End Region

#Region "License saving/loading from registry"

    ''' <summary>
    ''' This method makes sure that the license loaded is valid, conforms to the current version of the software running
    ''' and to the current name of the executing assembly. Then, it installs that license into the registry for use on the
    ''' next loads.
    ''' </summary>
    ''' <param name="liLicense"></param>
    ''' <remarks></remarks>
    Public Shared Sub InstallLicense(ByVal liLicense As LicenseInfo)
        ValidateLicense(liLicense)
        SaveLicense(liLicense)
    End Sub

    ''' <summary>
    ''' Load the appropriate license for the specified application name 
    ''' </summary>
    ''' <returns>LicenseInfo if valid license is found, or generates a trial license if not found</returns>
    ''' <remarks></remarks>
    Public Shared Function ApplicationLicense() As LicenseInfo
        Try
            Dim liLoaded As LicenseInfo = LoadLicense()
            Return liLoaded
        Catch
            ' Unable to load
            Dim liInstallTrial As LicenseInfo = GenerateTrialLicense()
            SaveLicense(liInstallTrial)
            Return liInstallTrial
        End Try
    End Function

    ''' <summary>
    ''' Return a string form of the handed license info object by Base64 encoding the byte array output from the encrypted serialized LicenseInfo object
    ''' </summary>
    ''' <param name="liLicense">Input License Object</param>
    ''' <returns>Base64 encoded form of the encrypted serialized object</returns>
    ''' <remarks></remarks>
    Public Shared Function EncodeLicense(ByVal liLicense As LicenseInfo) As String
        Return System.Convert.ToBase64String(EncryptData(liLicense.Serialize()))
    End Function

    ''' <summary>
    ''' Return a string form of the handed license request object by Base64 encoding the byte array output from the encrypted serialized LicenseRequest object
    ''' </summary>
    ''' <param name="lrRequest">Input LicenseRequest Object</param>
    ''' <returns>Base64 encoded form of the encrypted serialized object</returns>
    ''' <remarks></remarks>
    Public Shared Function EncodeRequest(ByVal lrRequest As LicenseRequest) As String
        Return System.Convert.ToBase64String(EncryptData(lrRequest.Serialize()))
    End Function

    ''' <summary>
    ''' Return a license info object based on the encoded string in base64 by decrypting and deserializing the data
    ''' </summary>
    ''' <param name="strLicense">Base64 encoded form of the encrypted serialized object</param>
    ''' <returns>LicenseInfo type</returns>
    ''' <remarks></remarks>
    Public Shared Function DecodeLicense(ByVal strLicense As String) As LicenseInfo
        Return New LicenseInfo(DecryptData(System.Convert.FromBase64String(strLicense)))
    End Function

    ''' <summary>
    ''' Return a license request object based on the encoded string in base64 by decrypting and deserializing the data
    ''' </summary>
    ''' <param name="strRequest">Base64 encoded form of the encrypted serialized object</param>
    ''' <returns>LicenseRequest type</returns>
    ''' <remarks></remarks>
    Public Shared Function DecodeRequest(ByVal strRequest As String) As LicenseRequest
        Return New LicenseRequest(DecryptData(System.Convert.FromBase64String(strRequest)))
    End Function

    ''' <summary>
    ''' Load a license based on the executing assembly's name
    ''' </summary>
    ''' <returns>LicenseInfo type</returns>
    ''' <remarks></remarks>
    Public Shared Function LoadLicense() As LicenseInfo
        Return LoadLicense(Reflection.Assembly.GetExecutingAssembly().GetName().Name)
    End Function
    ''' <summary>
    ''' Load a license based on the specified software name
    ''' </summary>
    ''' <param name="strSoftwareName">Specifies the Software Name for the Registry Location to look at</param>
    ''' <returns>LicenseInfo type</returns>
    ''' <remarks></remarks>
    Public Shared Function LoadLicense(ByVal strSoftwareName As String) As LicenseInfo
        Dim abytLicense As Byte() = Nothing

        Dim SubKey As Microsoft.Win32.RegistryKey
        Dim objGetValue As Object
        Dim newVal As Licensing.LicenseInfo
        SubKey = Registry.LocalMachine.CreateSubKey("Software\Valtatia\Software Registrations")
        objGetValue = SubKey.GetValue(strSoftwareName)
        If Not objGetValue Is Nothing And TypeOf objGetValue Is Byte() Then
            abytLicense = CType(objGetValue, Byte())
            newVal = New Licensing.LicenseInfo(DecryptData(abytLicense))
        Else
            Throw New System.Exception("Cannot find license in registry.")
        End If
        SubKey.Close()
        ValidateLicense(newVal)
        Return newVal
    End Function

    ''' <summary>
    ''' Saves a license into the system registry
    ''' </summary>
    ''' <param name="liLicense">Input License Object</param>
    ''' <returns>Boolean status</returns>
    ''' <remarks></remarks>
    Public Shared Function SaveLicense(ByVal liLicense As LicenseInfo) As Boolean
        ValidateLicense(liLicense)
        Dim SubKey As Microsoft.Win32.RegistryKey
        SubKey = Registry.LocalMachine.CreateSubKey("Software\Valtatia\Software Registrations")
        SubKey.SetValue(liLicense.SoftwareName, EncryptData(liLicense.Serialize()))
        SubKey.Close()
        Return True
    End Function

    ''' <summary>
    ''' Return a list of all licenses currently on the system
    ''' </summary>
    ''' <returns>List(Of LicenseInfo) structure containing all registered licenses</returns>
    ''' <remarks></remarks>
    Public Shared Function EnumLicenses() As List(Of LicenseInfo)
        Dim ltReturns As New List(Of LicenseInfo)
        Dim abytLicense As Byte() = Nothing
        Dim SubKey As Microsoft.Win32.RegistryKey
        Dim objGetValue As Object
        Dim strSoftwareName As String
        Dim newVal As Licensing.LicenseInfo
        SubKey = Registry.LocalMachine.CreateSubKey("Software\Valtatia\Software Registrations")
        For Each strSoftwareName In SubKey.GetValueNames()
            objGetValue = SubKey.GetValue(strSoftwareName)
            If Not objGetValue Is Nothing And TypeOf objGetValue Is Byte() Then
                abytLicense = CType(objGetValue, Byte())
                newVal = New Licensing.LicenseInfo(DecryptData(abytLicense))
                ltReturns.Add(newVal)
            Else
                Throw New System.Exception("Cannot find license in registry.")
            End If
        Next
        SubKey.Close()
        Return ltReturns
    End Function

    ''' <summary>
    ''' Delete a license in the registry based on the specified Software Name
    ''' </summary>
    ''' <param name="strSoftwareName">Specified Software Name string</param>
    ''' <remarks></remarks>
    Public Shared Sub DeleteLicense(ByVal strSoftwareName As String)
        Dim SubKey As Microsoft.Win32.RegistryKey
        SubKey = Registry.LocalMachine.CreateSubKey("Software\Valtatia\Software Registrations")
        SubKey.DeleteValue(strSoftwareName)
        SubKey.Close()
    End Sub

    ''' <summary>
    ''' A check to see if the key is still valid
    ''' </summary>
    ''' <param name="liLicense">Input License Object</param>
    ''' <remarks></remarks>
    Private Shared Sub ValidateLicense(ByRef liLicense As LicenseInfo, Optional ByVal blnEnableSave As Boolean = False) 'Set save to nothing as default for better security
        Select Case liLicense.Type
            Case LicenseTypeValue.Trial
                If liLicense.Expiry <= Now Then
                    'Expired
                    liLicense.Type = LicenseTypeValue.TrialExpired
                    If blnEnableSave Then SaveLicense(liLicense)
                    Exit Sub
                End If
            Case LicenseTypeValue.Limited
                If liLicense.Expiry <= Now Then
                    'Expired
                    liLicense.Type = LicenseTypeValue.LimitedExpired
                    If blnEnableSave Then SaveLicense(liLicense)
                    Exit Sub
                End If
        End Select
        If liLicense.DeviceSerial <> GetDeviceSerial() Then liLicense.Type = LicenseTypeValue.Invalid
    End Sub


#End Region

#Region "Common (Shared) Public functions with methods of retrieving information off the system"

    ''' <summary>
    ''' Encrypt a byte array
    ''' </summary>
    ''' <param name="abytData">Input byte array to encrypt</param>
    ''' <returns>Output encrypted byte array</returns>
    ''' <remarks></remarks>
    Public Shared Function EncryptData(ByVal abytData() As Byte) As Byte()
        Try
            m_cspCipher.Key = m_abytKey
            m_cspCipher.IV = m_abytIV
            Dim transform As System.Security.Cryptography.ICryptoTransform = _
            m_cspCipher.CreateEncryptor()
            Dim abyt() As Byte = transform.TransformFinalBlock( _
            abytData, 0, abytData.Length)
            transform.Dispose()
            transform = Nothing
            Return abyt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Decrypt a byte array
    ''' </summary>
    ''' <param name="abytData">Input byte array to decrypt</param>
    ''' <returns>Output decrypted byte array</returns>
    ''' <remarks></remarks>
    Public Shared Function DecryptData(ByVal abytData() As Byte) As Byte()
        Try
            m_cspCipher.Key = m_abytKey
            m_cspCipher.IV = m_abytIV
            Dim transform As System.Security.Cryptography.ICryptoTransform = _
            m_cspCipher.CreateDecryptor()
            Dim abyt() As Byte = transform.TransformFinalBlock( _
            abytData, 0, abytData.Length)
            transform.Dispose()
            transform = Nothing
            Return abyt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Retrieve a Device Serial Number
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDeviceSerial() As String
        Dim strDeviceSerial As String
        strDeviceSerial = Nothing

        If strDeviceSerial Is Nothing Then 'Datalogic Method
            Try
                Dim strTempVal As String = ""
                Using ddevice As New datalogic.device.Device()

                    ddevice.GetSerialNumber(strTempVal)
                    If Not strTempVal Is Nothing Then
                        strTempVal = strTempVal.Trim
                        If strTempVal.Length > 0 Then strDeviceSerial = strTempVal
                    End If
                End Using
            Catch
            End Try
        End If

        If strDeviceSerial Is Nothing Then
            Try 'Honeywell
                'Retrieve Device Serial Number
                Dim payload As String = "<Subsystem Name=""SS_Client""><Group Name=""Identity""><Field Name=""UniqueID"" /></Group></Subsystem>"
                Dim response As New System.Text.StringBuilder(1024)
                Dim response_sz As Integer = 1024
                Dim itcss As New Intermec.DeviceManagement.SmartSystem.ITCSSApi
                Dim itcss_result As UInt32
                itcss_result = itcss.Get(payload, response, response_sz, 0)

                If (itcss_result = Intermec.DeviceManagement.SmartSystem.ITCSSErrors.E_SS_SUCCESS) Then
                    ' Parse the XML response
                    Dim doc As New System.Xml.XmlDocument
                    doc.XmlResolver = Nothing
                    doc.LoadXml("<?xml version=""1.0""?><response>" + response.ToString() + "</response>")
                    Dim mynode = doc.DocumentElement.SelectSingleNode( _
                    "Subsystem[@Name=""SS_Client""]/Group[@Name=""Identity""]" + _
                    "/Field[@Name=""UniqueID""]/text()")
                    Dim myval As String = mynode.Value
                    strDeviceSerial = myval
                End If
            Catch ex As Exception
            End Try
        End If

        If strDeviceSerial Is Nothing Then
            Try 'Generic Embedded

                Dim strTempVal As String = HandHeldProducts.Embedded.Utility.UtilMethods.GetSerialNumber
                If Not strTempVal Is Nothing AndAlso strTempVal.Length > 0 Then strDeviceSerial = strTempVal
            Catch ex As Exception

            End Try
        End If

        If strDeviceSerial Is Nothing Then 'Standard. Replace this as you see fit
            Dim intBufferSize As Integer
            Dim bytIDData As Byte() = System.Text.Encoding.ASCII.GetBytes("^@Valtatia Licensing@^")

            Dim intRetVal As Integer = GetDeviceUniqueID(bytIDData, bytIDData.Length, 1, Nothing, intBufferSize)

            Dim bytReturn(intBufferSize - 1) As Byte
            intRetVal = GetDeviceUniqueID(bytIDData, bytIDData.Length, 1, bytReturn, intBufferSize)
            strDeviceSerial = "WINMO_" & BitConverter.ToString(bytReturn).Replace("-", "")
        End If

        Return strDeviceSerial
    End Function

    ''' <summary>
    ''' Use API to return Device ID for unique application ID
    ''' </summary>
    ''' <param name="abytApplicationData">App specific identifier, use the following in each application so you always generate the same ID</param>
    ''' <param name="cbApplicationData">bytAppIDData.Length</param>
    ''' <param name="dwDeviceIDVersion">Depreciated</param>
    ''' <param name="abytDeviceIDOutput">Input Nothing on first call, create a byte array of the appropriate length passed as cbDeviceIDOutput below</param>
    ''' <param name="pcbDeviceIDOutput">Input 0 on first call, then buffer sized used after first call</param>
    ''' <returns>0 on success, Non-Zero on failure.  
    ''' Property is only retrieved if the buffer used matches the appropriate size.
    ''' If the buffer is too small, the call will fail and pcbDeviceIDOutput will return
    ''' the appropriate buffer size.</returns>
    ''' <remarks>Requires the library coredll.dll to be imported into your project</remarks>
    Private Declare Function GetDeviceUniqueID Lib "coredll.dll" (
    <System.Runtime.InteropServices.MarshalAs(
    System.Runtime.InteropServices.UnmanagedType.LPArray)> ByVal abytApplicationData() As Byte,
    ByVal cbApplicationData As Int32, ByVal dwDeviceIDVersion As Int32,
    <System.Runtime.InteropServices.MarshalAs(
    System.Runtime.InteropServices.UnmanagedType.LPArray)> ByVal abytDeviceIDOutput() As Byte,
    ByRef pcbDeviceIDOutput As Int32) As Int32
#End Region

End Class
