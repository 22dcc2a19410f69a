''' <summary>
''' Collects a customer, sale type and rep code, then starts a sale by passing them to CreateNewSale
''' through shared globals. The rep code is prefilled on load, and the customer comes from a
''' selection dialog. Every text change re-checks all three fields to enable the begin button. The
''' on-screen keyboard is on only while sale type or rep code has focus.
''' </summary>
Public Class frmNewSale

    Private Sub frmNewSale_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtRepCode.Text = g_strDefaultRepCode
    End Sub

    Private Sub Event_TextInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaleType.GotFocus, txtRepCode.GotFocus
        ipKeyboard.Enabled = True
    End Sub

    Private Sub Event_TextInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaleType.LostFocus, txtRepCode.LostFocus
        ipKeyboard.Enabled = False
    End Sub

    Private Sub Event_InputsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomer.TextChanged, txtSaleType.TextChanged, txtRepCode.TextChanged
        Me.btnBeginSale.Enabled = ValidateInput()
    End Sub

    Private Sub btnCustomerBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomerBrowse.Click
        Dim frmTemp As New frmSelectCustomer
        If frmTemp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The dialog returns its choice through g_strCurrentCustomerCode, which is read only
            ' when it closes with OK.
            Me.txtCustomer.Text = g_strCurrentCustomerCode
        End If
        frmTemp.Dispose()
        frmTemp = Nothing
    End Sub

    Private Sub btnBeginSale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginSale.Click
        g_strCurrentSaleType = txtSaleType.Text
        ' The rep code is stored upper-cased, while the sale type is kept as typed.
        g_strCurrentRepCode = txtRepCode.Text.ToUpper
        ' The customer comes from the global set by the dialog, not from txtCustomer.Text.
        g_lngCurrentSaleID = CreateNewSale(g_strCurrentCustomerCode, g_strCurrentSaleType, g_strCurrentRepCode)
    End Sub

    Private Function ValidateInput() As Boolean
        ' And evaluates all three checks, and whitespace-only text counts as filled.
        Return Me.txtCustomer.Text.Length > 0 And Me.txtRepCode.Text.Length > 0 And Me.txtSaleType.TextLength > 0
    End Function

End Class
