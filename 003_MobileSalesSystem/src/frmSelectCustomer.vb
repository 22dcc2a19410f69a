''' <summary>
''' Lets the user browse customers a page at a time, filter the list by code or by name, and pick
''' one. The pick is stored in shared g_ variables and the dialog closes with OK. Three private
''' fields hold the current mode and the captured search text. Find and Clear handlers set these
''' fields and call FillDataGrid, which counts matching rows to rebuild the page combo and then
''' loads one page of rows. The page links only move cmbPage's selection, and its
''' SelectedIndexChanged handler reloads the grid without recounting. SetPageSelectCount detaches
''' that handler while rebuilding, so a rebuild never causes a second load.
''' </summary>
Public Class frmSelectCustomer

#Region "Declarations"

    ''' <summary>
    ''' Rows per page, and also the offset multiplier, so page index 2 starts at row 200.
    ''' </summary>
    Private Const ROW_LIMIT As Integer = 100
    ''' <summary>
    ''' Chooses which count and query pair FillDataGrid uses: 0 lists all customers, 1 searches by
    ''' code, 2 searches by name.
    ''' </summary>
    Private m_intDisplayMode As Integer = 0
    ''' <summary>
    ''' The search text is captured when a Find button is clicked, so paging keeps using it even if
    ''' the text box is edited afterwards.
    ''' </summary>
    Private m_strFindCustomerCode As String = String.Empty
    Private m_strFindCustomerName As String = String.Empty

#End Region 'Declarations

