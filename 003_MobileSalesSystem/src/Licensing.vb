Option Explicit On

Imports System

''' <summary>
''' These classes are shared on the server AND the mobile device
''' Do NOT edit the class on this side unless you change it on the server (it will not break every time unless you change something major)
''' </summary>
''' <remarks></remarks>
Partial Public Class Licensing

#Region "Public Class Structures"

    ''' <summary>
    ''' Possible Types of license
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum LicenseTypeValue As Byte
        Trial = 0
        TrialExpired = 1
        Limited = 2
        LimitedExpired = 3
        Full = 4
        Invalid = 5
    End Enum

    ''' <summary>
    ''' License Information Structure. Please use the methods defined here to carry out any necessary
    ''' task to your license.
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Structure LicenseInfo
        Dim Type As LicenseTypeValue
        Dim Expiry As DateTime
        Dim SoftwareName As String
        Dim DeviceSerial As String
        Dim LicensedCompany As String
        Public Sub New(ByVal Type As LicenseTypeValue, ByVal Expiry As DateTime, ByVal SoftwareName As String, ByVal DeviceSerial As String, ByVal LicensedCompany As String)
            Me.Type = Type
            Me.Expiry = Expiry
            Me.SoftwareName = SoftwareName
            Me.DeviceSerial = DeviceSerial
            Me.LicensedCompany = LicensedCompany
            ValidateLicense(Me)
        End Sub
        ''' <summary>
        ''' Read back a LicenseInfo object from the byte array written by Serialize. Throws on
        ''' Nothing or short data.
        ''' </summary>
        Public Sub New(ByVal abytData() As Byte)
            Dim intPointer As Integer
            Me.Type = CType(abytData(intPointer), LicenseTypeValue) : intPointer += 1
            Me.Expiry = New DateTime(BitConverter.ToInt64(abytData, intPointer)) : intPointer += 8
            Me.SoftwareName = ReadPacketString(abytData, intPointer)
            Me.DeviceSerial = ReadPacketString(abytData, intPointer)
            Me.LicensedCompany = ReadPacketString(abytData, intPointer)
        End Sub
        ''' <summary>
        ''' Export a LicenseInfo object to a byte array. The object is compacted, designed for
        ''' minimum storage space usage.
        ''' </summary>
        ''' <returns>Byte Array containing the Serialized Object</returns>
        ''' <remarks></remarks>
        Public Function Serialize() As Byte()
            Dim bytSoftware As Byte() = New Byte() {}
            Dim bytDevice As Byte() = New Byte() {}
            Dim bytCompany As Byte() = New Byte() {}
            If Not SoftwareName Is Nothing Then
                bytSoftware = System.Text.Encoding.ASCII.GetBytes(SoftwareName)
            End If
            If Not DeviceSerial Is Nothing Then
                bytDevice = System.Text.Encoding.ASCII.GetBytes(DeviceSerial)
            End If
            If Not LicensedCompany Is Nothing Then
                bytCompany = System.Text.Encoding.ASCII.GetBytes(LicensedCompany)
            End If


            Dim intPointer As Integer
            Dim intPacketSize As Integer
            intPacketSize = 9 + (1 + bytSoftware.Length) + (1 + bytDevice.Length) + (1 + bytCompany.Length)
            Dim bytData(intPacketSize - 1) As Byte
            bytData(intPointer) = CType(Me.Type, Byte) : intPointer += 1
            Array.Copy(BitConverter.GetBytes(Me.Expiry.Ticks), 0, bytData, intPointer, 8) : intPointer += 8
            bytData(intPointer) = CType(bytSoftware.Length, Byte) : intPointer += 1
            Array.Copy(bytSoftware, 0, bytData, intPointer, bytSoftware.Length) : intPointer += bytSoftware.Length
            bytData(intPointer) = CType(bytDevice.Length, Byte) : intPointer += 1
            Array.Copy(bytDevice, 0, bytData, intPointer, bytDevice.Length) : intPointer += bytDevice.Length
            bytData(intPointer) = CType(bytCompany.Length, Byte) : intPointer += 1
            Array.Copy(bytCompany, 0, bytData, intPointer, bytCompany.Length) : intPointer += bytCompany.Length
            Return bytData
        End Function
        ''' <summary>
        ''' Returns if the License is valid based on the current License Information
        ''' </summary>
        ''' <value> </value>
        ''' <returns>Boolean to check if the license is valid (unexpired)</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property LicenseValid() As Boolean
            Get
                If Me.Type = Licensing.LicenseTypeValue.LimitedExpired Or Me.Type = Licensing.LicenseTypeValue.TrialExpired Then Return False
                If Me.Type = Licensing.LicenseTypeValue.Invalid Then Return False
                If Me.Type < 0 Or Me.Type > 4 Then Return False
                If Not Me.SoftwareName = Reflection.Assembly.GetExecutingAssembly.GetName.Name Then Return False
                Return True
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' License request. Contains basic information for the purposes of generating the request
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Structure LicenseRequest
        Dim CurrentDateTime As System.DateTime
        Dim SoftwareName As String
        Dim DeviceSerial As String
        Public Sub New(ByVal CurrentDateTime As System.DateTime, ByVal SoftwareName As String, ByVal DeviceSerial As String)
            Me.CurrentDateTime = CurrentDateTime
            Me.SoftwareName = SoftwareName
            Me.DeviceSerial = DeviceSerial
        End Sub
        ''' <summary>
        ''' Read back a LicenseRequest object from the byte array written by Serialize. Throws on
        ''' Nothing or short data.
        ''' </summary>
        Public Sub New(ByVal abytData() As Byte)
            Dim intPointer As Integer
            Me.CurrentDateTime = New DateTime(BitConverter.ToInt64(abytData, intPointer)) : intPointer += 8
            Me.SoftwareName = ReadPacketString(abytData, intPointer)
            Me.DeviceSerial = ReadPacketString(abytData, intPointer)
        End Sub
        Public Function Serialize() As Byte()
            Dim bytSoftware As Byte() = New Byte() {}
            Dim bytDevice As Byte() = New Byte() {}
            If Not Me.SoftwareName Is Nothing Then bytSoftware = System.Text.ASCIIEncoding.ASCII.GetBytes(Me.SoftwareName)
            If Not Me.DeviceSerial Is Nothing Then bytDevice = System.Text.ASCIIEncoding.ASCII.GetBytes(Me.DeviceSerial)

            'Create a byte array to hold the key information to be send out
            'The Key information is fully packetable/seriable based on this.
            Dim intPointer As Integer

            'Current Date/Time + Software Name Length + Device Serial Number Length


            Dim intPackettSize As Integer
            intPackettSize = 8 + (1 + bytSoftware.Length) + (1 + bytDevice.Length)
            Dim bytData(intPackettSize - 1) As Byte

            System.Array.Copy(BitConverter.GetBytes(Me.CurrentDateTime.Ticks), 0, bytData, intPointer, 8)

            intPointer = 8
            bytData(intPointer) = CType(bytSoftware.Length, Byte)
            intPointer += 1
            System.Array.Copy(bytSoftware, 0, bytData, intPointer, bytSoftware.Length)
            intPointer += bytSoftware.Length

            bytData(intPointer) = CType(bytDevice.Length, Byte)
            intPointer += 1
            System.Array.Copy(bytDevice, 0, bytData, intPointer, bytDevice.Length)
            intPointer += bytDevice.Length

            Return bytData
        End Function
    End Structure

    ''' <summary>
    ''' Read one length-prefixed ASCII string of a serialized packet and move the pointer past it
    ''' </summary>
    Private Shared Function ReadPacketString(ByVal abytData() As Byte, ByRef intPointer As Integer) As String
        Dim intLength As Integer = abytData(intPointer)
        Dim strValue As String = System.Text.Encoding.ASCII.GetString(abytData, intPointer + 1, intLength)
        intPointer += 1 + intLength
        Return strValue
    End Function

#End Region

End Class
