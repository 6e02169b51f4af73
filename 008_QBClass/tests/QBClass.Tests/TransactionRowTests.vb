''' <summary>
''' The row API of the transaction screens (QBProvider.Transactions.vb) on a fresh copy of the sample
''' company: the rules the screens rely on when they look a transaction up and read an add's outcome.
''' </summary>
Public Class TransactionRowTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in the name gives each test instance its own temp company file.
    ''' </summary>
    Private ReadOnly companyFile As String = Path.Combine(Path.GetTempPath(), "qbclass-" & Guid.NewGuid().ToString("N") & ".xml")
    Private ReadOnly provider As QBClass.QBProvider

    Public Sub New()
        Environment.SetEnvironmentVariable("QBFC_COMPANY", companyFile)
        provider = New QBClass.QBProvider("eZImport", "QuickBooks Pro", "2017", "US")
        provider.BeginSession()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        provider.EndSession()
        Environment.SetEnvironmentVariable("QBFC_COMPANY", Nothing)
        File.Delete(companyFile)
    End Sub

    ''' <summary>A screen's row: the bookkeeping columns and the values given, each column named by its field path.</summary>
    Private Shared Function Row(ParamArray values As String()) As DataRow
        ' Values alternate column name and value. An odd count throws at values(i + 1) after the
        ' last column has been added.
        Dim table As New DataTable
        For Each name In {"Status", "StatusMessage", "ListID", "EditSequence"}
            table.Columns.Add(name)
        Next
        For i As Integer = 0 To values.Length - 1 Step 2
            ' Columns added by name alone are String-typed, so every value is stored as text.
            table.Columns.Add(values(i))
        Next
        ' The bookkeeping cells start as DBNull for the provider to fill in.
        Dim r As DataRow = table.Rows.Add()
        For i As Integer = 0 To values.Length - 1 Step 2
            r(values(i)) = values(i + 1)
        Next
        Return r
    End Function

    <Fact>
    Public Sub StatementRows_AreFoundAgainOnlyInTheirOwnAccount()
        ' A check carries a negative TotalAmount, here -900.00 leaving Checking.
        Dim check = Row("BankAccountRef.FullName", "Checking", "AccountRef.FullName", "Rent", "PayeeEntityRef.FullName", "Landlord Properties",
                        "RefNumber", "2001", "TxnDate", "2024-04-01", "TotalAmount", "-900.00")
        provider.CheckAdd(check)
        Dim deposit = Row("BankAccountRef.FullName", "Savings", "AccountRef.FullName", "Interest Income", "TxnDate", "2024-04-02", "TotalAmount", "12.34")
        provider.DepositAdd(deposit)
        ' Both outcomes are compared in one array assertion, so the message shows both statuses.
        Assert.Equal({"Imported", "Imported"}, {check("Status"), deposit("Status")})

        ' HasCheck matches the reference number within the named bank account: "2001" is found in
        ' Checking but not in Savings.
        Assert.True(provider.HasCheck("2001", "Checking"))
        Assert.False(provider.HasCheck("2001", "Savings"))
        ' A check's number does not make a credit card charge with that number turn up.
        Assert.False(provider.HasCreditCardCharge("2001", "Checking"))
        ' HasDeposit needs amount, account and date all to match. Each of the next two calls
        ' changes just one of them and fails.
        Assert.True(provider.HasDeposit(12.34, "Savings", #4/2/2024#))
        Assert.False(provider.HasDeposit(12.34, "Checking", #4/2/2024#))
        Assert.False(provider.HasDeposit(12.34, "Savings", #4/3/2024#))
    End Sub

    <Fact>
    Public Sub VendorCredit_IsFoundAsABill_AndAnAddTheCompanyRefusesCarriesItsMessage()
        Dim credit = Row("VendorRef.FullName", "Office Depot", "RefNumber", "VC-1", "TxnDate", "2024-04-05")
        ' The expense lines are the one-row table behind a Row. The negative amount gives -30.00
        ' on Office Supplies.
        Dim expenses As New DataView(Row("AccountRef.FullName", "Office Supplies", "Amount", "-30.00").Table)
        ' A DataView over an empty, column-less table stands for "no item lines".
        Dim noItems As New DataView(New DataTable)
        provider.VendorCreditAdd(credit, noItems, expenses)
        Assert.Equal("Imported", credit("Status"))

        Dim txnId As String = "", editSequence As String = ""
        ' A vendor credit is found through HasBill, which returns the transaction ID and edit
        ' sequence in its two ByRef arguments.
        Assert.True(provider.HasBill("VC-1", txnId, editSequence))
        Assert.NotEmpty(txnId)
        Assert.NotEmpty(editSequence)
        Assert.False(provider.HasBill("VC-2", txnId, editSequence))

        Dim bill = Row("VendorRef.FullName", "Office Depot", "RefNumber", "B-1", "TxnDate", "2024-04-05")
        ' This add is expected to be refused. The Error status and a message quoting the account
        ' name land on the row instead of an exception being thrown.
        provider.BillAdd(bill, noItems, New DataView(Row("AccountRef.FullName", "Travel", "Amount", "10.00").Table))
        Assert.Equal("Error", bill("Status"))
        Assert.Contains("""Travel""", bill("StatusMessage").ToString())
        ' The refused bill leaves nothing behind that a later lookup could find.
        Assert.False(provider.HasBill("B-1", txnId, editSequence))
    End Sub
End Class
