Imports System.Data.SqlServerCe

Public Class DatabaseTests
    Inherits TestFolders

    ''' <summary>
    ''' xUnit creates a new instance for each test, so CreateDatabase runs before every test.
    ''' </summary>
    Public Sub New()
        CreateDatabase()
    End Sub

    <Fact>
    Public Sub CreateDatabaseAgainKeepsTheRows()
        CreateCustomer("C1", "First Customer", 2)
        ' Running CreateDatabase again must add only missing tables. A count of 1 and price group
        ' 2 show the existing row survived.
        CreateDatabase()
        Assert.Equal(1L, GetCustomerCount())
        Assert.Equal(2, GetCustomerPriceGroup("C1"))
    End Sub

    <Fact>
    Public Sub CreateSaleReturnsTheNewID()
        Dim lngFirst As Long = CreateNewSale("C1", "Default", "R1")
        Dim lngSecond As Long = CreateNewSale("C2", "Default", "R1")
        ' Identities are consecutive, so the second sale's ID is the first plus one. Both sales
        ' count as incomplete right after creation.
        Assert.Equal(lngFirst + 1, lngSecond)
        Assert.Equal("C2", GetSaleDataSetBySaleID(lngSecond).Tables(0).Rows(0).Item("SaleCustomerCode"))
        Assert.Equal(New List(Of Long) From {lngFirst, lngSecond}, QueryIncompleteSales())
    End Sub

    <Fact>
    Public Sub SearchesFindACodeByPartOfIt()
        CreateCustomer("ABC123", "Alpha", 1)
        CreateCustomer("XYZ999", "Omega", 1)
        CreateProduct("PRD-42", "9300000000042", "Widget", "1")
        CreateNewSale("ABC123", "Default", "R1")

        ' Matches anywhere inside the value: "C12" lies within "ABC123", "meg" within "Omega" and
        ' "D-4" within "PRD-42".
        Assert.Equal("ABC123", GetCustomerDataSetSearchCustomerCode("C12").Tables(0).Rows(0).Item("CustomerCode"))
        Assert.Equal(1L, GetCustomerCountSearchCustomerName("meg"))
        Assert.Equal(1L, GetProductCountSearchProductCode("D-4"))
        Assert.Equal(1, GetIncompleteSalesDataSetSearchCustomerCode("BC1").Tables(0).Rows.Count)
        Assert.Equal(0L, GetCustomerCountSearchCustomerCode("QQ"))
    End Sub

    <Fact>
    Public Sub PagedProductReadReturnsTheAskedWindow()
        For i As Integer = 1 To 5
            CreateProduct("P" & i, "B" & i, "Product " & i, "1")
        Next
        ' Offset 1 with limit 2 skips P1 and returns P2 and P3, in a table named "Table" with
        ' ProductID as its first column.
        Dim dtPage As DataTable = GetProductDataSet(1, 2).Tables(0)
        Assert.Equal("Table", dtPage.TableName)
        Assert.Equal(2, dtPage.Rows.Count)
        Assert.Equal("P2", dtPage.Rows(0).Item("ProductCode"))
        Assert.Equal("P3", dtPage.Rows(1).Item("ProductCode"))
        Assert.Equal("ProductID", dtPage.Columns(0).ColumnName)
    End Sub

    <Fact>
    Public Sub FailingStatementRaisesSqlCeException()
        ' The helpers do not catch SQL errors, so the SqlCeException reaches the caller.
        Assert.Throws(Of SqlCeException)(Sub() SQLCEExecuteSQLStatement("DELETE FROM [NoSuchTable]"))
    End Sub

    <Fact>
    Public Sub RestoreBringsTheBackupBack()
        CreateCustomer("C1", "First Customer", 1)
        BackupDatabase()
        ' RestoreDatabase restores only when the database file is missing, so deleting it first
        ' makes the backup copy come back.
        File.Delete(GetDatabaseFileName())
        RestoreDatabase()
        Assert.Equal("First Customer", GetCustomerName("C1"))
    End Sub

End Class
