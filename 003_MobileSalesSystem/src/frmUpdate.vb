Imports System.IO

Public Class frmUpdate
    'Selected files
    Private m_fiCustomersFile As FileInfo
    Private m_fiProductsFile As FileInfo

    'Show dialog for customers file
    Private Sub btnCustomersBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomersBrowse.Click
        'Show the dialog and get result.
        Dim dlgResult As DialogResult = ofdCsvSelect.ShowDialog()
        If dlgResult = DialogResult.OK Then
            'Grab the file path and file name
            Dim fiFile As New FileInfo(ofdCsvSelect.FileName)

            If fiFile.Exists = False Then
                MsgBox("File does not exist.", MsgBoxStyle.Critical)
            Else
                m_fiCustomersFile = fiFile
                ' The box shows only the file name. The full path stays in the FileInfo for the
                ' update.
                Me.txtCustomersFile.Text = m_fiCustomersFile.Name
                ValidateFormState()
            End If
        End If
    End Sub

    'Show dialog for products file
    Private Sub btnProductsBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductsBrowse.Click
        'Show the dialog and get result.
        Dim dlgResult As DialogResult = ofdCsvSelect.ShowDialog()
        If dlgResult = DialogResult.OK Then
            'Grab the file path and file name.
            Dim fiFile As New FileInfo(ofdCsvSelect.FileName)

            If fiFile.Exists = False Then
                MsgBox("File does not exist.", MsgBoxStyle.Critical)
            Else
                m_fiProductsFile = fiFile
                Me.txtProductsFile.Text = m_fiProductsFile.Name
                ValidateFormState()
            End If
        End If
    End Sub

    'Called when update method radio is changed
    'Enables/Disables the browse controls
    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOfflineUpdate.CheckedChanged, rbOnlineUpdate.CheckedChanged
        ' rbSoftwareUpdate is not in Handles, but it shares the panel with the other two, so
        ' checking it unchecks one of them and this handler still runs.
        Me.txtCustomersFile.Enabled = rbOfflineUpdate.Checked
        Me.btnCustomersBrowse.Enabled = rbOfflineUpdate.Checked

        Me.txtProductsFile.Enabled = rbOfflineUpdate.Checked
        Me.btnProductsBrowse.Enabled = rbOfflineUpdate.Checked

        ValidateFormState()
    End Sub

    'Checks to see if we can perform an update
    Private Sub ValidateFormState()
        ' Offline needs both files chosen. Online and software update need nothing more. Online
        ' starts checked, so OK starts enabled.
        Me.butOk.Enabled = ((rbOfflineUpdate.Checked And m_fiCustomersFile IsNot Nothing And m_fiProductsFile IsNot Nothing) Or rbOnlineUpdate.Checked = True Or rbSoftwareUpdate.Checked = True)
    End Sub

    ''' <summary>
    ''' butOk has DialogResult OK, so this form closes after the handler returns.
    ''' </summary>
    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        'Get a reference to the update form.
        Dim updateForm As New frmUpdateProgress
        If rbOfflineUpdate.Checked Then
            ' Both fields are set here, because OK is enabled for offline only once both are
            ' assigned.
            updateForm.StartLocalUpdate(m_fiCustomersFile.FullName, m_fiProductsFile.FullName)
        ElseIf rbOnlineUpdate.Checked Then
            updateForm.StartWebUpdate()
        ElseIf rbSoftwareUpdate.Checked Then
            updateForm.StartSoftwareUpdate()
        End If

        updateForm.Dispose()
        updateForm = Nothing
    End Sub
End Class
