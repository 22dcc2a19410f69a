' Edits the lines of the current sale (g_lngCurrentSaleID): the grid lists the sale's lines, a
' product is picked by typed code, list picker or barcode scan, and its price and quantity are
' then stored as a new line or written over an existing one. SelectProduct is where every lookup
' ends up. It fills the m_strSaleLine fields that AddItem later passes to CreateSaleLine. Each
' stored change is followed by RecalculateSaleTotal, and RefreshDisplay then rebinds the grid and
' reselects the row held in m_lngSaleLineID. m_blnEditingSale switches the form between add mode
' and edit mode. Two scanner libraries are tried at load, and any that fails to be created stays
' Nothing.
Imports System.Data.SqlServerCe
Imports Intermec.DataCollection
Imports HandHeldProducts.Embedded.Hardware

Public Class frmEditSale

    ''' <summary>
    ''' The Intermec reader reports scans through BarcodeRead once ThreadedRead is on. The field
    ''' stays Nothing if creating it failed, and the Closing handler checks for that before
    ''' disposing.
    ''' </summary>
    Friend WithEvents m_bcrIntermecScanner As Intermec.DataCollection.BarcodeReader
    ''' <summary>
    ''' The Honeywell decoder only scans between KeyDown and KeyUp of the scan keys, and its results
    ''' arrive in DecodeEvent. It is Nothing if creation failed, which the key handlers and Closing
    ''' check.
    ''' </summary>
    Friend WithEvents m_daHoneywellScanner As HandHeldProducts.Embedded.Decoding.DecodeAssembly

    ''' <summary>
    ''' ID of the line last chosen in the grid or last created by AddItem. -1 means none, and
    ''' RefreshDisplay only searches the grid when the value is 0 or more. Delete and StartEditItem
    ''' act on whatever ID is held here.
    ''' </summary>
    Private m_lngSaleLineID As Long = -1
    ''' <summary>
    ''' True from StartEditItem until EndEditItem. It chooses which button TextInput_TextChanged
    ''' enables and what Enter in the quantity box does. While it is set, both scan handlers ignore
    ''' barcodes.
    ''' </summary>
    Private m_blnEditingSale As Boolean = False
    ''' <summary>
    ''' These three hold the product from the last successful SelectProduct and are passed unchanged
    ''' to CreateSaleLine. SelectProduct(Nothing) does not reset them, so they keep the last
    ''' product's values until another product is found.
    ''' </summary>
    Private m_strSaleLineProductCode As String
    Private m_strSaleLineDescription As String
    Private m_strSaleLineProductPackingQuantity As String

    ''' <summary>
    ''' Compared with e.KeyCode, together with Keys.PrintScreen, in the KeyDown and KeyUp handlers
    ''' that start and stop the Honeywell scan.
    ''' </summary>
    Private Const SCAN_KEY As Byte = 42

#Region " Window Functions "

    '------------------------------------------------------------------------------------
    ' frmEditSale_Load
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Initialize the form and load data
    '
    '------------------------------------------------------------------------------------
    Private Sub frmEditSale_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load the shared scanner (if any) and put it in threaded mode  
        Try
            ' Any exception while creating or starting the reader leaves the field Nothing, so the
            ' form still opens on a device without this library's hardware.
            m_bcrIntermecScanner = New Intermec.DataCollection.BarcodeReader
            ' Threaded reading makes the reader raise BarcodeRead on its own, so no key handling
            ' is needed for this scanner.
            Call m_bcrIntermecScanner.ThreadedRead(True)
        Catch ex As Exception
            m_bcrIntermecScanner = Nothing
        End Try

        ' Load the second type of scanner (if any)
        Try
            ' Same pattern as above. Nothing is started here, because the Honeywell scan runs only
            ' while a scan key is held down.
            m_daHoneywellScanner = New HandHeldProducts.Embedded.Decoding.DecodeAssembly
        Catch ex As Exception
            m_daHoneywellScanner = Nothing
        End Try

        ' The wait cursor covers the database query and grid binding done by RefreshDisplay.
        Call SetCursorWait()

        ' Show the data
        Call RefreshDisplay()

        Call SetCursorNormal()

        ' Focus starts in the product code box, so the user can type a code and press Enter
        ' straight away.
        Call txtProductCode.Focus()
    End Sub
    '------------------------------------------------------------------------------------
    ' frmEditSale_Closing
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Stop scanner on close
    '
    '------------------------------------------------------------------------------------
    Private Sub frmEditSale_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Both scanners are released on close. The Honeywell scan is cancelled before disposal in
        ' case a scan key is still held.
        If (m_bcrIntermecScanner) IsNot Nothing Then
            m_bcrIntermecScanner.Dispose()
            m_bcrIntermecScanner = Nothing
        End If

        If (m_daHoneywellScanner) IsNot Nothing Then
            m_daHoneywellScanner.CancelScanBarcode()
            m_daHoneywellScanner.Dispose()
            m_daHoneywellScanner = Nothing
        End If
    End Sub

#End Region

#Region " Input Control Functions "

    '------------------------------------------------------------------------------------
    ' TextInput_GotFocus
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Shows keyboard and selects field values for text input
    '
    '------------------------------------------------------------------------------------
    Private Sub TextInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductCode.GotFocus, txtQuantity.GotFocus, txtProductPrice.GotFocus
        ' One handler serves all three boxes, and only TextBoxes are wired to it, so the cast
        ' holds.
        Dim txt As TextBox = CType(sender, TextBox)
        ' The soft keyboard is shown only for a box the user can actually type into. Selecting all
        ' lets the first keystroke replace the old value.
        If txt.Enabled = True AndAlso txt.ReadOnly = False Then
            ipKeyboard.Enabled = True
            txt.SelectAll()
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' TextInput_TextChanged
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Enable/Disable the add or update button
    '
    '------------------------------------------------------------------------------------
    Private Sub TextInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQuantity.TextChanged, txtProductPrice.TextChanged
        ' The add or save button is allowed only when both boxes parse. For example, price "2.50"
        ' with quantity "" fails on Integer.Parse, and so does quantity "1.5". Parsing uses the
        ' current culture, as in AddItem and SaveSaleLine.
        Dim blnValid As Boolean = True
        Try
            Call Decimal.Parse(txtProductPrice.Text)
        Catch Ex As Exception
            blnValid = False
        End Try
        Try
            Call Integer.Parse(txtQuantity.Text)
        Catch Ex As Exception
            blnValid = False
        End Try
        ' txtQuantity.Enabled is False whenever no product is selected, so the button also stays
        ' off in that state. Editing the product code does not fire this handler.
        If m_blnEditingSale = False Then
            btnAdd.Enabled = txtQuantity.Enabled And blnValid
        Else
            btnEdit.Enabled = txtQuantity.Enabled And blnValid
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' TextInput_LostFocus
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Hides the keyboard when we're done
    '
    '------------------------------------------------------------------------------------
    Private Sub TextInput_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus, txtQuantity.LostFocus, txtProductPrice.LostFocus
        ipKeyboard.Enabled = False
    End Sub
    '------------------------------------------------------------------------------------
    ' dgSale_CurrentCellChanged
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Marks currently selected sale line ID
    '
    '------------------------------------------------------------------------------------
    Private Sub dgSale_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgSale.CurrentCellChanged
        ' CurrentRowIndex is -1 when the grid has no current row. The first column is read as the
        ' sale line ID, the same column RefreshDisplay searches.
        If dgSale.CurrentRowIndex >= 0 Then
            m_lngSaleLineID = CType(dgSale(dgSale.CurrentRowIndex, 0), Long)
            btnEdit.Enabled = True
            btnDelete.Enabled = True
        Else
            btnEdit.Enabled = False
            btnDelete.Enabled = False
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' txtProductCode_KeyPress
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Searches for product on ENTER
    '
    '------------------------------------------------------------------------------------
    Private Sub txtProductCode_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtProductCode.KeyPress
        ' Enter runs the lookup. The code is upper-cased first, so "ab12" is looked up as "AB12".
        ' Marking the key handled keeps the Enter out of the box.
        If e.KeyChar = ControlChars.Cr Then
            ' SelectProduct accepts the result only if it holds exactly one row. Otherwise it
            ' shows "Not Found!".
            Call SelectProduct(ModDbProduct.GetProductDataSetByProductCode(txtProductCode.Text.ToUpper))
            e.Handled = True
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' txtQuantity_KeyPress
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Handles ENTER or RETURN on txtQuantity
    '
    '------------------------------------------------------------------------------------
    Private Sub txtQuantity_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtQuantity.KeyPress
        ' Enter in the quantity box commits the line. In add mode it creates a new line; in edit
        ' mode it saves the line being edited.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            If m_blnEditingSale = False Then
                Call AddItem()
            Else
                ' EndEditItem resets btnEdit.Text itself, so Enter here ends in the same state as
                ' pressing Save.
                Call EndEditItem()
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' txtProductPrice_KeyPress
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Handles ENTER or RETURN on txtProductPrice
    '
    '------------------------------------------------------------------------------------
    Private Sub txtProductPrice_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtProductPrice.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            ' Enter on the price moves to quantity, so the key sequence is price, Enter, quantity,
            ' Enter to commit.
            Call txtQuantity.Focus()
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' btnFindCode_Click
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Opens form to allow selection of a product from a list
    '
    '------------------------------------------------------------------------------------
    Private Sub btnFindCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindCode.Click
        ' After OK, the chosen product is read from the shared g_lngCurrentProductID and sent
        ' through the same SelectProduct path as a typed code. Cancel changes nothing.
        Dim frmSelectProductForm As New frmSelectProduct

        If frmSelectProductForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call SelectProduct(ModDbProduct.GetProductDataSetByProductID(g_lngCurrentProductID))
        End If
    End Sub

#End Region

#Region " Button Functions "

    '------------------------------------------------------------------------------------
    ' btnAdd_Click
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Adds item to sale
    '
    '------------------------------------------------------------------------------------
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The add button and Enter in quantity share AddItem, so their validation and refresh are
        ' the same.
        Call AddItem()
    End Sub
    '------------------------------------------------------------------------------------
    ' btnEdit_Click
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Allows editing of a sale line
    '
    '------------------------------------------------------------------------------------
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' One button toggles the mode. Its text is "Save" while a line is being edited, and the
        ' second press commits through EndEditItem.
        If m_blnEditingSale = False Then
            btnEdit.Text = "Save"
            Call StartEditItem()
        Else
            Call EndEditItem()
            btnEdit.Text = "Edit"
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' btnDelete_Click
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Deletes a sale line
    '
    '------------------------------------------------------------------------------------
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The line removed is the one last selected in the grid. The total is recalculated before
        ' the refresh so the grid shows stored data, and the ID is reset to -1 so RefreshDisplay
        ' does not look for the deleted row.
        Call ModDbSaleLine.DeleteSaleLine(m_lngSaleLineID)
        Call ModBusinessLayer.RecalculateSaleTotal(g_lngCurrentSaleID)
        m_lngSaleLineID = -1
        Call SetCursorWait()
        Call RefreshDisplay()
        Call SetCursorNormal()

    End Sub
    '------------------------------------------------------------------------------------
    ' btnFinalize_Click
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Allows finalization of a sale
    '
    '------------------------------------------------------------------------------------
    Private Sub btnFinalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalize.Click
        ' FinalizeSale runs only when the user answers Yes. Answering No leaves the sale
        ' untouched.
        If MsgBox("Are you sure you want to finalize this sale?", _
        MsgBoxStyle.YesNo Or MsgBoxStyle.ApplicationModal, _
        "Finalize Sale") = MsgBoxResult.Yes Then

            Call ModBusinessLayer.FinalizeSale(g_lngCurrentSaleID)
        End If
    End Sub

#End Region

#Region " Class Functions "

    '------------------------------------------------------------------------------------
    ' AddItem
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Adds a selected item to this sale
    '
    '------------------------------------------------------------------------------------
    Private Sub AddItem()
        ' Price is checked before quantity. At the first value that fails to parse, a message is
        ' shown, focus moves to that box and nothing is written. For example, price "abc" reports
        ' the unit price and creates no line.
        Dim decUnitPrice As Decimal
        Dim intQuantity As Integer
        Try
            decUnitPrice = Decimal.Parse(txtProductPrice.Text)
        Catch Ex As Exception
            MessageBox.Show("Please enter a unit price.", "Data Missing")
            txtProductPrice.Focus()
            txtProductPrice.SelectAll()
            Exit Sub
        End Try
        Try
            intQuantity = Integer.Parse(txtQuantity.Text)
        Catch Ex As Exception
            MessageBox.Show("Please enter a quantity.", "Data Missing")
            txtQuantity.Focus()
            txtQuantity.SelectAll()
            Exit Sub
        End Try
        ' The new line combines the cached product fields with the typed quantity and price. The
        ' returned ID is kept so RefreshDisplay can select the new row.
        m_lngSaleLineID = ModDbSaleLine.CreateSaleLine(g_lngCurrentSaleID, _
                                                    m_strSaleLineProductCode, _
                                                    m_strSaleLineDescription, _
                                                    m_strSaleLineProductPackingQuantity, _
                                                    intQuantity, _
                                                    decUnitPrice)
        ' The sale total is recalculated after the insert, so it includes the new line before the
        ' grid reloads.
        Call ModBusinessLayer.RecalculateSaleTotal(g_lngCurrentSaleID)
        ' Clears the entry boxes and disables price, quantity and add, ready for the next product.
        Call SelectProduct(Nothing)
        Call SetCursorWait()
        Call RefreshDisplay()
        Call SetCursorNormal()
        Call txtProductCode.Focus()
    End Sub
    '------------------------------------------------------------------------------------
    ' StartEditItem
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Set form to edit item
    '
    '------------------------------------------------------------------------------------
    Private Sub StartEditItem()
        ' Everything that could change the selected line or leave the form is disabled. The only
        ' way out is Save or Enter in quantity, both of which reach EndEditItem.
        m_blnEditingSale = True
        dgSale.Enabled = False
        btnAdd.Enabled = False
        btnEdit.Enabled = True
        btnDelete.Enabled = False
        btnClose.Enabled = False
        btnFinalize.Enabled = False
        ' The product cannot change during an edit, because SaveSaleLine writes only quantity and
        ' price.
        txtProductCode.Enabled = False
        btnFindCode.Enabled = False
        txtQuantity.Enabled = True
        txtProductPrice.Enabled = True
        ' Loads the stored values of the line in m_lngSaleLineID into the boxes, replacing
        ' whatever product was shown.
        Call LoadSaleLine(m_lngSaleLineID)
    End Sub
    '------------------------------------------------------------------------------------
    ' EndEditItem
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' End edit
    '
    '------------------------------------------------------------------------------------
    Private Sub EndEditItem()

        ' The flag is cleared before SelectProduct(Nothing) empties the quantity box. The
        ' TextChanged event that this raises then targets btnAdd, not btnEdit.
        m_blnEditingSale = False
        Call SaveSaleLine(m_lngSaleLineID)
        btnEdit.Text = "Edit"
        dgSale.Enabled = True
        ' After an edit no product is selected, so add stays off until the next lookup.
        btnAdd.Enabled = False
        btnClose.Enabled = True
        btnFinalize.Enabled = True
        txtProductCode.Enabled = True
        btnFindCode.Enabled = True
        ' Edit and delete stay off until a grid row is chosen again.
        btnEdit.Enabled = False
        btnDelete.Enabled = False
        Call SetCursorWait()
        Call RefreshDisplay()
        Call SetCursorNormal()
        ' Clears the values LoadSaleLine put into the boxes.
        Call SelectProduct(Nothing)
    End Sub
    '------------------------------------------------------------------------------------
    ' SelectProduct
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Select a product
    '
    '------------------------------------------------------------------------------------
    Private Sub SelectProduct(ByVal dsProduct As DataSet)
        ' There are three outcomes. Nothing clears the form; exactly one row fills it; zero or
        ' several rows show "Not Found!". For example, a code matching two products is reported as
        ' not found.
        If Not dsProduct Is Nothing Then
            If dsProduct.Tables(0).Rows.Count = 1 Then
                Dim drProduct As DataRow
                Dim decProductPrice As Decimal
                drProduct = dsProduct.Tables(0).Rows(0)
                ' The price comes from the business layer for this product and the current
                ' customer's price group, not from a column of the row.
                decProductPrice = ModBusinessLayer.GetProductPrice(CType(drProduct.Item("ProductID"), Long), g_intCurrentCustomerPriceGroup)
                ' These values are cached for AddItem, which stores them on the new line.
                m_strSaleLineProductCode = CType(drProduct.Item("ProductCode"), String)
                m_strSaleLineDescription = CType(drProduct.Item("ProductDescription"), String)
                m_strSaleLineProductPackingQuantity = CType(drProduct.Item("ProductPackingQuantity"), String)

                Me.txtProductCode.Text = CType(drProduct.Item("ProductCode"), String)
                ' The Decimal is converted with the current culture, so Decimal.Parse reads it
                ' back in TextInput_TextChanged and AddItem.
                Me.txtProductPrice.Text = CType(decProductPrice, String)
                Me.lblProductDescription.Text = CType(drProduct.Item("ProductDescription"), String)
                Me.lblPackingQuantity.Text = CType("Q/pk: " & drProduct.Item("ProductPackingQuantity"), String)

                Me.txtProductPrice.Enabled = True
                Me.txtQuantity.Enabled = True
                ' Quantity is enabled before it is set to "1". The TextChanged event this raises
                ' therefore sees an enabled box, and a default of one unit is offered.
                Me.txtQuantity.Text = "1"
                Me.txtQuantity.Focus()
                Me.txtQuantity.SelectAll()
                Me.btnAdd.Enabled = True

                drProduct = Nothing
            Else
                'Populate the product form showing that the product could not be found.
                Me.txtProductPrice.Enabled = False
                ' In the not-found state the typed code is left selected for correction, and the
                ' cached product fields keep their previous values.
                Me.txtQuantity.Enabled = False
                Me.lblProductDescription.Text = "Not Found!"
                Me.lblPackingQuantity.Text = "Q/pk:"
                Me.btnAdd.Enabled = False
                Call Me.txtProductCode.Focus()
                Call Me.txtProductCode.SelectAll()
                ' An audible signal tells the user the lookup failed.
                Call Beep()
            End If
        Else
            'No Product found, clear text fields and labels
            Me.txtProductCode.Text = String.Empty
            ' The cleared state used after an add, after an edit and when no dataset is given.
            Me.txtProductPrice.Enabled = False
            Me.txtProductPrice.Text = String.Empty
            Me.txtQuantity.Enabled = False
            Me.txtQuantity.Text = String.Empty
            Me.lblProductDescription.Text = String.Empty
            Me.lblPackingQuantity.Text = "Q/pk:"
            Me.btnAdd.Enabled = False
            Call Me.txtProductCode.Focus()
            Call Me.txtProductCode.SelectAll()
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' RefreshDisplay
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Make sure all the fields are populated with the latest data from the database
    '
    '------------------------------------------------------------------------------------
    Private Sub RefreshDisplay()
        ' Rebinds the grid, then walks rows from 0 until the first column equals m_lngSaleLineID.
        ' For example, with line IDs 7, 9 and 12 and an ID of 9, row 1 becomes current.
        Dim intPosition As Integer = 0
        PopulateDG(ModDbSaleLine.GetSaleLineDataSetBySaleID(g_lngCurrentSaleID))

        'Show and select the current item
        If m_lngSaleLineID >= 0 Then
            Dim objFoundID As Object
            Do
                Try
                    objFoundID = dgSale(intPosition, 0)
                    ' The search stops at an empty cell, at a match or on NullReferenceException.
                    If objFoundID Is Nothing Then Exit Do
                    ' Moving CurrentRowIndex changes the grid selection, which can raise
                    ' dgSale_CurrentCellChanged.
                    If CType(objFoundID, Long) = m_lngSaleLineID Then Me.dgSale.CurrentRowIndex = intPosition : Exit Do
                Catch ex As System.ArgumentOutOfRangeException
                Catch ex As NullReferenceException
                    Exit Do
                End Try
                intPosition += 1
            Loop
        End If

    End Sub
    '------------------------------------------------------------------------------------
    ' PopulateDG
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Populates the datagrid with a data set
    '
    '------------------------------------------------------------------------------------
    Private Sub PopulateDG(ByRef dsSale As DataSet)
        ' A Nothing dataset clears the grid, and an existing first table is bound. Any exception,
        ' such as a dataset with no tables, goes to HandleException and leaves the previous source
        ' bound.
        Try

            ' Ensure the dataset is not empty
            If dsSale Is Nothing = False Then
                ' Bind the dataset
                If (dsSale.Tables(0) Is Nothing = False) Then
                    ' The table's column order decides column 0, which dgSale_CurrentCellChanged
                    ' and RefreshDisplay read as the line ID.
                    Me.dgSale.DataSource = dsSale.Tables(0)
                End If
            Else
                Me.dgSale.DataSource = Nothing
            End If

        Catch exception As Exception
            Call HandleException(exception)
        End Try
    End Sub
    '------------------------------------------------------------------------------------
    ' LoadSaleLine
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Loads up the sale line into the fields
    '
    '------------------------------------------------------------------------------------
    Private Sub LoadSaleLine(ByVal lngSaleLineID As Long)
        Dim dataset As DataSet
        Dim datarow As DataRow

        ' Reads the first row returned for the ID and copies the stored SaleLine columns into the
        ' boxes.
        dataset = ModDbSaleLine.GetSaleLineDataSetBySaleLineID(lngSaleLineID)
        datarow = dataset.Tables(0).Rows(0)
        Me.txtProductCode.Text = CType(datarow.Item("SaleLineProductCode"), String)
        Me.lblProductDescription.Text = CType(datarow.Item("SaleLineDescription"), String)
        ' The "Q/pk: " prefix matches the label format used by SelectProduct.
        Me.lblPackingQuantity.Text = CType("Q/pk: " & datarow.Item("SaleLineProductPackingQuantity"), String)
        Me.txtQuantity.Text = CType(datarow.Item("SaleLineQuantity"), String)
        Me.txtProductPrice.Text = CType(datarow.Item("SaleLineUnitPrice"), String)
        datarow = Nothing
    End Sub
    '------------------------------------------------------------------------------------
    ' SaveSaleLine
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Save price/quantity information
    '
    '------------------------------------------------------------------------------------
    Private Sub SaveSaleLine(ByVal lngSaleLineID As Long)
        ' The same checks as AddItem. On a failed parse nothing is written and the total is not
        ' recalculated.
        Dim decUnitPrice As Decimal
        Dim intQuantity As Integer
        Try
            decUnitPrice = Decimal.Parse(txtProductPrice.Text)
        Catch Ex As Exception
            MessageBox.Show("Please enter a unit price.", "Data Missing")
            txtProductPrice.Focus()
            txtProductPrice.SelectAll()
            Exit Sub
        End Try
        Try
            intQuantity = Integer.Parse(txtQuantity.Text)
        Catch Ex As Exception
            MessageBox.Show("Please enter a quantity.", "Data Missing")
            txtQuantity.Focus()
            txtQuantity.SelectAll()
            Exit Sub
        End Try
        ' Quantity and price are written by separate calls. The total is recalculated afterwards
        ' from the stored lines.
        Call ModDbSaleLine.SetSaleLineQuantity(lngSaleLineID, intQuantity)

        Call ModDbSaleLine.SetSaleLineUnitPrice(lngSaleLineID, decUnitPrice)

        Call ModBusinessLayer.RecalculateSaleTotal(g_lngCurrentSaleID)

    End Sub

#End Region

#Region " Scanner Functions "

    '------------------------------------------------------------------------------------
    ' frmEditSale_KeyDown
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Starts scanner
    '
    '------------------------------------------------------------------------------------
    Private Sub frmEditSale_KeyDown(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles Me.KeyDown, btnClose.KeyDown, btnAdd.KeyDown, _
                                           btnDelete.KeyDown, btnEdit.KeyDown, btnFinalize.KeyDown, _
                                           dgSale.KeyDown, txtProductCode.KeyDown, _
                                           txtQuantity.KeyDown, txtProductPrice.KeyDown

        ' Holding either key runs a Honeywell scan, and KeyUp cancels it. The handler is wired to
        ' the form and each control so the key is caught whichever has focus. The Intermec reader
        ' is not driven from here.
        If e.KeyCode = SCAN_KEY OrElse e.KeyCode = Keys.PrintScreen Then
            If m_daHoneywellScanner IsNot Nothing Then
                Call m_daHoneywellScanner.ScanBarcode()
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' frmEditSale_KeyUp
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Stop scanner
    '
    '------------------------------------------------------------------------------------
    Private Sub frmEditSale_KeyUp(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles Me.KeyUp, btnClose.KeyUp, btnAdd.KeyUp, _
                                           btnDelete.KeyUp, btnEdit.KeyUp, btnFinalize.KeyUp, _
                                           dgSale.KeyUp, txtProductCode.KeyUp, _
                                           txtQuantity.KeyUp, txtProductPrice.KeyUp
        ' Releasing the key stops a Honeywell scan that has not produced a result.
        If e.KeyCode = SCAN_KEY OrElse e.KeyCode = Keys.PrintScreen Then
            If m_daHoneywellScanner IsNot Nothing Then
                Call m_daHoneywellScanner.CancelScanBarcode()
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' bcrScanner_BarcodeRead
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Handles scanning in Intermec
    '
    '------------------------------------------------------------------------------------
    Private Sub bcrScanner_BarcodeRead(ByVal sender As Object, _
        ByVal bre As BarcodeReadEventArgs) Handles m_bcrIntermecScanner.BarcodeRead
        ' Process scanned data

        If m_blnEditingSale = False Then
            ' Scans are ignored while a line is being edited, so a scan cannot replace the product
            ' during an edit. Any read result, including no match, goes to SelectProduct, which
            ' reports not-found with a beep.
            Call SelectProduct(GetProductDataSetByProductBarcode(bre.strDataBuffer))
        End If

    End Sub
    '------------------------------------------------------------------------------------
    ' m_daHoneywellScanner_DecodeEvent
    '------------------------------------------------------------------------------------
    ' Purpose:
    '
    ' Handler for Honeywell scanning
    '
    '------------------------------------------------------------------------------------
    Private Sub m_daHoneywellScanner_DecodeEvent(ByVal sender As System.Object, ByVal e As HandHeldProducts.Embedded.Decoding.DecodeAssembly.DecodeEventArgs) Handles m_daHoneywellScanner.DecodeEvent
        ' Only successful decodes outside edit mode are handled. Other result codes are dropped
        ' without sound.
        If m_blnEditingSale = False Then
            If e.ResultCode = HandHeldProducts.Embedded.Decoding.DecodeAssembly.ResultCodes.DEC_SUCCESS Then
                Dim dsProduct As DataSet = GetProductDataSetByProductBarcode(e.Message)
                ' An empty or missing result never reaches SelectProduct. The form keeps its
                ' current product and only the error sound plays, unlike a typed code, which shows
                ' "Not Found!".
                If dsProduct Is Nothing = False AndAlso dsProduct.Tables.Count > 0 AndAlso dsProduct.Tables(0).Rows.Count > 0 Then
                    ' The scan sound confirms a result with rows before the product is shown.
                    Call m_daHoneywellScanner.Sound.Play(Sound.SoundTypes.SND_SCAN, True)

                    Call SelectProduct(dsProduct)
                Else
                    Call m_daHoneywellScanner.Sound.Play(Sound.SoundTypes.SND_ERROR, True)
                End If
            End If
        End If
    End Sub

#End Region

End Class
