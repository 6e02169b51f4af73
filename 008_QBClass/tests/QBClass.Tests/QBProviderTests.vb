Imports QBClass
Imports VelvoTix.CommonClasses

''' <summary>
''' The desktop provider as 003's QBData.InitializeConnection starts it, on a fresh copy of the
''' sample company (QBFC_COMPANY names a file that the SDK stand-in fills from its sample).
''' </summary>
Public Class QBProviderTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in the name gives each test instance its own temp company file, which Dispose
    ''' deletes.
    ''' </summary>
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

    <Fact>
    Public Sub AddBill_IsReadBackByItsRefNumber()
        Dim bills As New CommonTables.BillsDataTable
        Dim bill = bills.NewBillsRow()
        bill.Vendor = "Office Depot"
        bill.RefNo = "INV-7731"
        ' Dates go in as month/day/year text. The read-back compares parsed dates, so the
        ' provider's output format does not matter as long as CDate can parse it.
        bill.DateAdd = "03/15/2024"
        bill.DateDue = "04/14/2024"
        bill.Memo = "Printer paper"
        bill.ExpAccount = "Office Supplies"
        ' The D suffix makes this a Decimal, the type the read-back Amount is compared against.
        bill.Amount = 125.5D
        bill.BillClass = "Retail"
        bills.AddBillsRow(bill)

        ' Success shows both in the return value and in the Status written onto the row.
        Assert.True(provider.AddBill(bill, False))
        Assert.Equal("Imported", bill.Status)

        Dim found = provider.GetBills("RefNoOnly", "INV-7731")
        ' Single fails on zero or several rows, so the add created exactly one bill with this
        ' reference.
        Dim back = Assert.Single(found)
        Assert.Equal("Office Depot", back.Vendor)
        Assert.Equal(125.5D, back.Amount)
        ' CDate parses with the current culture, so this read-back check depends on the culture's
        ' date format.
        Assert.Equal(New Date(2024, 3, 15), CDate(back.DateAdd))
        Assert.Equal(New Date(2024, 4, 14), CDate(back.DateDue))
        ' The If substitutes an empty table when GetBills returns Nothing for a miss. A miss
        ' therefore passes whether it yields Nothing or an empty table.
        Assert.Empty(If(provider.GetBills("RefNoOnly", "INV-0000"), New CommonTables.BillsDataTable))
    End Sub

    <Fact>
    Public Sub AddVendor_ReportsItsSuccess_AndKeepsTheNewListID()
        Dim vendors As New CommonTables.VendorsDataTable
        Dim vendor = vendors.NewVendorsRow()
        vendor.Name = "Harbor Freight"
        vendors.AddVendorsRow(vendor)

        Assert.True(provider.AddVendor(vendor))
        ' The add writes the new ListID back onto the row.
        Assert.NotEmpty(vendor.ListID)
    End Sub
End Class
