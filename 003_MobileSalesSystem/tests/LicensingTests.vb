Imports Microsoft.Win32

Public Class LicensingTests
    Inherits TestFolders

    Private Const SOFTWARE_NAME As String = "MobileSalesSystem"

    ' Writes a licence into the registry as one made elsewhere would stand there.
    Private Shared Sub StoreLicense(ByVal liLicense As Licensing.LicenseInfo)
        ' CreateSubKey opens the key or creates it. The value is the encrypted serialized licence,
        ' the form LoadLicense reads back.
        Using rkKey As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Valtatia\Software Registrations")
            rkKey.SetValue(SOFTWARE_NAME, Licensing.EncryptData(liLicense.Serialize()))
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartMakesA30DayTrialThatLoadsBack()
        ' An ArgumentException from DeleteLicense is ignored, so the test goes on whether or not a
        ' licence was stored.
        Try
            Licensing.DeleteLicense(SOFTWARE_NAME)
        Catch ex As ArgumentException
        End Try

        ' With no stored licence, ApplicationLicense produces a valid trial that expires 30 days
        ' on. The lower bound of the range allows for the time between its creation and the check.
        Dim liTrial As Licensing.LicenseInfo = Licensing.ApplicationLicense()
        Assert.Equal(Licensing.LicenseTypeValue.Trial, liTrial.Type)
        Assert.True(liTrial.LicenseValid)
        Assert.InRange(liTrial.Expiry, Now.AddDays(29.9), Now.AddDays(30))

        ' Reading the licence back shows that ApplicationLicense stored the trial, tied to this
        ' device's serial.
        Dim liLoaded As Licensing.LicenseInfo = Licensing.LoadLicense()
        Assert.Equal(Licensing.LicenseTypeValue.Trial, liLoaded.Type)
        Assert.Equal(liTrial.Expiry, liLoaded.Expiry)
        Assert.Equal(Licensing.GetDeviceSerial(), liLoaded.DeviceSerial)
    End Sub

    <Fact>
    Public Sub ExpiredTrialAndOtherDeviceLicenceDoNotPass()
        ' Starting from Nothing and then setting fields works only because LicenseInfo is a
        ' structure, so Nothing gives a zeroed value rather than a null reference.
        Dim liExpired As Licensing.LicenseInfo = Nothing
        liExpired.Type = Licensing.LicenseTypeValue.Trial
        ' A trial that expired a day ago on this device loads as TrialExpired and is not valid.
        liExpired.Expiry = Now.AddDays(-1)
        liExpired.SoftwareName = SOFTWARE_NAME
        liExpired.DeviceSerial = Licensing.GetDeviceSerial()
        StoreLicense(liExpired)
        Dim liLoaded As Licensing.LicenseInfo = Licensing.LoadLicense()
        Assert.Equal(Licensing.LicenseTypeValue.TrialExpired, liLoaded.Type)
        Assert.False(liLoaded.LicenseValid)

        ' A full licence made for another device serial loads as Invalid on this one.
        StoreLicense(Licensing.GenerateFullLicense(New Licensing.LicenseRequest(Now, SOFTWARE_NAME, "OTHER-DEVICE"), "Company"))
        liLoaded = Licensing.ApplicationLicense()
        Assert.Equal(Licensing.LicenseTypeValue.Invalid, liLoaded.Type)
        Assert.False(liLoaded.LicenseValid)
    End Sub

    <Fact>
    Public Sub EncodedLicenceAndRequestDecodeBackAndShortDataThrows()
        Dim liLicense As Licensing.LicenseInfo = Licensing.GenerateFullLicense(New Licensing.LicenseRequest(Now, SOFTWARE_NAME, "SERIAL1"), "Company")
        Dim liDecoded As Licensing.LicenseInfo = Licensing.DecodeLicense(Licensing.EncodeLicense(liLicense))
        Assert.Equal(liLicense.Type, liDecoded.Type)
        ' A full licence decodes with Expiry set to DateTime.MaxValue.
        Assert.Equal(DateTime.MaxValue, liDecoded.Expiry)
        Assert.Equal(SOFTWARE_NAME, liDecoded.SoftwareName)
        Assert.Equal("SERIAL1", liDecoded.DeviceSerial)
        Assert.Equal("Company", liDecoded.LicensedCompany)

        Dim lrRequest As New Licensing.LicenseRequest(New DateTime(2011, 5, 6, 7, 8, 9), SOFTWARE_NAME, "SERIAL1")
        Dim lrDecoded As Licensing.LicenseRequest = Licensing.DecodeRequest(Licensing.EncodeRequest(lrRequest))
        Assert.Equal(lrRequest.CurrentDateTime, lrDecoded.CurrentDateTime)
        Assert.Equal(SOFTWARE_NAME, lrDecoded.SoftwareName)
        Assert.Equal("SERIAL1", lrDecoded.DeviceSerial)

        Dim abytShort() As Byte = liLicense.Serialize()
        ' The new upper bound of Length-3 drops the last two bytes. The constructor must reject
        ' this truncated data, and Nothing as well.
        ReDim Preserve abytShort(abytShort.Length - 3)
        Assert.ThrowsAny(Of Exception)(Function() New Licensing.LicenseInfo(abytShort))
        Assert.ThrowsAny(Of Exception)(Function() New Licensing.LicenseInfo(CType(Nothing, Byte())))
    End Sub

End Class
