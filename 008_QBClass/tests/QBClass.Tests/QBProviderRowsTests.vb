Imports QBClass

' Each test class points QBFC_COMPANY, a process-wide setting, at its own company file.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The row API of the desktop provider (QBProvider.Rows.vb) on a fresh copy of the sample company,
''' the provider created as 003's QBData.InitializeConnection creates it.
''' </summary>
Public Class QBProviderRowsTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in the name gives each test instance its own temp company file. xUnit builds a new
    ''' instance for each fact, so every fact starts from a fresh copy.
    ''' </summary>
    Private ReadOnly companyFile As String = Path.Combine(Path.GetTempPath(), "qbclass-rows-" & Guid.NewGuid().ToString("N") & ".xml")
    Private ReadOnly provider As QBProvider

    Public Sub New()
        ' This is set before the provider is built and its session begun. The location test below
        ' shows that BeginSession reads this file.
        Environment.SetEnvironmentVariable("QBFC_COMPANY", companyFile)
        provider = New QBProvider("eZImport", "QuickBooks Pro", "2017", "US")
        provider.BeginSession()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        provider.EndSession()
        ' Cleared after EndSession so the next test class starts without this path. Parallel runs
        ' are off, so no other class is using the variable meanwhile.
        Environment.SetEnvironmentVariable("QBFC_COMPANY", Nothing)
        ' File.Delete does not throw when the file is absent.
        File.Delete(companyFile)
    End Sub

    <Fact>
    Public Sub NameRow_IsModifiedByTheListIDAndEditSequenceItsAddWroteBack_AndAStaleOneIsRefused()
        Dim rows As New DataTable
        ' The first four columns are bookkeeping that the provider fills in. The rest carry the
        ' employee's fields.
        For Each name In {"Status", "StatusMessage", "ListID", "EditSequence", "FirstName", "LastName", "Phone"}
            rows.Columns.Add(name)
        Next
        ' The four bookkeeping cells start empty so the add can write its outcome, ListID and
        ' EditSequence into them.
        Dim row As DataRow = rows.Rows.Add(Nothing, Nothing, Nothing, Nothing, "Ann", "Lee", "555-0101")

        provider.EmployeeAdd(row)
        Assert.Equal("Imported", row("Status"))
        ' Kept as text so the stale value can be put back after the Mod has replaced it.
        Dim firstSequence = row("EditSequence").ToString()
        row("Phone") = "555-0102"
        provider.EmployeeMod(row)
        Assert.Equal("Updated", row("Status"))

        ' Single fails unless exactly one employee carries the ListID the add wrote back.
        Dim employee = provider.GetEmployees().Single(Function(e) e.ListID = row("ListID").ToString())
        ' FullName reads back as the first and last names joined by a space.
        Assert.Equal("Ann Lee", employee.FullName)
        Assert.Equal("555-0102", employee.Phone)

        ' Puts back the add's sequence. The company now holds the newer one from the first Mod, so
        ' this Mod must be refused.
        row("EditSequence") = firstSequence
        provider.EmployeeMod(row)
        ' The refusal is reported on the row's Status and StatusMessage, not thrown.
        Assert.Equal("Error", row("Status"))
        Assert.Contains("has changed since edit sequence", row("StatusMessage").ToString())
    End Sub

    <Fact>
    Public Sub GetLocations_ListsTheCompanysSites()
        Assert.Empty(provider.GetLocations())
        ' Appends a site record just before the closing root tag, editing the file outside the
        ' provider.
        File.WriteAllText(companyFile, File.ReadAllText(companyFile).Replace("</QBXML>",
            "<InventorySiteRet><ListID>80000090-1704096000</ListID><EditSequence>1704096000</EditSequence><Name>Back Warehouse</Name></InventorySiteRet></QBXML>"))
        ' A second BeginSession with no EndSession. The assertions show that it reloads the edited
        ' file.
        provider.BeginSession()

        Dim site = Assert.Single(provider.GetLocations())
        Assert.Equal("Back Warehouse", site.FullName)
        Assert.Equal("80000090-1704096000", site.ListID)
    End Sub
End Class
