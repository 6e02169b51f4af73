' Defines an abstract base for accounting-software adapters. It declares the account-category
' queries and capability checks that every subclass must supply, and gives overridable defaults
' for sessions, list records and transactions; most defaults do nothing or return False, Nothing
' or an empty table. The logic it does hold merges vendor, customer, employee and other-name
' tables into indented combo lists through AddTable2Combo, and flattens payments, invoices and
' credit memos into one AR table. Those results depend on subclass overrides of GetVendors,
' GetCustomers, GetEmployees, GetPayments and similar methods. The company-file list is read
' lazily from an XML file in a shared data folder and written back only when SaveCompanyFiles_DT
' is called.
Imports log4net
Imports System.Reflection
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Public MustInherit Class AcctSoftBaseClass

    ''' <summary>
    ''' These names are written into TransactionRow.Type by GetARTransactions and into the list from
    ''' GetBankTransTypes, so code that compares against those values depends on these exact
    ''' strings.
    ''' </summary>
    Public Const PaymentName As String = "Payment"
    Public Const InvoiceName As String = "Invoice"
    Public Const CreditMemoName As String = "Credit Memo"
    Public Const CheckName As String = "Check"
    Public Const DepositName As String = "Deposit"
    Public Const BillPaymentName As String = "Bill Payment"

    ''' <summary>
    ''' These shared settings are never read in this class; each one holds a single process-wide
    ''' value that every instance and subclass sees.
    ''' </summary>
    Public Shared TokenLocation As String
    Public Shared SoftwareKey As String
    Public Shared UseProvidedKeys As Boolean = False
    Public Shared IsUnattendedMode As Boolean = False
    Private BankTranTypes As System.Collections.ArrayList
    Private CCTranTypes As System.Collections.ArrayList
    Public Shared UseAcctNumber As Boolean
    ''' <summary>
    ''' Defaults to True, and both constructors set it to True again, so it is only False after a
    ''' caller changes it.
    ''' </summary>
    Public GetBillPaymentDetails As Boolean = True
    ''' <summary>
    ''' All logging in this class goes to this one named logger, at Debug, Info or Error level
    ''' depending on the method.
    ''' </summary>
    Protected log As ILog = LogManager.GetLogger("AccoutingSoftware")
    ''' <summary>
    ''' Joined to DataFilePath with a "/" separator, for both the lazy read in CompanyFiles_DT and
    ''' the write in SaveCompanyFiles_DT.
    ''' </summary>
    Const CompanyFileDTFileName As String = "companies.xml"
    ''' <summary>
    ''' Stays Nothing until GetBankTransTypes first runs, and after that holds the list that method
    ''' returns.
    ''' </summary>
    Private TranTypes As System.Collections.ArrayList

    ''' <summary>
    ''' The parameterized constructor fills only this private pair; Version, VersionYear and
    ''' CountryCode are never assigned anywhere in this class.
    ''' </summary>
    Private AcctSoftwareVersion As String
    Private AcctSoftwareVersionYear As String
    Protected Version As String
    Protected VersionYear As String
    Protected CountryCode As String

    ''' <summary>
    ''' Backs IsConnected. Disconnect sets it to False and nothing in this class ever sets it to
    ''' True.
    ''' </summary>
    Protected QBConnected As Boolean

    Public Shared IsProduction As Boolean = True
    Public ReadOnly Property IsConnected As Boolean
        Get
            Return QBConnected
        End Get
    End Property

    Public Property GetPrivateData As Boolean
    Public Property GetBillDetails As Boolean

    ''' <summary>
    ''' Every concrete subclass must implement Dispose and each of these account-category queries.
    ''' Each query returns an AccountsDataTable, and GetDepositAccounts and GetQBDataList call
    ''' GetAllAccounts.
    ''' </summary>
    Public MustOverride Sub Dispose()

    Public MustOverride Function GetAllAccounts() As AccountsDataTable

    Public MustOverride Function GetExpAccts() As AccountsDataTable

    Public MustOverride Function GetOtherExpAccts() As AccountsDataTable

    Public MustOverride Function GetIncAccts() As AccountsDataTable

    Public MustOverride Function GetOtherIncAccts() As AccountsDataTable

    Public MustOverride Function GetARAccts() As AccountsDataTable

    Public MustOverride Function GetAPAccts() As AccountsDataTable

    Public MustOverride Function GetNonPostingAccts() As AccountsDataTable

    Public MustOverride Function GetBankAccts() As AccountsDataTable

    Public MustOverride Function GetCreditCardAccts() As AccountsDataTable

    Public MustOverride Function GetLongLiabAccts() As AccountsDataTable

    Public MustOverride Function GetCGSAccts() As AccountsDataTable

    Public MustOverride Function GetFixedAssetAccts() As AccountsDataTable

    Public MustOverride Function GetCurrentAssetAccts() As AccountsDataTable

    Public MustOverride Function GetOtherAssetsAccts() As AccountsDataTable

    Public MustOverride Function GetEquityAccts() As AccountsDataTable

    Public MustOverride Function GetOtherCurrentAccts() As AccountsDataTable

    Public MustOverride Function GetOtherCurrentLiabAccts() As AccountsDataTable

    ''' <summary>
    ''' These four members are also abstract; the Supports functions report whether the subclass
    ''' handles bill payments, payments and undeposited funds.
    ''' </summary>
    Public MustOverride Function SetClearStatus(iTranID As String, iClearStat As AcctSoftCommon.ClearStatus) As Boolean
    Public MustOverride Function SupportsBillPayments() As Boolean
    Public MustOverride Function SupportsPayments() As Boolean
    Public MustOverride Function SupportsUndepositedFunds() As Boolean

    ''' <summary>
    ''' Only iVersion and iVersionYear are stored. iApplicationName and iCountryCode are accepted
    ''' but not kept, and Connect is not called from here.
    ''' </summary>
    Public Sub New(iApplicationName As String,
                     iVersion As String,
                     iVersionYear As String,
                     iCountryCode As String)

        AcctSoftwareVersion = iVersion
        AcctSoftwareVersionYear = iVersionYear
        Me.GetBillPaymentDetails = True

    End Sub
    ''' <summary>
    ''' Used by subclasses that need no version data; it leaves the version fields at Nothing.
    ''' </summary>
    Protected Sub New()

        Me.GetBillPaymentDetails = True
    End Sub

    'Begin a session. This is a wrapper function
    'Overload this function to provide extra parameters if alpha needs it
    Public Overridable Sub BeginSession()
    End Sub
    ''' <summary>
    ''' The session hooks have empty bodies, so on a subclass that does not override them they do
    ''' nothing and raise no error.
    ''' </summary>
    Public Overridable Sub BeginSession(filename As String)
    End Sub
    Public Overridable Sub BeginSessionWithUI(filename As String)
    End Sub

    ''' <summary>
    ''' This default ignores all four arguments.
    ''' </summary>
    Public Overridable Sub CreateExtension(objectType As String, name As String, isPrivate As Boolean, dataType As String)
    End Sub

    Public Overridable Sub EndSession()
    End Sub
    ''' <summary>
    ''' Builds the list once per instance and then returns the same ArrayList object on every call,
    ''' so any item a caller adds or removes stays in the list for later calls. The order is Check,
    ''' Deposit, Payment, Bill Payment.
    ''' </summary>
    Public Overridable Function GetBankTransTypes() As System.Collections.ArrayList
        If Not TranTypes Is Nothing Then Return TranTypes

        TranTypes = New System.Collections.ArrayList
        TranTypes.Add(CheckName)
        TranTypes.Add(DepositName)
        TranTypes.Add(PaymentName)
        TranTypes.Add(BillPaymentName)

        Return TranTypes
    End Function

    ''' <summary>
    ''' Connect does nothing by default. Disconnect only clears the flag, so subclasses that hold a
    ''' real connection must override it to release that connection.
    ''' </summary>
    Protected Overridable Sub Connect(iApplicationName As String)
    End Sub
    Public Overridable Sub Disconnect()
        QBConnected = False
    End Sub
    ''' <summary>
    ''' Stays Nothing until the CompanyFiles_DT getter runs or a table is assigned through the
    ''' setter.
    ''' </summary>
    Dim _CompanyFiles_DT As CommonTables.CompanyFilesDataTable
    ''' <summary>
    ''' Computed once, when the class is first used: two parent steps up from the all-users
    ''' application-data folder. For a folder X\Y\Z it gives X.
    ''' </summary>
    Private Shared DataFilePath As String = System.IO.Directory.GetParent(System.IO.Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).ToString()).ToString()
    ''' <summary>
    ''' Loads lazily and caches. If ReadXml throws, the error is logged at Info level, and the new,
    ''' possibly empty or partly filled table stays cached, so later reads return it without trying
    ''' the file again. The getter returns Nothing only if the table constructor itself fails.
    ''' </summary>
    Public Property CompanyFiles_DT() As CommonTables.CompanyFilesDataTable
        Get
            If _CompanyFiles_DT Is Nothing Then
                Try
                    If log.IsDebugEnabled Then log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
                    _CompanyFiles_DT = New CommonTables.CompanyFilesDataTable
                    _CompanyFiles_DT.ReadXml(DataFilePath & "/" & CompanyFileDTFileName)
                    If log.IsDebugEnabled Then log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
                    Return _CompanyFiles_DT
                Catch ex As Exception
                    log.Info(MethodBase.GetCurrentMethod().Name, ex)
                    Return _CompanyFiles_DT
                End Try
            Else
                Return _CompanyFiles_DT
            End If
        End Get
        Set(value As CommonTables.CompanyFilesDataTable)
            ' Replaces the cached table without touching the file; the change reaches disk only
            ' through SaveCompanyFiles_DT.
            _CompanyFiles_DT = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the cached table back to the same path the getter reads from. It returns True only
    ''' when WriteXml finishes. Any exception, including the one raised when no table has been
    ''' loaded or assigned yet, is logged at Info level and leaves the result at its default of
    ''' False.
    ''' </summary>
    Public Function SaveCompanyFiles_DT() As Boolean
        If log.IsDebugEnabled Then log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Try
            _CompanyFiles_DT.WriteXml(DataFilePath & "/" & CompanyFileDTFileName)
            SaveCompanyFiles_DT = True
        Catch ex As Exception
            log.Info(MethodBase.GetCurrentMethod().Name, ex)
        End Try
        If log.IsDebugEnabled Then log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Function

    ''' <summary>
    ''' The default leaves both ByRef arguments exactly as the caller passed them.
    ''' </summary>
    Public Overridable Sub GetCompanyInfo(ByRef iBusinessRegInfo As CommonStructs.BusinessRegInfo,
                                     ByRef iAddress As Address)

    End Sub

    ''' <summary>
    ''' A return of False from these add and update defaults means nothing was written.
    ''' </summary>
    Public Overridable Function AddCustomer(ByRef iCustomer As CommonTables.CustomersRow) As Boolean
        Return False
    End Function

    Public Overridable Function UpdateCustomer(ByRef iCustomer As CommonTables.VendorsRow) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The body is empty, so this returns False, the default for a Boolean function.
    ''' </summary>
    Public Overridable Function AddItem(ByRef item As CommonTables.ItemsRow) As Boolean

    End Function
    Public Overridable Sub ItemMod(ByRef item As DataRow, typeofItem As AcctSoftCommon.AccountingDataTypes)

    End Sub
    Public Overridable Sub ItemAdd(ByRef item As DataRow, typeofItem As AcctSoftCommon.AccountingDataTypes)

    End Sub

    Public Overridable Function AddVendor(ByRef iVendor As CommonTables.VendorsRow) As Boolean
        Return False
    End Function

    Public Overridable Function UpdateVendor(ByRef iVendor As CommonTables.VendorsRow) As Boolean
        Return False
    End Function
    Public Overridable Function UpdateOtherName(ByRef iVendor As CommonTables.VendorsRow) As Boolean
        Return False
    End Function
    Public Overridable Function UpdateEmployee(ByRef iVendor As CommonTables.VendorsRow) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns a new empty table rather than Nothing, so callers can loop over the result without a
    ''' null check.
    ''' </summary>
    Public Overridable Function GetVendorsWithFullInfo() As VendorsDataTable
        Return New VendorsDataTable
    End Function

    Public Overridable Sub GetVendorWithFullInfo(vendorName As String, ByRef vendors As VendorsDataTable)

    End Sub
    ''' <summary>
    ''' Like the other FullInfo defaults, this leaves the ByRef table unchanged.
    ''' </summary>
    Public Overridable Sub GetCustomerWithFullInfo(vendorName As String, ByRef vendors As VendorsDataTable)
        'Sub will be overridden in the child classes.
    End Sub

    Public Overridable Sub GetEmployeeWithFullInfo(employee As String, ByRef vendors As VendorsDataTable)

    End Sub
    Public Overridable Sub GetOtherNameWithFullInfo(employee As String, ByRef vendors As VendorsDataTable)

    End Sub
    ''' <summary>
    ''' Also returns an empty table. Because of that, AddTable2Combo adds no vendor rows by default
    ''' instead of failing.
    ''' </summary>
    Public Overridable Function GetVendors() As VendorsDataTable

        Return New VendorsDataTable

    End Function

    ''' <summary>
    ''' Returns Nothing. If the ClassRef case in GetQBDataList runs against this default, its loop
    ''' fails, and that method logs the error and returns an empty table.
    ''' </summary>
    Public Overridable Function GetClasses() As CommonTables.ClassesDataTable
        Return Nothing
    End Function

    ''' <summary>
    ''' The body is empty, so this returns Nothing. The combo builders pass the result straight into
    ''' AddTable2Combo, which rethrows when it is given Nothing, so any subclass that uses those
    ''' builders must override this.
    ''' </summary>
    Public Overridable Function GetCustomers(minimalresults As Boolean) As CustomersDataTable

    End Function

    ''' <summary>
    ''' For invoices
    ''' </summary>
    ''' <param name="minimalresults"></param>
    ''' <returns></returns>
    ''' <remarks>ONLY IMPLEMENTED FOR QUICKBOOKS AND QUICKBOOKSONLINE</remarks>
    Public Overridable Function GetCustomerJobs(minimalresults As Boolean) As CommonTables.CustomersDataTable

    End Function

    ''' <summary>
    ''' GetItems and GetLocations return Nothing by default. GetQBDataList returns the GetItems
    ''' table directly for the ServiceItem and Items keys.
    ''' </summary>
    Public Overridable Function GetItems() As CommonTables.ComboDisplayDataTable

    End Function
    Public Overridable Function GetLocations() As CommonTables.ComboDisplayDataTable

    End Function
    Public Overridable Function GetItemswithPrice() As CommonTables.ItemsDataTable
        Return Nothing
    End Function

    ''' <summary>
    ''' Vendors get sort order 1 and customers sort order 2, so a view sorted on that column lists
    ''' vendors first. The type labels here are singular, unlike the plural labels in the payee
    ''' builders below.
    ''' </summary>
    Public Overridable Function GetVendorsCustomers() As ComboDisplayDataTable
        Dim retcombodisplaydt As ComboDisplayDataTable = New ComboDisplayDataTable

        AddTable2Combo(retcombodisplaydt, GetVendors, "Vendor", 1)

        AddTable2Combo(retcombodisplaydt, GetCustomers(True), "Customer", 2)

        Return retcombodisplaydt
    End Function

    ''' <summary>
    ''' Returns False, meaning no record was created.
    ''' </summary>
    Public Overridable Function QuickAdd(iName As String, iType As AcctSoftCommon.QuickAddTypes) As Boolean

        Return False
    End Function

    ''' <summary>
    ''' GetEmployees and GetOtherNames return Nothing by default, so the payee builders that include
    ''' them need subclass overrides.
    ''' </summary>
    Public Overridable Function GetEmployees() As CommonTables.EmployeesDataTable

    End Function

    Public Overridable Function GetOtherNames() As CommonTables.OtherNamesDataTable

    End Function


    ''' <summary>
    ''' Copies 13 employee fields into a new vendor row for each employee, in the same order as the
    ''' employee table. Vendor columns not listed here are left at their defaults. Typed rows throw
    ''' when a DBNull column is read, so every copied employee field must hold a value. If
    ''' GetEmployees returns Nothing, the loop throws.
    ''' </summary>
    Public Overridable Function GetEmployeesAsVendors() As CommonTables.VendorsDataTable

        ' This function view the employees as vendors (Sage need it)

        Dim result As New CommonTables.VendorsDataTable
        Dim newrow As CommonTables.VendorsRow
        Dim employees As CommonTables.EmployeesDataTable = Me.GetEmployees
        For Each e As CommonTables.EmployeesRow In employees
            newrow = result.NewVendorsRow
            newrow.AccountNumber = e.AccountNumber
            newrow.BillAddr1 = e.Addr1
            newrow.BillAddr2 = e.Addr2
            newrow.BillAddr3 = e.Addr3
            newrow.BillCity = e.City
            newrow.BillPostalCode = e.PostalCode
            newrow.BillState = e.State
            newrow.DisplayName = e.DisplayName
            newrow.Email = e.Email
            newrow.FullName = e.FullName
            newrow.Name = e.Name
            newrow.Phone = e.Phone
            newrow.NameOnCheck = e.NameOnCheck
            result.AddVendorsRow(newrow)
        Next

        Return result
    End Function
    ''' <summary>
    ''' Both of these return Nothing unless a subclass overrides them.
    ''' </summary>
    Public Overridable Function GetOtherNamesAsVendors() As CommonTables.VendorsDataTable

    End Function
    Public Overridable Function GetCustomersAsVendors() As CommonTables.VendorsDataTable

    End Function

    ''' <summary>
    ''' Appends four groups in call order, each with its own sort order from 1 to 4. For example, 2
    ''' vendors, 3 customers, no employees and 1 other name give 6 rows, with sort orders
    ''' 1,1,2,2,2,4. Any group whose source is Nothing makes AddTable2Combo throw.
    ''' </summary>
    Public Overridable Function GetDepositPayees() As ComboDisplayDataTable

        Dim retcombodisplaydt As ComboDisplayDataTable = New ComboDisplayDataTable

        AddTable2Combo(retcombodisplaydt, GetVendors, "Vendors", 1)

        AddTable2Combo(retcombodisplaydt, GetCustomers(True), "Customers", 2)

        AddTable2Combo(retcombodisplaydt, GetEmployees, "Employees", 3)

        AddTable2Combo(retcombodisplaydt, GetOtherNames, "Other Names", 4)

        Return retcombodisplaydt

    End Function

    ''' <summary>
    ''' This builds the same four groups with the same labels and sort orders as GetDepositPayees;
    ''' the two are kept as separate overridable members.
    ''' </summary>
    Public Overridable Function GetCheckPayees() As ComboDisplayDataTable

        Dim retcombodisplaydt As ComboDisplayDataTable = New ComboDisplayDataTable

        AddTable2Combo(retcombodisplaydt, GetVendors, "Vendors", 1)

        AddTable2Combo(retcombodisplaydt, GetCustomers(True), "Customers", 2)

        AddTable2Combo(retcombodisplaydt, GetEmployees, "Employees", 3)

        AddTable2Combo(retcombodisplaydt, GetOtherNames, "Other Names", 4)

        Return retcombodisplaydt

    End Function

    ''' <summary>
    ''' Customers come first here, and they are taken from GetCustomerJobs rather than GetCustomers.
    ''' That method returns Nothing unless a subclass overrides it.
    ''' </summary>
    Public Overridable Function GetJournalEntryPayees() As ComboDisplayDataTable

        Dim retcombodisplaydt As ComboDisplayDataTable = New ComboDisplayDataTable

        AddTable2Combo(retcombodisplaydt, GetCustomerJobs(True), "Customers", 1)

        AddTable2Combo(retcombodisplaydt, GetVendors, "Vendors", 2)

        AddTable2Combo(retcombodisplaydt, GetEmployees, "Employees", 3)

        AddTable2Combo(retcombodisplaydt, GetOtherNames, "Other Names", 4)

        Return retcombodisplaydt


    End Function

    ''' <summary>
    ''' Customers are left out, so this builds three groups with sort orders 1 to 3.
    ''' </summary>
    Public Overridable Function GetTimeSheetPayees() As ComboDisplayDataTable

        Dim retcombodisplaydt As ComboDisplayDataTable = New ComboDisplayDataTable
        AddTable2Combo(retcombodisplaydt, GetVendors, "Vendors", 1)
        AddTable2Combo(retcombodisplaydt, GetEmployees, "Employees", 2)
        AddTable2Combo(retcombodisplaydt, GetOtherNames, "Other Names", 3)

        Return retcombodisplaydt

    End Function
    ''' <summary>
    ''' Bill-payment payees are exactly the vendor table. Payment payees are the full customer
    ''' table, since minimalresults is False here.
    ''' </summary>
    Public Overridable Function GetBillPaymentPayees() As VendorsDataTable

        Return GetVendors()

    End Function
    Public Overridable Function GetPaymentPayees() As CommonTables.CustomersDataTable

        Return GetCustomers(False)
    End Function

    ''' <summary>
    ''' Returns Nothing when a subclass does not override it.
    ''' </summary>
    Public Overridable Function GetPaymentMethods() As CommonTables.ComboDisplayDataTable
        Return Nothing
    End Function

    Public Overridable Sub ItemServiceAdd(item As CommonTables.ItemLineRow)

    End Sub

    ''' <summary>
    ''' Neither AddJournalEntry overload writes anything. The DataView overload returns False and
    ''' does not set message.
    ''' </summary>
    Public Overridable Sub AddJournalEntry(ByRef journalentry As CommonTables.JournalEntryRow, journallines As CommonTables.JournalLineDataTable)

    End Sub
    Public Overridable Function AddJournalEntry(ByRef journalEntries As DataView, ByRef message As String) As Boolean

    End Function

    ''' <summary>
    ''' Returns an empty table, so callers get zero rows rather than Nothing.
    ''' </summary>
    Public Overridable Function GetJournalEntries(filter As String, filtervalue As String) As CommonTables.JournalEntryDataTable

        Return New CommonTables.JournalEntryDataTable

    End Function

    ''' <summary>
    ''' Returns False, meaning no credit was recorded.
    ''' </summary>
    Public Overridable Function AddVendorCredit(ByRef iBill As CommonTables.BillsRow,
                                 expenselines As CommonTables.ExpenseLineDataTable,
                                 iIncludeVAT As Boolean) As Boolean
        Return False

    End Function
    ''' <summary>
    ''' Both filter overloads return an empty table. The single-payee overload further down has an
    ''' empty body and returns Nothing.
    ''' </summary>
    Public Overridable Function GetBills(filter As String, filtervalue As String) As CommonTables.BillsDataTable

        Return New BillsDataTable

    End Function
    Public Overridable Function GetBills(filter() As String, filtervalue() As String) As CommonTables.BillsDataTable

        Return New BillsDataTable

    End Function


    Public Overridable Function GetVendorCredits(filter As String, filtervalue As String) As CommonTables.BillsDataTable

        Return New BillsDataTable

    End Function
    ''' <summary>
    ''' Filled once per instance, like GetBankTransTypes, with the entries "CC" and "CC Credit". The
    ''' same list object is returned on every call.
    ''' </summary>
    Public Overridable Function GetCCTransTypes() As ArrayList

        If CCTranTypes Is Nothing Then
            CCTranTypes = New ArrayList

            CCTranTypes.Add("CC")
            CCTranTypes.Add("CC Credit")

        End If

        Return CCTranTypes

    End Function

    ''' <summary>
    ''' Every account counts as a deposit account unless a subclass narrows the list.
    ''' </summary>
    Public Overridable Function GetDepositAccounts() As AccountsDataTable
        Return GetAllAccounts()
    End Function

    Public Overridable Sub AddTimeTracking(ByRef row As DataRow)

    End Sub

    Public Overridable Function GetPayrollItems() As ComboDisplayDataTable

    End Function

    ''' <summary>
    ''' Both checks have empty bodies and so return False.
    ''' </summary>
    Public Overridable Function HasTimeEntry(Row As DataRow) As Boolean

    End Function

    Public Overridable Function HasJournalEntry(Row As DataRow) As Boolean

    End Function

    ''' <summary>
    ''' Leaves the passed table unchanged.
    ''' </summary>
    Public Overridable Sub GetTransfers(BankTransaction As BankTransactionsDataTable,
                                        account As String,
                                        startdate As Date,
                                        endDate As Date)

    End Sub

    ''' <summary>
    ''' This overload returns False by default; the three-argument overload below returns False
    ''' explicitly.
    ''' </summary>
    Public Overridable Function AddBill(ByRef iBill As CommonTables.BillsRow,
                                        iIncludeVAT As Boolean) As Boolean

    End Function
    Public Overridable Function AddBill(ByRef iBill As CommonTables.BillsRow,
                                 expenselines As CommonTables.ExpenseLineDataTable,
                                 iIncludeVAT As Boolean) As Boolean
        Return False
    End Function
    Public Overridable Function GetBills(lPayee As String) As CommonTables.BillsDataTable

    End Function

    ''' <summary>
    ''' The bank-transaction fill methods that follow leave the ByRef table as passed. The getters
    ''' with empty bodies return Nothing.
    ''' </summary>
    Public Overridable Sub GetBillPayChecks(ByRef bankTranList As BankTransactionsDataTable,
                                            iAcctName As String,
                                            iStartDate As Date,
                                            iEndDate As Date)

    End Sub

    Public Overridable Sub GetBillPayCreditCard(ByRef bankTranList As BankTransactionsDataTable,
                                            iAcctName As String,
                                            iStartDate As Date,
                                            iEndDate As Date)

    End Sub

    Public Overridable Sub GetBillPayChecks(ByRef bankTranList As BankTransactionsDataTable,
                                       iAcctName As String,
                                       checkNumber As String)

    End Sub
    Public Overridable Sub GetBillPaymentChecks(ByRef bankTranList As BankTransactionsDataTable, txnidList As List(Of String))
    End Sub

    Public Overridable Function GetBankTrans(iAcctName As String,
                                             iStartDate As Date,
                                             iEndDate As Date) As BankTransactionsDataTable

    End Function

    Public Overridable Sub GetPayrollChecks(ByVal bankTrans As BankTransactionsDataTable, iAcctName As String,
                                 iStartDate As Date,
                                 iEndDate As Date)

    End Sub
    ''' <summary>
    ''' Getting all checks, deposits.... issued 
    ''' </summary>
    ''' <param name="iAcctName"></param>
    ''' <param name="iStartDate"></param>
    ''' <param name="iEndDate"></param>
    ''' <returns></returns>
    ''' <remarks>Need to call SetPayee after this function is called</remarks>
    Public Overridable Function GetChecksIssued(iAcctName As String,
                                                iStartDate As Date,
                                                iEndDate As Date) As BankTransactionsDataTable
    End Function

    ''' <summary>
    ''' Checks are associated to vendors in QBO, so we want to make sure the check is not available in GetChecks
    ''' since it will be handled in bill payments for QBO
    ''' </summary>
    ''' <param name="check"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function IsCheckNew(check As BankTransactionsRow) As Boolean
        ' Treats every check as new unless a subclass says otherwise.
        Return True
    End Function

    Public Overridable Function GetMulitCurrencyBankTrans(iAcctName As String,
                                                          iStartDate As Date,
                                                          iEndDate As Date) As BankTransactionsDataTable

    End Function
    Public Overridable Function GetChecks(ByRef bankTranList As BankTransactionsDataTable,
                                 iAcctName As String,
                                 iStartDate As Date,
                                 iEndDate As Date) As BankTransactionsDataTable

    End Function

    Public Overridable Function GetCreditCardTransactions(iAcctName As String,
                                                          iStartDate As Date,
                                                          iEndDate As Date) As BankTransactionsDataTable

    End Function

    ''' <summary>
    ''' Neither insert records anything by default.
    ''' </summary>
    Public Overridable Sub InsertCreditCardTransaction(ByRef iBankTran As CommonTables.BankTransactionsRow,
                                                  iIncludeVAT As Boolean)

    End Sub

    Public Overridable Sub InsertBankTransaction(ByRef iTran As CommonTables.BankTransactionsRow,
                                           iIncludeVAT As Boolean)

    End Sub

    Public Overridable Sub UpdateCheck(ByRef transaction As CommonTables.BankTransactionsRow)

    End Sub

    ''' <summary>
    ''' The invoice, credit, sales-receipt and sales-order getters in this part of the class all
    ''' have empty bodies and return Nothing.
    ''' </summary>
    Public Overridable Function GetPayments(startDate As Date, endDate As Date) As BankTransactionsDataTable

    End Function
    Public Overridable Function GetInvoices(lCustomer As String) As CommonTables.InvoiceDataTable

    End Function

    Public Overridable Function GetInvoices(filter As String, filtervalue As String) As CommonTables.InvoiceDataTable
    End Function
    Public Overridable Function GetInvoices(filter As String, filtervalue As String, startdate As Date, enddate As Date) As CommonTables.InvoiceDataTable
    End Function
    Public Overridable Sub GetInvoicesAsReceivePayments(ByRef invoices As BankTransactionsDataTable, filters() As String, filtervalues() As String)

    End Sub
    Public Overridable Function GetInvoices(filters() As String, filtervalues() As String) As CommonTables.InvoiceDataTable

    End Function


    Public Overridable Function GetCustomerCredits(filter As String, filtervalue As String) As CommonTables.InvoiceDataTable

    End Function
    Public Overridable Function GetCustomerCredits(filter As String, filtervalue As String, startdate As Date, enddate As Date) As CommonTables.InvoiceDataTable

    End Function
    Public Overridable Function GetCustomerCredits(filters() As String, filtervalues() As String) As CommonTables.InvoiceDataTable

    End Function
    Public Overridable Function GetSalesReceipts(filter As String, filtervalue As String, startdate As Date, enddate As Date) As CommonTables.InvoiceDataTable

    End Function
    Public Overridable Function GetSalesReceipts(filters() As String, filtervalues() As String) As CommonTables.InvoiceDataTable

    End Function

    ''' <summary>
    ''' The add methods for credits, invoices, sales orders and sales receipts do nothing by
    ''' default.
    ''' </summary>
    Public Overridable Sub AddCustomerCredit(ByRef credit As CommonTables.InvoiceRow, items As CommonTables.ItemLineDataTable)

    End Sub

    Public Overridable Sub AddInvoice(ByRef invoice As CommonTables.InvoiceRow,
                                      addresses As CommonTables.AddressDataTable,
                                      items As CommonTables.ItemLineDataTable,
                                      vatIncluded As Boolean)
    End Sub

    Public Overridable Sub AddSalesOrder(ByRef invoice As CommonTables.InvoiceRow,
                                         addresses As CommonTables.AddressDataTable,
                                         items As CommonTables.ItemLineDataTable,
                                         vatIncluded As Boolean)
    End Sub

    Public Overridable Function GetSalesOrders(filters() As String, filtervalues() As String) As CommonTables.InvoiceDataTable
    End Function

    Public Overridable Sub AddSalesReceipt(ByRef salesReceipt As CommonTables.InvoiceRow,
                                          addresses As CommonTables.AddressDataTable,
                                          items As CommonTables.ItemLineDataTable,
                                          vatIncluded As Boolean)
    End Sub

    ''' <summary>
    ''' Both ReceivePayment overloads ignore their arguments.
    ''' </summary>
    Public Overridable Sub ReceivePayment(ByRef iBankTran As CommonTables.BankTransactionsRow,
                                         iMemo As String,
                                         iAutoApply As Boolean)

    End Sub

    Public Overridable Sub ReceivePayment(ByRef payment As CommonTables.PaymentRow)

    End Sub
    Public Overridable Function GetPaymentsToDeposit() As BankTransactionsDataTable

    End Function

    ''' <summary>
    ''' GetARTransactions calls this overload; the default returns Nothing, and that source is then
    ''' skipped.
    ''' </summary>
    Public Overridable Function GetPayments(filters() As String, filtervalues() As String) As BankTransactionsDataTable

    End Function

    Public Overridable Sub ModReceivePayment(ByRef payment As CommonTables.PaymentRow)

    End Sub
    ''' <summary>
    ''' Builds one table from three sources, appended in this order: payments, then invoices, then
    ''' credit memos. A source that returns Nothing is skipped. Only payment rows get EditSequence
    ''' and AppliedTxnId; invoice and credit rows leave those unset. Amounts are copied unchanged,
    ''' so credit memos keep whatever sign OrigAmt has. For example, 2 payments, 1 invoice and a
    ''' Nothing credit source give 3 rows, with the two Payment rows first. Each AcceptChanges marks
    ''' the rows as unchanged, so the result reports no pending changes.
    ''' </summary>
    Public Overridable Function GetARTransactions(filters() As String, filtervalues() As String) As TransactionDataTable
        log.Debug("Enter Get AR Transactions")
        Dim result As New TransactionDataTable
        log.Info("Getting Payments in GetARTransactions.")
        Dim newRow As TransactionRow
        ' This empty table is replaced at once by the call result; the null check after it is what
        ' guards against Nothing.
        Dim payments As New BankTransactionsDataTable
        payments = GetPayments(filters, filtervalues)
        If Not payments Is Nothing Then
            For Each p As BankTransactionsRow In payments
                newRow = result.NewTransactionRow
                newRow.Type = PaymentName
                newRow.TranDate = p.TranDate
                newRow.Num = p.RefNo
                newRow.Name = p.Name
                newRow.Memo = p.Memo
                newRow.Account = p.BankAcct
                newRow.TranClass = p.TranClass
                newRow.Amount = p.Amount
                newRow.TxnID = p.TxnID
                newRow.EditSequence = p.EditSequence
                newRow.AppliedTxnId = p.AcctSoftMatchID
                result.AddTransactionRow(newRow)
            Next
            result.AcceptChanges()
        End If
        log.Info("Getting Invoices in GetARTransactions.")
        Dim invoices As New InvoiceDataTable
        invoices = GetInvoices(filters, filtervalues)
        If Not invoices Is Nothing Then
            For Each i As InvoiceRow In invoices
                newRow = result.NewTransactionRow
                newRow.Type = InvoiceName
                newRow.TranDate = i.TxnDate
                newRow.Num = i.RefNumber
                newRow.Name = i.CustomerRef
                newRow.Memo = i.Memo
                newRow.Account = i.ARAccount
                newRow.TranClass = i.ClassRef
                newRow.Amount = i.OrigAmt
                newRow.TxnID = i.TxnID
                result.AddTransactionRow(newRow)
            Next
            result.AcceptChanges()
        End If

        Dim credits As New InvoiceDataTable
        credits = GetCustomerCredits(filters, filtervalues)
        If Not credits Is Nothing Then
            For Each t As InvoiceRow In credits
                newRow = result.NewTransactionRow
                newRow.Type = CreditMemoName
                newRow.TranDate = t.TxnDate
                newRow.Num = t.RefNumber
                newRow.Name = t.CustomerRef
                newRow.Memo = t.Memo
                newRow.Account = t.ARAccount
                newRow.TranClass = t.ClassRef
                newRow.Amount = t.OrigAmt
                newRow.TxnID = t.TxnID
                result.AddTransactionRow(newRow)
            Next
            result.AcceptChanges()
        End If

        log.Debug("Exit Get AR Transactions")

        Return result


    End Function
    ''' <summary>
    ''' For each row it works out the indent level, the reference (ID is used first, then ListID)
    ''' and EditSequence, then appends one combo row with an indented name. A failure on one row,
    ''' such as a missing SubLevel column or a DBNull Name or FullName, is logged and that row is
    ''' skipped. A failure outside the loop, such as a Nothing table, is rethrown.
    ''' </summary>
    Protected Sub AddTable2Combo(ByRef combotable As CommonTables.ComboDisplayDataTable, datatable As DataTable, datatype As String,
                                            sortorder As Integer)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim sublevel As Integer
        Try

            sublevel = 1

            For Each dr As DataRow In datatable.Rows
                Try

                    If dr.Item("SubLevel") Is Nothing Then
                        sublevel = 1
                    Else
                        ' A DBNull SubLevel converts to an empty string, so null levels fall back
                        ' to 1 here. The Nothing test above never matches a DataRow value.
                        If Not String.IsNullOrEmpty(dr.Item("Sublevel").ToString) Then
                            sublevel = CInt(dr.Item("SubLevel"))
                        Else
                            sublevel = 1
                        End If
                    End If


                    Dim RefNumber As String = String.Empty

                    ' When a table has both columns, ID takes precedence. When it has neither, or
                    ' the value is DBNull, the reference stays empty.
                    If dr.Table.Columns.Contains("ID") Then
                        If Not IsDBNull(dr.Item("ID")) Then
                            RefNumber = CStr(dr.Item("ID"))
                        End If
                    ElseIf dr.Table.Columns.Contains("ListID") Then
                        If Not IsDBNull(dr.Item("ListID")) Then
                            RefNumber = CStr(dr.Item("ListID"))
                        End If
                    End If
                    Dim EditSequence As String = String.Empty
                    If dr.Table.Columns.Contains("EditSequence") Then
                        If Not IsDBNull(dr.Item("EditSequence")) Then
                            EditSequence = CStr(dr.Item("EditSequence"))
                        End If
                    End If

                    ' CStr on a DBNull Name or FullName throws, which drops the row through the
                    ' inner Catch. The level is stored as text, and the sort order comes from the
                    ' caller.
                    combotable.AddComboDisplayRow(CreateDisplayName(CStr(dr.Item("Name")), sublevel, datatype), CStr(dr.Item("FullName")), datatype, CStr(sublevel), sortorder, RefNumber, "", "", "", "", EditSequence)
                Catch ex As Exception
                    log.Error("Exception:" & MethodBase.GetCurrentMethod().Name, ex)
                End Try
            Next
        Catch ex As Exception
            log.Debug("DataType: " & datatype, ex)
            ' The exception is rethrown so that the calling payee builder fails as well, instead
            ' of returning a partial list.
            Throw ex
        End Try

        log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Indents by four spaces per level and ignores itemtype. For example, "Rent" at level 2 gives
    ''' PadLeft(12), which is 8 spaces followed by "Rent". At level 0 the name is returned
    ''' unchanged.
    ''' </summary>
    Public Shared Function CreateDisplayName(item As String, level As Integer, itemtype As String) As String

        Return String.Format("{0}", item.PadLeft(level * 4 + item.Length))

    End Function
    ''' <summary>
    ''' Puts the account number before the name with a bullet separator, indents five spaces per
    ''' level, and always adds one leading space. For example, "Sales" with number "4000" at level 1
    ''' gives "4000 • Sales" (12 characters), padded to 17, plus the extra space, so 6 spaces in
    ''' front. acctnbr must not be Nothing, because its Length is read.
    ''' </summary>
    Public Shared Function CreateDisplayName(item As String, level As Integer, itemtype As String, acctnbr As String) As String
        Dim result As String
        If acctnbr.Length > 0 Then
            result = acctnbr & " • " & item
        Else
            result = item
        End If
        Return String.Format(" {0}", result.PadLeft(level * 5 + result.Length))

    End Function
    ''' <summary>
    ''' Maps a list key to a combo table. Unknown keys, and the key "CustomerJob", return an empty
    ''' table. If a source fails inside the Try, the error is logged at Debug level and the rows
    ''' already added are returned. The PayrollItem, ServiceItem and Items keys return the subclass
    ''' table itself, which must not be Nothing, because AcceptChanges runs after the Try.
    ''' </summary>
    Public Function GetQBDataList(qbDataItem As String) As DataTable
        Dim retcombodisplaydt As CommonTables.ComboDisplayDataTable
        retcombodisplaydt = New CommonTables.ComboDisplayDataTable
        Try

            Select Case qbDataItem
                Case "PayrollItem"
                    retcombodisplaydt = GetPayrollItems()
                Case "Employee", "EmployeeNbr"
                    For Each e As CommonTables.EmployeesRow In GetEmployees()
                        ' The display text and the value are both FullName. Level, sort order and
                        ' reference are all set to zero, so these lists are flat and unindented.
                        retcombodisplaydt.AddComboDisplayRow(e.FullName, e.FullName, "Employee", CStr(0), 0, CStr(0), "", "", "", "", "")
                    Next
                Case "ClassRef"
                    For Each c As CommonTables.ClassesRow In GetClasses()
                        retcombodisplaydt.AddComboDisplayRow(c.FullName, c.FullName, "Class", CStr(0), 0, CStr(0), "", "", "", "", "")
                    Next

                Case "Account", "AccountNbr"
                    For Each c As CommonTables.AccountsRow In GetAllAccounts()
                        ' The account type takes the place of a fixed type label, so each account
                        ' row carries its own category.
                        retcombodisplaydt.AddComboDisplayRow(c.FullName, c.FullName, c.AcctType, CStr(0), 0, CStr(0), "", "", "", "", "")
                    Next
                Case "Vendor"
                    For Each c As CommonTables.VendorsRow In GetVendors()
                        ' Only vendor rows carry EditSequence in this method.
                        retcombodisplaydt.AddComboDisplayRow(c.FullName, c.FullName, "Vendor", CStr(0), 0, CStr(0), "", "", "", "", c.EditSequence)
                    Next
                ' This case has no body, so it returns the empty table.
                Case "CustomerJob"

                Case "CustomerJobs" 'Because the quickbooks combobox name is CustomerJobs
                    For Each c As CommonTables.CustomersRow In GetCustomerJobs(True)
                        ' ListID, CreationDate and ModificationDate fill the slots after the
                        ' reference, which are left empty for the other keys.
                        retcombodisplaydt.AddComboDisplayRow(c.FullName, c.FullName, "Customer", CStr(0), 0, CStr(0), c.ListID, c.CreationDate, c.ModificationDate, "", "")
                    Next
                Case "ServiceItem"
                    retcombodisplaydt = GetItems()
                Case "Items"
                    retcombodisplaydt = GetItems()
            End Select
        Catch ex As Exception
            log.Debug(String.Format("Error In GetDataList For {0}.", qbDataItem), ex)
        End Try
        log.Debug(String.Format("Exited GetDataList For {0}.", qbDataItem))
        ' Marks the rows as unchanged, so the returned table reports no pending edits.
        retcombodisplaydt.AcceptChanges()
        Return retcombodisplaydt
    End Function

    ''' <summary>
    ''' The list add and modify hooks from here down are empty by default and leave the passed row
    ''' unchanged.
    ''' </summary>
    Public Overridable Sub EmployeeAdd(ByRef employee As DataRow)

    End Sub
    Public Overridable Sub EmployeeMod(ByRef employee As DataRow)

    End Sub
    Public Overridable Sub VendorAdd(ByRef Vendor As DataRow)

    End Sub
    Public Overridable Sub VendorMod(ByRef Vendor As DataRow)

    End Sub
    Public Overridable Sub CustomerAdd(ByRef Customer As DataRow)

    End Sub

    Public Overridable Sub CustomerMod(ByRef Customer As DataRow)

    End Sub

    Public Overridable Sub AccountAdd(ByRef account As DataRow)

    End Sub
    Public Overridable Sub AccountMod(ByRef account As DataRow)

    End Sub
    Public Overridable Sub OtherNameAdd(ByRef otherName As DataRow)

    End Sub
    Public Overridable Sub OtherNameMod(ByRef otherName As DataRow)

    End Sub

    ''' <summary>
    ''' The Has checks with empty bodies return False, so by default every record appears not to
    ''' exist yet.
    ''' </summary>
    Public Overridable Function HasBill(refno As String) As Boolean

    End Function
    Public Overridable Sub AddBill(bill As DataRow)

    End Sub
    ''' <summary>
    ''' The ByRef txnId and editSequence arguments come back exactly as the caller passed them.
    ''' </summary>
    Public Overridable Function HasBill(refno As String, ByRef txnId As String, ByRef editSequence As String) As Boolean

    End Function


    Public Overridable Function HasBillPaymentCheck(refno As String) As Boolean

    End Function
    Public Overridable Sub BillPaymentCheckAdd(ByRef billPayment As DataRow)

    End Sub
    Public Overridable Sub BillAdd(ByRef transaction As DataRow, ByRef lineItems As DataView, ByRef ExpenseLines As DataView)

    End Sub
    Public Overridable Sub VendorCreditAdd(ByRef transaction As DataRow, ByRef lineItems As DataView, ByRef ExpenseLines As DataView)

    End Sub
    Public Overridable Function HasPurchaseOrder(refno As String) As Boolean

    End Function
    Public Overridable Sub PurchaseOrderAdd(ByRef transaction As DataRow, ByRef lineItems As DataView)

    End Sub
    Public Overridable Sub BillMod(ByRef transaction As DataRow, ByRef lineItems As DataView)

    End Sub
    Public Overridable Function HasInvoice(refno As String) As Boolean

    End Function

    ''' <summary>
    ''' The ByRef customername argument is not changed by this default.
    ''' </summary>
    Public Overridable Function HasReceivePayment(refno As String, ByRef customername As String) As Boolean

    End Function
    Public Overridable Sub ReceivePaymentAdd(ByRef transaction As DataRow)

    End Sub
    ''' <summary>
    ''' This DataView overload ignores its input, like the single-row overload above it.
    ''' </summary>
    Public Overridable Sub ReceivePaymentAdd(ByRef transactions As DataView)

    End Sub


    Public Overridable Function HasInvoice(refno As String,
                                           ByRef txnid As String,
                                           ByRef customername As String) As Boolean

    End Function
    Public Overridable Sub InvoiceAdd(ByRef invoice As DataRow,
                                       ByRef lineItems As DataView)

    End Sub


#Region "Receipts Unique to QBO"

    ''' <summary>
    ''' These sales-order, sales-receipt and inventory-adjustment hooks follow the same pattern: the
    ''' existence check returns False and the add does nothing.
    ''' </summary>
    Public Overridable Function HasSalesOrder(refno As String) As Boolean

    End Function
    Public Overridable Sub SalesOrderAdd(ByRef invoice As DataRow, ByRef lineItems As DataView)
    End Sub

    Public Overridable Function HasSalesReceipt(refno As String) As Boolean

    End Function
    Public Overridable Sub SalesReceiptAdd(ByRef invoice As DataRow, ByRef lineItems As DataView)
    End Sub

    Public Overridable Function HasInventoryAdjustment(refno As String) As Boolean

    End Function
    Public Overridable Sub InventoryAdjustmentAdd(ByRef inventoryAdjustment As DataRow, ByRef lineItems As DataView)
    End Sub

#End Region


    ''' <summary>
    ''' Returns False explicitly, so by default every check looks absent and any caller that adds
    ''' missing checks would try to add it.
    ''' </summary>
    Public Overridable Function HasCheck(refno As String, bankAccount As String) As Boolean
        Return False
    End Function
    Public Overridable Sub CheckAdd(ByRef check As DataRow)

    End Sub
    ''' <summary>
    ''' A deposit is identified by amount, bank account and date rather than a reference number; the
    ''' default reports no match.
    ''' </summary>
    Public Overridable Function HasDeposit(amount As Double, bankAccount As String, txnDate As Date) As Boolean
        Return False
    End Function

    Public Overridable Sub DepositAdd(ByRef deposit As DataRow)

    End Sub

    ''' <summary>
    ''' Both credit-card checks return False by default, and the add methods paired with them do
    ''' nothing.
    ''' </summary>
    Public Overridable Function HasCreditCardCharge(refno As String, ccAccount As String) As Boolean
        Return False
    End Function
    Public Overridable Sub CreditCardChargeAdd(ByRef charge As DataRow)

    End Sub

    Public Overridable Function HasCreditCardPayment(refno As String, ccAccount As String) As Boolean
        Return False
    End Function
    Public Overridable Sub CreditCardCreditAdd(ByRef credit As DataRow)

    End Sub
End Class
