''' <summary>
''' Startup order matters: the database is restored before its schema is checked, the backup is
''' taken after any upgrade, and configuration is cached before settings are upgraded.
''' </summary>
Public Module modMain

    ''' <summary>
    ''' Application entry point.
    ''' </summary>
    Public Sub Main()

        'Initialise the applicaiton.
        Try
            'Get the application license
            Dim lic As Licensing.LicenseInfo = Licensing.ApplicationLicense()
            ' Only these three types stop startup; any other type continues even when LicenseValid
            ' is false.
            If Not lic.LicenseValid Then
                Select Case lic.Type
                    Case Licensing.LicenseTypeValue.Invalid
                        MsgBox("The license for this software is invalid. Please contact your software provider.", MsgBoxStyle.Critical, "Mobile Sales System")
                        Exit Sub
                    Case Licensing.LicenseTypeValue.LimitedExpired
                        MsgBox("The license period for this software has expired. Please contact your software provider for extended licensing options.", MsgBoxStyle.Critical, "Mobile Sales System")
                        Exit Sub
                    Case Licensing.LicenseTypeValue.TrialExpired
                        MsgBox("The trial period for this software has expired. Please contact your software provider for licensing options.", MsgBoxStyle.Critical, "Mobile Sales System")
                        Exit Sub
                End Select
            End If

            'Set mouse cursor to wait cursor.
            modGeneral.SetCursorWait()

            'Load the configuration data into cache.
            modConfiguration.LoadConfigurationData()

            'Check file structure.
            modFilesPaths.CheckAppFileStructure()

            'Resotre application database.
            modDatabase.RestoreDatabase()

            'Check the database schema and make any necessary upgrades.
            modDatabase.CreateDatabase()

            'Backup application database.
            modDatabase.BackupDatabase()

            'Upgrade the application settings if new application version.
            modConfiguration.UpgradeAppSettings()

            'Start a new application form.
            System.Windows.Forms.Application.Run(New frmMain())

        Catch ex As Exception
            ' An exception from any startup step or from the main form lands here with the wait
            ' cursor still set, so reset it before reporting.
            modGeneral.SetCursorNormal()
            modErrorHandling.HandleException(ex)
        End Try

    End Sub

End Module