#Region "Form Events"
    Private Sub frmSelectCustomer_Load(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles MyBase.Load

        FillDataGrid()

        txtCustomerCode.Focus()

    End Sub 'frmSelectCustomer_Load

#End Region 'Form Events

#Region "Control Events"

    Private Sub TextInput_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) _
       Handles txtCustomerCode.GotFocus, _
      txtCustomerName.GotFocus


        ipKeyboard.Enabled = True

    End Sub 'TextInput_GotFocus

    Private Sub TextInput_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) _
       Handles txtCustomerCode.LostFocus, _
      txtCustomerName.LostFocus
        ipKeyboard.Enabled = False

    End Sub 'TextInput_LostFocus

    Private Sub btnFindCode_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) _
      Handles btnFindCode.Click

        m_intDisplayMode = 1
        m_strFindCustomerCode = txtCustomerCode.Text
        ' Only one filter is active at a time, so the other field and its text box are cleared to
        ' match the screen.
        m_strFindCustomerName = String.Empty
        txtCustomerName.Text = String.Empty
        ' Called without an argument, so the page count is recomputed and the list restarts at
        ' page 1.
        FillDataGrid()

        ' Both clear buttons share one handler that resets everything, so they are enabled and
        ' disabled together.
        butClearCode.Enabled = True
        butClearName.Enabled = True

    End Sub 'btnFindCode_Click

    Private Sub btnFindName_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) _
     Handles btnFindName.Click


        m_intDisplayMode = 2
        m_strFindCustomerCode = String.Empty
        txtCustomerCode.Text = String.Empty
        m_strFindCustomerName = txtCustomerName.Text
        FillDataGrid()

        butClearCode.Enabled = True
        butClearName.Enabled = True

    End Sub 'btnFindName_Click

    Private Sub butClear_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) _
   Handles butClearCode.Click, butClearName.Click

        ' Mode 0 with empty search text returns to the unfiltered listing.
        m_intDisplayMode = 0
        m_strFindCustomerCode = String.Empty
        m_strFindCustomerName = String.Empty
        txtCustomerCode.Text = String.Empty
        txtCustomerName.Text = String.Empty

        FillDataGrid()

        butClearCode.Enabled = False
        butClearName.Enabled = False

    End Sub 'butClear_Click

    Private Sub dgCustomer_CurrentCellChanged(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles dgCustomer.CurrentCellChanged

        ' CurrentRowIndex is -1 when the grid has no current row, which keeps Select disabled.
        btnSelect.Enabled = (dgCustomer.CurrentRowIndex >= 0)

    End Sub 'dgCustomer_CurrentCellChanged

#End Region 'Control Events

#Region "Move Pages"

    Private Sub llStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles llStart.Click
        If cmbPage.Items.Count > 0 Then
            cmbPage.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Index changes are bounded here, and each change reloads the grid through
    ''' cmbPage_SelectedIndexChanged.
    ''' </summary>
    Private Sub llPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles llPrev.Click
        If cmbPage.Items.Count > 0 Then
            If cmbPage.SelectedIndex > 0 Then
                cmbPage.SelectedIndex -= 1
            End If
        End If
    End Sub
    Private Sub cmbPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPage.SelectedIndexChanged
        ' True skips the count query and takes the page index from the combo.
        FillDataGrid(True)
    End Sub

    Private Sub llNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles llNext.Click
        If cmbPage.Items.Count > 0 Then
            If cmbPage.SelectedIndex < cmbPage.Items.Count - 1 Then
                cmbPage.SelectedIndex += 1
            End If
        End If
    End Sub

    Private Sub llEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles llEnd.Click
        If cmbPage.Items.Count > 0 Then
            cmbPage.SelectedIndex = cmbPage.Items.Count - 1
        End If
    End Sub
#End Region 'Move Pages

    Private Sub btnSelect_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles btnSelect.Click

        ' Reads columns 0, 1 and 2 of the current row as code, name and price group; CInt throws
        ' if column 2 cannot be converted.
        g_strCurrentCustomerCode = CStr(dgCustomer.Item( _
         dgCustomer.CurrentRowIndex, _
         0))
        g_strCurrentCustomerName = CStr(dgCustomer.Item( _
         dgCustomer.CurrentRowIndex, _
         1))
        g_intCurrentCustomerPriceGroup = CInt(dgCustomer.Item( _
         dgCustomer.CurrentRowIndex, _
         2))


        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        Me.DialogResult = DialogResult.OK

    End Sub 'btnSelect_Click

#Region "Custom Functions and Subs"

    Private Sub FillDataGrid(Optional ByVal blnIgnorePageCount As Boolean = False)

        Dim dsCustomers As DataSet = Nothing
        Dim intNumPages As Integer = 0
        Dim intNumPageIndex As Integer = 0
        SetCursorWait()


        ' Otherwise the index stays 0, so a recount always loads the first page.
        If blnIgnorePageCount = True Then
            intNumPageIndex = cmbPage.SelectedIndex
        End If

        Select Case m_intDisplayMode

            '   Find All
            Case 0
                If blnIgnorePageCount = False Then
                    ' Ceiling division: 250 customers gives Int(349 / 100) = 3 pages, and 0
                    ' customers gives 0 pages.
                    intNumPages = CInt(Int((GetCustomerCount() + ROW_LIMIT - 1) / ROW_LIMIT))
                End If
                dsCustomers = GetCustomerDataSet(intNumPageIndex * ROW_LIMIT, ROW_LIMIT)

                '   Find with code
            Case 1
                If blnIgnorePageCount = False Then
                    intNumPages = CInt(Int((GetCustomerCountSearchCustomerCode(m_strFindCustomerCode) + ROW_LIMIT - 1) / ROW_LIMIT))
                End If
                dsCustomers = GetCustomerDataSetSearchCustomerCode(m_strFindCustomerCode, intNumPageIndex * ROW_LIMIT, ROW_LIMIT)


            Case 2
                If blnIgnorePageCount = False Then
                    intNumPages = CInt(Int((GetCustomerCountSearchCustomerName(m_strFindCustomerName) + ROW_LIMIT - 1) / ROW_LIMIT))
                End If
                dsCustomers = GetCustomerDataSetSearchCustomerName(m_strFindCustomerName, intNumPageIndex * ROW_LIMIT, ROW_LIMIT)
        End Select

        ' The combo is rebuilt only after a recount, so paging leaves the page list and selection
        ' as they are.
        If blnIgnorePageCount = False Then
            SetPageSelectCount(intNumPages)
        End If

        PopulateDataGrid(dsCustomers)

        UpdateBackNextState()

        SetCursorNormal()

    End Sub 'FillDataGrid()

    Private Sub SetPageSelectCount(ByVal intNumPages As Integer)
        Dim intLoop As Integer

        ' At least one page is kept, so the combo always has an entry and index 0 is valid.
        If intNumPages = 0 Then intNumPages = 1
        'reset page select combobox
        RemoveHandler cmbPage.SelectedIndexChanged, AddressOf cmbPage_SelectedIndexChanged

        cmbPage.Items.Clear()
        For intLoop = 1 To intNumPages
            cmbPage.Items.Add(intLoop)
        Next
        ' The handler is detached above, so this selection does not call FillDataGrid again.
        cmbPage.SelectedIndex = 0

        AddHandler cmbPage.SelectedIndexChanged, AddressOf cmbPage_SelectedIndexChanged

    End Sub 'SetPageSelectCount

    ''' <summary>
    ''' Binds the first table of the dataset, or clears the grid when the dataset is Nothing; Select
    ''' stays disabled until a row becomes current.
    ''' </summary>
    Private Sub PopulateDataGrid(ByRef dsCustomers As DataSet)

        Try
            'set select button to disabled
            btnSelect.Enabled = False

            If Not dsCustomers Is Nothing Then
                'Update datagrid with new dataset
                If Not dsCustomers.Tables(0) Is Nothing Then
                    dgCustomer.DataSource = dsCustomers.Tables(0)
                End If

            Else
                dgCustomer.DataSource = Nothing
            End If


            btnSelect.Enabled = False

        Catch AppExcept As Exception

            HandleException(AppExcept)

        End Try

    End Sub 'PopulateDataGrid

    ''' <summary>
    ''' With a single page (index 0, count 1), all four navigation links are disabled.
    ''' </summary>
    Private Sub UpdateBackNextState()
        llStart.Enabled = cmbPage.SelectedIndex > 0
        llPrev.Enabled = cmbPage.SelectedIndex > 0
        llNext.Enabled = cmbPage.SelectedIndex < cmbPage.Items.Count - 1
        llEnd.Enabled = cmbPage.SelectedIndex < cmbPage.Items.Count - 1
    End Sub
#End Region 'Custom Functions and Subs

End Class 'frmSelectCustomer
