' A product picker dialog that pages product rows into a grid, 100 rows per page, showing either
' all products or only those found for a typed product code. The Find and Clear buttons set the
' display mode and search code, then rebuild the page list from a fresh count. The page combo and
' the four navigation links only change the combo's selected index, and its change handler reloads
' just that page. Selecting a row stores its first column in g_lngCurrentProductID and closes the
' dialog with OK.
Imports System.Data.SqlServerCe
Public Class frmSelectProduct
    Inherits System.Windows.Forms.Form
    Private Const ROW_LIMIT As Integer = 100 ' number of rows per page

    Private m_intDisplayMode As Integer = 0 'All = 0, Find = 1
    Private m_strFindProductCode As String = String.Empty

    Private Sub frmSelectProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillDataGrid()
        txtProductCode.Focus()
    End Sub

    Private Sub txtProductCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.GotFocus
        ' ipKeyboard is enabled only while the product code box has focus and is disabled again on
        ' LostFocus.
        ipKeyboard.Enabled = True
    End Sub

    Private Sub txtProductCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus
        ipKeyboard.Enabled = False
    End Sub

#Region "Button Click"
    Private Sub btnFindCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindCode.Click
        m_intDisplayMode = 1
        ' The code is captured when Find is clicked, so later page changes keep using it even if
        ' the text box is edited afterwards.
        m_strFindProductCode = txtProductCode.Text
        FillDataGrid()
        butClear.Enabled = True
    End Sub

    Private Sub butClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClear.Click
        m_intDisplayMode = 0
        m_strFindProductCode = String.Empty
        txtProductCode.Text = String.Empty
        FillDataGrid()
        butClear.Enabled = False
    End Sub

    Private Sub dgProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgProduct.CurrentCellChanged
        ' A negative CurrentRowIndex means no row is current, which keeps btnSelect_Click from
        ' indexing the grid with it.
        btnSelect.Enabled = dgProduct.CurrentRowIndex >= 0
    End Sub

    Private Sub llStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llStart.Click
        If cmbPage.Items.Count > 0 Then
            cmbPage.SelectedIndex = 0
        End If
    End Sub

    Private Sub llPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llPrev.Click
        If cmbPage.Items.Count > 0 AndAlso cmbPage.SelectedIndex > 0 Then
            cmbPage.SelectedIndex -= 1
        End If
    End Sub

    Private Sub cmbPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPage.SelectedIndexChanged
        FillDataGrid(True)
    End Sub

    Private Sub llNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llNext.Click
        If cmbPage.Items.Count > 0 AndAlso cmbPage.SelectedIndex < (cmbPage.Items.Count - 1) Then
            cmbPage.SelectedIndex += 1
        End If
    End Sub

    Private Sub llEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llEnd.Click
        If cmbPage.Items.Count > 0 Then
            cmbPage.SelectedIndex = (cmbPage.Items.Count - 1)
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Column 0 of the current grid row is read as the product ID.
        g_lngCurrentProductID = CType(Me.dgProduct.Item(dgProduct.CurrentRowIndex, 0), Long)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Fill Datagrid"
    Private Sub FillDataGrid(Optional ByVal blnIgnorePageCount As Boolean = False)
        Dim dsProducts As DataSet = Nothing
        Dim intCurrentPage As Integer = 0
        Dim intPageCounts As Integer

        SetCursorWait()

        ' A page change keeps the chosen page, while a fresh load starts at page 0 because
        ' SetPageSelectCount resets the combo to its first item.
        If blnIgnorePageCount Then
            intCurrentPage = cmbPage.SelectedIndex
        End If

        Select Case m_intDisplayMode
            Case 0
                If Not blnIgnorePageCount Then
                    ' This is ceiling division: 250 products gives (250 + 99) / 100 = 3.49, and
                    ' Int yields 3 pages, while 0 products gives 0 pages.
                    intPageCounts = CInt(Int((GetProductCount() + ROW_LIMIT - 1) / ROW_LIMIT))
                End If
                dsProducts = GetProductDataSet(intCurrentPage * ROW_LIMIT, ROW_LIMIT)
            Case 1
                If Not blnIgnorePageCount Then
                    intPageCounts = CInt(Int((GetProductCountSearchProductCode(m_strFindProductCode) + ROW_LIMIT - 1) / ROW_LIMIT))
                End If
                dsProducts = GetProductDataSetSearchProductCode(m_strFindProductCode, intCurrentPage * ROW_LIMIT, ROW_LIMIT)
        End Select

        If Not blnIgnorePageCount Then
            SetPageSelectCount(intPageCounts)
        End If
        PopulateDataGrid(dsProducts)
        UpdateBackNextState()
        SetCursorNormal()
    End Sub

    Private Sub SetPageSelectCount(ByVal intNumPages As Integer)
        Dim i As Integer

        ' An empty result still gets one page, so the combo always has an item to select.
        If intNumPages = 0 Then
            intNumPages = 1
        End If

        ' The handler is detached while the items are rebuilt, so Clear and the reset to index 0
        ' do not re-enter FillDataGrid through cmbPage_SelectedIndexChanged.
        RemoveHandler cmbPage.SelectedIndexChanged, AddressOf cmbPage_SelectedIndexChanged
        cmbPage.Items.Clear()
        For i = 1 To intNumPages
            cmbPage.Items.Add(i)
        Next
        cmbPage.SelectedIndex = 0
        AddHandler cmbPage.SelectedIndexChanged, AddressOf cmbPage_SelectedIndexChanged
    End Sub

    Private Sub PopulateDataGrid(ByRef dsProducts As DataSet)
        Try
            ' btnSelect stays disabled after rebinding until the grid raises CurrentCellChanged;
            ' failures here go to HandleException rather than escaping the load.
            btnSelect.Enabled = False

            If dsProducts IsNot Nothing Then
                If dsProducts.Tables(0) IsNot Nothing Then
                    dgProduct.DataSource = dsProducts.Tables(0)
                End If
            Else
                dgProduct.DataSource = Nothing
            End If

            btnSelect.Enabled = False
        Catch exp As Exception
            HandleException(exp)
        End Try
    End Sub
#End Region

#Region "State Management"

    ''' <summary>
    ''' With a single page, all four links end up disabled; on the first page only Next and End can
    ''' be used.
    ''' </summary>
    Private Sub UpdateBackNextState()
        llStart.Enabled = cmbPage.SelectedIndex > 0
        llPrev.Enabled = cmbPage.SelectedIndex > 0
        llNext.Enabled = cmbPage.SelectedIndex < (cmbPage.Items.Count - 1)
        llEnd.Enabled = cmbPage.SelectedIndex < (cmbPage.Items.Count - 1)
    End Sub

#End Region
End Class
