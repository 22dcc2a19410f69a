Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Sales through the calls the sale screens make, on a temporary database.
''' </summary>
Public Class SaleTests
    Inherits TestFolders

    ''' <summary>
    ''' Each test adds its lines to this sale, created in the constructor.
    ''' </summary>
    Private ReadOnly m_lngSaleID As Long

    ''' <summary>
    ''' Runs before each test: a fresh database, customer C1 in price group 2, two products with
    ''' prices for groups 1 and 2, and one empty sale.
    ''' </summary>
    Public Sub New()
        CreateDatabase()
        CreateCustomer("C1", "First Customer", 2)
        ' Each string holds code:barcode:packing quantity:group 1 price:group 2 price. For
        ' example, P1 has barcode 9300000000011, packing 1, and prices 3.00 and 2.50.
        For Each strProduct As String In {"P1:9300000000011:1:3.00:2.50", "P2:9300000000022:6:1.50:1.25"}
            Dim strParts() As String = strProduct.Split(":"c)
            Dim lngProductID As Long = CreateProduct(strParts(0), strParts(1), "Product " & strParts(0), strParts(2))
            ' The invariant culture makes "3.00" parse as three on any locale.
            CreateProductPrice(lngProductID, 1, Decimal.Parse(strParts(3), Globalization.CultureInfo.InvariantCulture))
            CreateProductPrice(lngProductID, 2, Decimal.Parse(strParts(4), Globalization.CultureInfo.InvariantCulture))
        Next
        m_lngSaleID = CreateNewSale("C1", "Default", "R1")
    End Sub

    ''' <summary>Adds a line as frmEditSale does, priced by the customer's price group.</summary>
    Private Function AddLine(ByVal strProductCode As String, ByVal intQuantity As Integer) As Long
        ' Follows the sale screen: look up the product, price it at C1's group 2, store the line,
        ' then recalculate the sale total.
        Dim lngProductID As Long = GetProductIDFromProductCode(strProductCode)
        Dim lngSaleLineID As Long = CreateSaleLine(m_lngSaleID, strProductCode, GetProductDescription(lngProductID), GetProductPackingQuantity(lngProductID), intQuantity, GetProductPrice(lngProductID, GetCustomerPriceGroup("C1")))
        RecalculateSaleTotal(m_lngSaleID)
        Return lngSaleLineID
    End Function

    <Fact>
    Public Sub NewSaleGetsLinesPricedByTheCustomersGroupAndTheirTotal()
        AddLine("P1", 4)
        AddLine("P2", 2)
        Dim dtLines As DataTable = GetSaleLinesDataSet(m_lngSaleID).Tables(0)
        Assert.Equal(2, dtLines.Rows.Count)
        ' At group 2 prices, P1 costs 2.50 and P2 costs 1.25. The total is 4×2.50 + 2×1.25 = 12.5.
        Assert.Equal(2.5D, CDec(dtLines.Rows(0).Item("SaleLineUnitPrice")))
        ' The packing quantity is stored and read back as text.
        Assert.Equal("6", dtLines.Rows(1).Item("SaleLineProductPackingQuantity"))
        Assert.Equal(12.5D, GetSaleTotal(m_lngSaleID))
    End Sub

    <Fact>
    Public Sub EditingALineRecalculatesTheTotal()
        Dim lngSaleLineID As Long = AddLine("P1", 4)
        AddLine("P2", 2)
        UpdateSaleLineUnitPrice(lngSaleLineID, 2D)
        UpdateSaleLineQuantity(lngSaleLineID, 3)
        ' The edited line is 3×2.00 = 6, plus 2×1.25 = 2.5, giving 8.5.
        Assert.Equal(8.5D, GetSaleTotal(m_lngSaleID))
    End Sub

    <Fact>
    Public Sub DeletingALineRecalculatesTheTotal()
        AddLine("P1", 4)
        Dim lngSaleLineID As Long = AddLine("P2", 2)
        AddLine("P2", 1)
        RemoveSaleLine(lngSaleLineID)
        ' Removing the 2×P2 line leaves 4×2.50 + 1×1.25 = 11.25.
        Assert.Equal(11.25D, GetSaleTotal(m_lngSaleID))

        ' Delete on the sale screen, on the line chosen in the grid.
        g_lngCurrentSaleID = m_lngSaleID
        Using frm As New frmEditSale
            frm.Show()
            ' The form loads the lines of g_lngCurrentSaleID. Row 1 is the remaining P2 line, so
            ' deleting it leaves only 4×2.50 = 10.
            frm.dgSale.CurrentRowIndex = 1
            frm.btnDelete.PerformClick()
            frm.Close()
        End Using
        Assert.Equal(1, GetSaleLinesDataSet(m_lngSaleID).Tables(0).Rows.Count)
        Assert.Equal(10D, GetSaleTotal(m_lngSaleID))
    End Sub

    <Fact>
    Public Sub FinalizeMovesTheSaleToTheUploadQueue()
        AddLine("P1", 1)
        FinalizeSale(m_lngSaleID)
        Assert.Empty(QueryIncompleteSales())
        ' Finalizing removes the sale from the incomplete list and puts it on the upload list.
        Assert.Equal(New List(Of Long) From {m_lngSaleID}, QuerySalesNeedUpload())
    End Sub

    <Fact>
    Public Sub CancelLeavesNoRows()
        AddLine("P1", 1)
        ' Lines are deleted before their sale, and afterwards both tables are empty.
        DeleteSaleLineBySaleID(m_lngSaleID)
        DeleteSale(m_lngSaleID)
        Assert.Equal(0, GetSaleLineDataSet().Tables(0).Rows.Count)
        Assert.Equal(0, GetSaleDataSet().Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ProductIsFoundByBarcodeAndByCode()
        Assert.Equal("P2", GetProductDataSetByProductBarcode("9300000000022").Tables(0).Rows(0).Item("ProductCode"))
        Assert.Equal("9300000000011", GetProductDataSetByProductCode("P1").Tables(0).Rows(0).Item("ProductBarcode"))
        ' An unknown barcode gives an empty table, not an exception.
        Assert.Equal(0, GetProductDataSetByProductBarcode("0000").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub CustomerSearchByCodeOrNamePagesTheRows()
        For i As Integer = 1 To 120
            ' Zero-padded codes run K001 to K120, so offset 100 with limit 100 returns the last
            ' 20, starting at K101.
            CreateCustomer("K" & i.ToString("000"), "Shop " & i, 1)
        Next
        Assert.Equal(120L, GetCustomerCountSearchCustomerCode("K"))
        Dim dtPage As DataTable = GetCustomerDataSetSearchCustomerCode("K", 100, 100).Tables(0)
        Assert.Equal(20, dtPage.Rows.Count)
        Assert.Equal("K101", dtPage.Rows(0).Item("CustomerCode"))
        ' The count of 121 includes C1 from the constructor. The name search for "first" finds
        ' "First Customer" despite the different letter case.
        Assert.Equal(121L, GetCustomerCount())
        Assert.Equal("C1", GetCustomerDataSetSearchCustomerName("first", 0, 100).Tables(0).Rows(0).Item("CustomerCode"))
    End Sub

    <Fact>
    Public Sub ScannedBarcodeFillsTheProductAndAddStoresTheLine()
        Dim strInput As String = Path.Combine(m_strRoot, "scans.txt")
        File.WriteAllText(strInput, "")
        ' The test feeds a scan by appending a barcode line to the file named in ITC_SCAN_INPUT
        ' while the form is open.
        Environment.SetEnvironmentVariable("ITC_SCAN_INPUT", strInput)
        g_lngCurrentSaleID = m_lngSaleID
        ' Price group 2 is why P2 shows 1.25.
        g_intCurrentCustomerPriceGroup = 2
        Using frm As New frmEditSale
            frm.Show()
            File.AppendAllText(strInput, "9300000000022" & vbLf)
            Dim dUntil As DateTime = Now.AddSeconds(10)
            ' DoEvents lets the form process the scan while the test waits on the UI thread, with
            ' a 10-second limit.
            While frm.txtProductCode.Text = "" AndAlso Now < dUntil
                Application.DoEvents()
                Thread.Sleep(10)
            End While
            Assert.Equal("P2", frm.txtProductCode.Text)
            Assert.Equal(1.25D, Decimal.Parse(frm.txtProductPrice.Text))
            frm.txtQuantity.Text = "3"
            frm.btnAdd.PerformClick()
            frm.Close()
        End Using
        Assert.Equal(3, GetSaleLineDataSetBySaleID(m_lngSaleID).Tables(0).Rows(0).Item("SaleLineQuantity"))
        ' 3 × 1.25 = 3.75.
        Assert.Equal(3.75D, GetSaleTotal(m_lngSaleID))
    End Sub

End Class
