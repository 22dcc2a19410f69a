' Lets the user pick an unfinished sale from a grid, either all of them on open or those matching
' a typed customer code. It then copies that sale's type, rep, customer code, customer name and
' price group into global variables and closes with OK. Both lookups fill the grid through
' PopulateDG, which turns off Select until a grid row becomes current.
Option Strict Off
Option Explicit On
Public Class frmSelectIncompleteSale

    Private Sub frmSelectIncompleteSale_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call modGeneral.SetCursorWait()

        ' ----- Populate the grid with the incomplete sales.
        Call PopulateDG(modBusinessLayer.GetIncompleteSalesDataSet())

        Call modGeneral.SetCursorNormal()
        txtCustomerCode.Focus()

    End Sub

    Private Sub PopulateDG(ByVal dsSales As DataSet)

        Try

            ' Select stays off after every refill until CurrentCellChanged enables it.
            btnSelect.Enabled = False

            If Not dsSales Is Nothing Then
                ' ----- Set the grid with the sale data.
                If Not dsSales.Tables(0) Is Nothing Then
                    dgCustomer.DataSource = dsSales.Tables(0)
                Else
                    ' Leaving here keeps whatever the grid showed before.
                    Exit Sub
                End If
            Else
                ' A missing dataset clears the grid.
                dgCustomer.DataSource = Nothing
            End If


        Catch Ex As Exception
            HandleException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 of the current grid row is read as the sale ID and stored globally before the sale
    ''' details are fetched.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' ----- Populate global variable with the selected Sale ID

        g_lngCurrentSaleID = CType(dgCustomer.Item(dgCustomer.CurrentRowIndex, 0), Long)

        ' Get all current sale details based on this ID
        Dim dr As DataRow

        ' Sale type, rep and customer code come from the first row of the first table returned for
        ' that ID.
        Dim ds As DataSet = GetSaleDataSetBySaleID(g_lngCurrentSaleID)
        dr = ds.Tables(0).Rows(0)

        g_strCurrentSaleType = dr.Item("SaleType")
        g_strCurrentRepCode = dr.Item("SaleRepCode")
        g_strCurrentCustomerCode = dr.Item("SaleCustomerCode")

        dr = Nothing

        Dim dsCustomers As DataSet = GetCustomerDataSetByCustomerCode(g_strCurrentCustomerCode)

        If dsCustomers Is Nothing OrElse dsCustomers.Tables.Count = 0 OrElse dsCustomers.Tables(0).Rows.Count = 0 Then
            ' The sale globals are already overwritten at this point, but the dialog stays open
            ' without an OK result.
            MsgBox("Customer not found. Cannot continue", MsgBoxStyle.Exclamation, "Customer Error")
            Exit Sub
        End If

        Dim drCustomer As DataRow = dsCustomers.Tables(0).Rows(0)

        g_strCurrentCustomerName = drCustomer.Item("CustomerName")
        g_intCurrentCustomerPriceGroup = drCustomer.Item("CustomerPriceGroup")

        drCustomer = Nothing

        ' Setting DialogResult to OK closes the dialog and tells the caller the globals now
        ' describe the chosen sale.
        DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    Private Sub btnFindCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindCode.Click
        Call modGeneral.SetCursorWait()

        ' ----- Populate the grid with the incomplete sales for the customer code.
        Call PopulateDG(modBusinessLayer.GetIncompleteSalesDataSetSearchCustomerCode(txtCustomerCode.Text))

        Call modGeneral.SetCursorNormal()

    End Sub

    Private Sub TextInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomerCode.GotFocus
        ' The input panel is on only while the customer code box has focus.
        ipKeyboard.Enabled = True
    End Sub

    Private Sub TextInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomerCode.LostFocus
        ipKeyboard.Enabled = False
    End Sub

    Private Sub dgCustomer_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCustomer.CurrentCellChanged
        ' A current row index of zero or more is required, since btnSelect_Click reads the sale ID
        ' from that row.
        btnSelect.Enabled = dgCustomer.CurrentRowIndex >= 0
    End Sub
End Class
