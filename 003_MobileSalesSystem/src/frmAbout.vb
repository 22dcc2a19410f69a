Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load the application license.
        Dim lic As Licensing.LicenseInfo = Licensing.ApplicationLicense()

        'Get the license type.
        Dim licTypeMsg As String
        Dim licUserMsg As String

        ' Each case assigns both strings, so the labels below always receive a value; an empty
        ' string leaves that label blank.
        Select Case lic.Type
            Case Licensing.LicenseTypeValue.Trial
                ' DateDiff counts days from the expiry to now, which is negative while the expiry
                ' is ahead, so an expiry 10 days away gives -10 and Math.Abs shows "10 days left."
                licTypeMsg = "Trial license. " & Math.Abs(DateDiff(DateInterval.Day, lic.Expiry, Now)) & " days left."
                licUserMsg = ""
            Case Licensing.LicenseTypeValue.TrialExpired
                licTypeMsg = "TRIAL EXPIRED!"
                licUserMsg = ""
            Case Licensing.LicenseTypeValue.Limited
                licTypeMsg = "Limmited license. Expiry: " & lic.Expiry.ToShortDateString
                licUserMsg = "Licensed to " & lic.LicensedCompany
            Case Licensing.LicenseTypeValue.LimitedExpired
                licTypeMsg = "LIMMITED LICENSE EXPIRED!"
                licUserMsg = "Licensed to " & lic.LicensedCompany
            Case Licensing.LicenseTypeValue.Full
                licTypeMsg = ""
                licUserMsg = "Licensed to " & lic.LicensedCompany
            Case Licensing.LicenseTypeValue.Invalid
                licTypeMsg = "INVALID LICENSE!"
                licUserMsg = "CONTACT SOFTWARE VENDOR!"
            ' Any license type not listed above is shown as unknown.
            Case Else
                licTypeMsg = "UNKNOWN LICENSE!"
                licUserMsg = "CONTACT SOFTWARE VENDOR!"
        End Select

        'Set About Message
        Me.lblTitle.Text = "Valtatia Mobile Sales System"
        Me.lblVersion.Text = "Version " & modGeneral.GetAppVersion()
        Me.lblLicenseType.Text = licTypeMsg
        Me.lblLicenseUser.Text = licUserMsg
        Me.lblCopyright.Text = "Copyright © Valtatia Pty Ltd 2011"

    End Sub
End Class
