Imports System.Globalization
Imports System.Threading
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonStructs
Imports VelvoTix.CommonClasses.CommonTables

''' <summary>
''' Job 8: the statement screen reads a bank file as 003's FileReaderBase.ReadBankDataFile does,
''' ReadData("", file, importType, "0", "", True), and shows the rows of GetBankTran_TB.
''' </summary>
Public Class ReadDataTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the logger set and
    ''' en-US culture, even after a test switches the thread to de-DE.
    ''' </summary>
    Public Sub New()
        ' The program sets the shared logger at start (Program.Main); the readers write to it.
        Call New Logger().Setlogger("BankAccount.Tests")
        ' Date format "0" is LOCAL: QIF dates are read with the current culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Runs the reader on a file in the Data folder beside the test assembly, with the same
    ''' ReadData arguments as the statement screen; format is used only by the CSV test, which
    ''' passes a format file path.
    ''' </summary>
    Private Shared Function Read(file As String, importType As ImportType, Optional format As String = "") As BankTransactionsDataTable
        Dim reader As New BankAccount.BankAccountTransactions()
        reader.ReadData("", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", file), importType, "0", format, True)
        Return reader.GetBankTran_TB()
    End Function

    ''' <summary>
    ''' Checks five fields of one row; tests check Memo separately where the memo rule matters.
    ''' </summary>
    Private Shared Sub AssertRow(row As BankTransactionsRow, tranDate As Date, amount As Decimal, name As String, refNo As String, tranType As String)
        Assert.Equal(tranDate, row.TranDate)
        Assert.Equal(amount, row.Amount)
        Assert.Equal(name, row.Name)
        Assert.Equal(refNo, row.RefNo)
        Assert.Equal(tranType, row.TranType)
    End Sub

    <Fact>
    Public Sub BankQifGivesOneRowPerRecord()
        Dim t = Read("bank.qif", ImportType.BankAccount)
        Assert.Equal(3, t.Count)
        AssertRow(t(0), #1/5/2024#, -45.2D, "Grocery Store", "1001", "Check")
        Assert.Equal("Grocery Store:Weekly shopping", t(0).Memo)
        AssertRow(t(1), #1/7/2024#, 1500D, "ACME Payroll", "", "Deposit")
        ' The expected reference keeps its leading zeros and is exactly 11 characters long.
        AssertRow(t(2), #1/9/2024#, -12D, "Coffee Shop", "00123456789", "Check")
        ' The memo already holds the name, so it is not given a "Name:" prefix.
        Assert.Equal("Coffee Shop downtown", t(2).Memo)
    End Sub

    <Fact>
    Public Sub CreditCardQifGivesChargesAndCredits()
        Dim t = Read("card.qif", ImportType.CreditCard)
        Assert.Equal(3, t.Count)
        AssertRow(t(0), #2/3/2024#, -89.99D, "Book Shop", "", "CC")
        ' The positive amount 25 takes the credit type, and its memo gets the payee as a prefix.
        AssertRow(t(1), #2/10/2024#, 25D, "Book Shop", "", "CC Credit")
        Assert.Equal("Book Shop:Return", t(1).Memo)
        AssertRow(t(2), #2/12/2024#, -7.5D, "Parking", "", "CC")
    End Sub

    <Fact>
    Public Sub QifAmountsKeepTheirDecimalPointUnderACommaCulture()
        ' Under de-DE the comma is the decimal mark and the point a group mark, so an amount
        ' parsed with the current culture would not give -45.2.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Assert.Equal({-45.2D, 1500D, -12D}, Read("bank.qif", ImportType.BankAccount).Select(Function(r) r.Amount))
        Assert.Equal({-89.99D, 25D, -7.5D}, Read("card.qif", ImportType.CreditCard).Select(Function(r) r.Amount))
    End Sub

    <Fact>
    Public Sub BankQfxSgmlSkipsRepeatedFitid()
        Dim t = Read("bank.qfx", ImportType.BankAccount)
        ' Three rows means the record whose FITID repeats an earlier one is skipped.
        Assert.Equal(3, t.Count)
        AssertRow(t(0), #3/4/2024#, -250D, "Landlord & Co", "2045", "Check")
        Assert.Equal("Landlord & Co:March rent", t(0).Memo)
        AssertRow(t(1), #3/8/2024#, 1200.5D, "ACME Payroll", "", "Deposit")
        AssertRow(t(2), #3/12/2024#, -18.75D, "Fuel Station", "", "Check")
        Assert.Equal("Fuel Station 42", t(2).Memo)
    End Sub

    <Fact>
    Public Sub CreditCardOfxXml()
        Dim t = Read("card.ofx", ImportType.CreditCard)
        Assert.Equal(2, t.Count)
        AssertRow(t(0), #4/2/2024#, -64.1D, "Hardware Store", "", "CC")
        ' The positive amount 500 is above zero, so ParseStatement gives it creditType, "CC
        ' Credit".
        AssertRow(t(1), #4/15/2024#, 500D, "Payment Thank You", "", "CC Credit")
    End Sub

    <Fact>
    Public Sub BankCsvThroughFormatFile()
        Dim t = Read("bank_Y.csv", ImportType.BankAccount, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "bank_Y.evretix"))
        ' The header row is skipped (a "_Y" format) and the dateless zero row is dropped.
        Assert.Equal(3, t.Count)
        AssertRow(t(0), #3/1/2024#, -75.4D, "Office Supplies", "", "Check")
        AssertRow(t(1), #3/2/2024#, 980D, "Client Payment", "", "Deposit")
        ' ParseBankRows strips leading zeros, so a reference such as "000512" also comes back as
        ' "512".
        AssertRow(t(2), #3/5/2024#, -60.25D, "Phone Bill", "512", "Check")
    End Sub

    <Theory>
    <InlineData("empty.qif")>
    <InlineData("notrans.qfx")>
    Public Sub FileWithoutTransactionsRaisesEmptyFile(file As String)
        ' Assert.Throws needs this exact exception type; for notrans.qfx, ParseStatement raises it
        ' after finding no STMTTRN.
        Assert.Throws(Of BankAccount.BankAcctCommon.EmptyFileException)(Sub() Read(file, ImportType.BankAccount))
    End Sub
End Class
