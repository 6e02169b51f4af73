Imports QBClass
Imports VelvoTix.CommonClasses

''' <summary>
''' The desktop provider as 003's QBData.InitializeConnection starts it, on a fresh copy of the
''' sample company (QBFC_COMPANY names a file that the SDK stand-in fills from its sample).
''' </summary>
Public Class QBProviderTests
    Implements IDisposable

    Private ReadOnly companyFile As String = Path.Combine(Path.GetTempPath(), "qbclass-" & Guid.NewGuid().ToString("N") & ".xml")
    Private ReadOnly provider As QBProvider

    Public Sub New()
        Environment.SetEnvironmentVariable("QBFC_COMPANY", companyFile)
        provider = New QBProvider("eZImport", "QuickBooks Pro", "2017", "US")
        provider.BeginSession()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        provider.EndSession()
        Environment.SetEnvironmentVariable("QBFC_COMPANY", Nothing)
        File.Delete(companyFile)
    End Sub

    Private Shared Function Column(table As DataTable, name As String) As String()
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) r(name).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub BeginSession_ListsComeFromTheOpenCompany()
        Dim accounts = provider.GetAllAccounts()
        Assert.Equal(24, accounts.Rows.Count)
        Dim phone = accounts.Single(Function(a) a.FullName = "Utilities:Telephone")
        Assert.Equal("Expense", phone.AcctType)
        Assert.Equal(1, phone.Sublevel)
        Assert.Equal("80000018-1704096000", phone("ListID"))
        Assert.False(String.IsNullOrEmpty(phone.DisplayName))
        ' the columns that 003's QBData.GetQBDataList copies into its combo lists
        For Each name In {"FullName", "DisplayName", "ListID", "EditSequence"}
            Assert.True(accounts.Columns.Contains(name), "accounts lack " & name)
        Next

        Dim customers = provider.GetCustomerJobs(True)
        Assert.Contains("Acme Corporation:Warehouse Remodel", Column(customers, "FullName"))
        Assert.Equal(4, customers.Rows.Count)

        Dim vendors = provider.GetVendors()
        Assert.Equal({"City Power", "Landlord Properties", "Office Depot"}, Column(vendors, "FullName").OrderBy(Function(n) n).ToArray())

        Dim items = provider.GetItems()
        Assert.Equal(8, items.Rows.Count)
        Assert.Contains("Widget", Column(items, "FullName"))
        For Each name In {"FullName", "DisplayName", "ListID", "EditSequence"}
            Assert.DoesNotContain("", Column(items, name))
        Next

        Assert.Equal({"Retail", "Wholesale"}, Column(provider.GetClasses(), "FullName").OrderBy(Function(n) n).ToArray())
    End Sub

    <Fact>
    Public Sub AddBill_IsReadBackByItsRefNumber()
        Dim bills As New CommonTables.BillsDataTable
        Dim bill = bills.NewBillsRow()
        bill.Vendor = "Office Depot"
        bill.RefNo = "INV-7731"
        bill.DateAdd = "03/15/2024"
        bill.DateDue = "04/14/2024"
        bill.Memo = "Printer paper"
        bill.ExpAccount = "Office Supplies"
        bill.Amount = 125.5D
        bill.BillClass = "Retail"
        bills.AddBillsRow(bill)

        Assert.True(provider.AddBill(bill, False))
        Assert.Equal("Imported", bill.Status)

        Dim found = provider.GetBills("RefNoOnly", "INV-7731")
        Dim back = Assert.Single(found)
        Assert.Equal("Office Depot", back.Vendor)
        Assert.Equal(125.5D, back.Amount)
        Assert.Equal(New Date(2024, 3, 15), CDate(back.DateAdd))
        Assert.Equal(New Date(2024, 4, 14), CDate(back.DateDue))
        Assert.Empty(If(provider.GetBills("RefNoOnly", "INV-0000"), New CommonTables.BillsDataTable))
    End Sub
End Class
