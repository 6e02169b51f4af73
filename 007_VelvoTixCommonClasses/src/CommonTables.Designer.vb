Imports System.ComponentModel


Partial Public Class CommonTables
    Inherits DataSet

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableBills = CType(MyBase.Tables("Bills"), BillsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableBills) Is Nothing) Then
                Me.tableBills.InitVars()
            End If
        End If
        Me.tableAccounts = CType(MyBase.Tables("Accounts"), AccountsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableAccounts) Is Nothing) Then
                Me.tableAccounts.InitVars()
            End If
        End If
        Me.tableCustomers = CType(MyBase.Tables("Customers"), CustomersDataTable)
        If (initTable = True) Then
            If (Not (Me.tableCustomers) Is Nothing) Then
                Me.tableCustomers.InitVars()
            End If
        End If
        Me.tableEmployees = CType(MyBase.Tables("Employees"), EmployeesDataTable)
        If (initTable = True) Then
            If (Not (Me.tableEmployees) Is Nothing) Then
                Me.tableEmployees.InitVars()
            End If
        End If
        Me.tableOtherNames = CType(MyBase.Tables("OtherNames"), OtherNamesDataTable)
        If (initTable = True) Then
            If (Not (Me.tableOtherNames) Is Nothing) Then
                Me.tableOtherNames.InitVars()
            End If
        End If
        Me.tableComboDisplay = CType(MyBase.Tables("ComboDisplay"), ComboDisplayDataTable)
        If (initTable = True) Then
            If (Not (Me.tableComboDisplay) Is Nothing) Then
                Me.tableComboDisplay.InitVars()
            End If
        End If
        Me.tableJournalEntry = CType(MyBase.Tables("JournalEntry"), JournalEntryDataTable)
        If (initTable = True) Then
            If (Not (Me.tableJournalEntry) Is Nothing) Then
                Me.tableJournalEntry.InitVars()
            End If
        End If
        Me.tableJournalLine = CType(MyBase.Tables("JournalLine"), JournalLineDataTable)
        If (initTable = True) Then
            If (Not (Me.tableJournalLine) Is Nothing) Then
                Me.tableJournalLine.InitVars()
            End If
        End If
        Me.tableCompanyFiles = CType(MyBase.Tables("CompanyFiles"), CompanyFilesDataTable)
        If (initTable = True) Then
            If (Not (Me.tableCompanyFiles) Is Nothing) Then
                Me.tableCompanyFiles.InitVars()
            End If
        End If
        Me.tableClasses = CType(MyBase.Tables("Classes"), ClassesDataTable)
        If (initTable = True) Then
            If (Not (Me.tableClasses) Is Nothing) Then
                Me.tableClasses.InitVars()
            End If
        End If
        Me.tableExpenseLine = CType(MyBase.Tables("ExpenseLine"), ExpenseLineDataTable)
        If (initTable = True) Then
            If (Not (Me.tableExpenseLine) Is Nothing) Then
                Me.tableExpenseLine.InitVars()
            End If
        End If
        Me.tableVendors = CType(MyBase.Tables("Vendors"), VendorsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableVendors) Is Nothing) Then
                Me.tableVendors.InitVars()
            End If
        End If
        Me.tableInvoice = CType(MyBase.Tables("Invoice"), InvoiceDataTable)
        If (initTable = True) Then
            If (Not (Me.tableInvoice) Is Nothing) Then
                Me.tableInvoice.InitVars()
            End If
        End If
        Me.tableImportSettings = CType(MyBase.Tables("ImportSettings"), ImportSettingsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableImportSettings) Is Nothing) Then
                Me.tableImportSettings.InitVars()
            End If
        End If
        Me.tableItemLine = CType(MyBase.Tables("ItemLine"), ItemLineDataTable)
        If (initTable = True) Then
            If (Not (Me.tableItemLine) Is Nothing) Then
                Me.tableItemLine.InitVars()
            End If
        End If
        Me.tableAddress = CType(MyBase.Tables("Address"), AddressDataTable)
        If (initTable = True) Then
            If (Not (Me.tableAddress) Is Nothing) Then
                Me.tableAddress.InitVars()
            End If
        End If
        Me.tablePayment = CType(MyBase.Tables("Payment"), PaymentDataTable)
        If (initTable = True) Then
            If (Not (Me.tablePayment) Is Nothing) Then
                Me.tablePayment.InitVars()
            End If
        End If
        Me.tableTransaction = CType(MyBase.Tables("Transaction"), TransactionDataTable)
        If (initTable = True) Then
            If (Not (Me.tableTransaction) Is Nothing) Then
                Me.tableTransaction.InitVars()
            End If
        End If
        Me.tableItems = CType(MyBase.Tables("Items"), ItemsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableItems) Is Nothing) Then
                Me.tableItems.InitVars()
            End If
        End If
        Me.tablePositivePayPreferences = CType(MyBase.Tables("PositivePayPreferences"), PositivePayPreferencesDataTable)
        If (initTable = True) Then
            If (Not (Me.tablePositivePayPreferences) Is Nothing) Then
                Me.tablePositivePayPreferences.InitVars()
            End If
        End If
        Me.tableExcelCSVMapping = CType(MyBase.Tables("ExcelCSVMapping"), ExcelCSVMappingDataTable)
        If (initTable = True) Then
            If (Not (Me.tableExcelCSVMapping) Is Nothing) Then
                Me.tableExcelCSVMapping.InitVars()
            End If
        End If
        Me.tableBillPaymentPreferences = CType(MyBase.Tables("BillPaymentPreferences"), BillPaymentPreferencesDataTable)
        If (initTable = True) Then
            If (Not (Me.tableBillPaymentPreferences) Is Nothing) Then
                Me.tableBillPaymentPreferences.InitVars()
            End If
        End If
        Me.tableInternationalWire = CType(MyBase.Tables("InternationalWire"), InternationalWireDataTable)
        If (initTable = True) Then
            If (Not (Me.tableInternationalWire) Is Nothing) Then
                Me.tableInternationalWire.InitVars()
            End If
        End If
        Me.tableBankTransactions = CType(MyBase.Tables("BankTransactions"), BankTransactionsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableBankTransactions) Is Nothing) Then
                Me.tableBankTransactions.InitVars()
            End If
        End If
        Me.relationJournalEntry_JournalLine = Me.Relations("JournalEntry_JournalLine")
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Sub InitClass()
        Me.DataSetName = "CommonTables"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/CommonTables.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableBills = New BillsDataTable()
        MyBase.Tables.Add(Me.tableBills)
        Me.tableAccounts = New AccountsDataTable()
        MyBase.Tables.Add(Me.tableAccounts)
        Me.tableCustomers = New CustomersDataTable()
        MyBase.Tables.Add(Me.tableCustomers)
        Me.tableEmployees = New EmployeesDataTable()
        MyBase.Tables.Add(Me.tableEmployees)
        Me.tableOtherNames = New OtherNamesDataTable()
        MyBase.Tables.Add(Me.tableOtherNames)
        Me.tableComboDisplay = New ComboDisplayDataTable()
        MyBase.Tables.Add(Me.tableComboDisplay)
        Me.tableJournalEntry = New JournalEntryDataTable()
        MyBase.Tables.Add(Me.tableJournalEntry)
        Me.tableJournalLine = New JournalLineDataTable()
        MyBase.Tables.Add(Me.tableJournalLine)
        Me.tableCompanyFiles = New CompanyFilesDataTable()
        MyBase.Tables.Add(Me.tableCompanyFiles)
        Me.tableClasses = New ClassesDataTable()
        MyBase.Tables.Add(Me.tableClasses)
        Me.tableExpenseLine = New ExpenseLineDataTable()
        MyBase.Tables.Add(Me.tableExpenseLine)
        Me.tableVendors = New VendorsDataTable()
        MyBase.Tables.Add(Me.tableVendors)
        Me.tableInvoice = New InvoiceDataTable()
        MyBase.Tables.Add(Me.tableInvoice)
        Me.tableImportSettings = New ImportSettingsDataTable()
        MyBase.Tables.Add(Me.tableImportSettings)
        Me.tableItemLine = New ItemLineDataTable()
        MyBase.Tables.Add(Me.tableItemLine)
        Me.tableAddress = New AddressDataTable()
        MyBase.Tables.Add(Me.tableAddress)
        Me.tablePayment = New PaymentDataTable()
        MyBase.Tables.Add(Me.tablePayment)
        Me.tableTransaction = New TransactionDataTable()
        MyBase.Tables.Add(Me.tableTransaction)
        Me.tableItems = New ItemsDataTable()
        MyBase.Tables.Add(Me.tableItems)
        Me.tablePositivePayPreferences = New PositivePayPreferencesDataTable()
        MyBase.Tables.Add(Me.tablePositivePayPreferences)
        Me.tableExcelCSVMapping = New ExcelCSVMappingDataTable()
        MyBase.Tables.Add(Me.tableExcelCSVMapping)
        Me.tableBillPaymentPreferences = New BillPaymentPreferencesDataTable()
        MyBase.Tables.Add(Me.tableBillPaymentPreferences)
        Me.tableInternationalWire = New InternationalWireDataTable()
        MyBase.Tables.Add(Me.tableInternationalWire)
        Me.tableBankTransactions = New BankTransactionsDataTable()
        MyBase.Tables.Add(Me.tableBankTransactions)
        Me.relationJournalEntry_JournalLine = New System.Data.DataRelation("JournalEntry_JournalLine", New System.Data.DataColumn() {Me.tableJournalEntry.IDColumn}, New System.Data.DataColumn() {Me.tableJournalLine.JournalEntryIDColumn}, False)
        Me.Relations.Add(Me.relationJournalEntry_JournalLine)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeBills() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeAccounts() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeCustomers() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeEmployees() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeOtherNames() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeComboDisplay() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeJournalEntry() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeJournalLine() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeCompanyFiles() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeClasses() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeExpenseLine() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeVendors() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeInvoice() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeImportSettings() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeItemLine() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeAddress() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializePayment() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeTransaction() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeItems() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializePositivePayPreferences() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeExcelCSVMapping() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeBillPaymentPreferences() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeInternationalWire() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Function ShouldSerializeBankTransactions() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As CommonTables = New CommonTables()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    <Global.System.Serializable(),
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Partial Public Class BillsDataTable
        Inherits TypedTableBase(Of BillsRow)

        Private columnID As DataColumn

        Private columnTxnID As DataColumn

        Private columnRefNo As DataColumn

        Private columnAmount As DataColumn

        Private columnTerms As DataColumn

        Private columnMemo As DataColumn

        Private columnVendor As DataColumn

        Private columnExpenseList As DataColumn

        Private columnItemList As DataColumn

        Private columnBillClass As DataColumn

        Private columnImport As DataColumn

        Private columnSalesTaxRef As DataColumn

        Private columnAPAccount As DataColumn

        Private columnExpAccount As DataColumn

        Private columnStatus As DataColumn

        Private columnStatusMsg As DataColumn

        Private columnDateAdd As DataColumn

        Private columnDateDue As DataColumn

        Private columnCustomerJob As DataColumn

        Private columnBillable As DataColumn

        Private columnAcctSoftID As DataColumn

        Private columnDescription As DataColumn

        Private columnPaymentMethod As DataColumn

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Bills"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property TxnIDColumn() As DataColumn
            Get
                Return Me.columnTxnID
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property RefNoColumn() As DataColumn
            Get
                Return Me.columnRefNo
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property AmountColumn() As DataColumn
            Get
                Return Me.columnAmount
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property TermsColumn() As DataColumn
            Get
                Return Me.columnTerms
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property MemoColumn() As DataColumn
            Get
                Return Me.columnMemo
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property VendorColumn() As DataColumn
            Get
                Return Me.columnVendor
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property ExpenseListColumn() As DataColumn
            Get
                Return Me.columnExpenseList
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property ItemListColumn() As DataColumn
            Get
                Return Me.columnItemList
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property BillClassColumn() As DataColumn
            Get
                Return Me.columnBillClass
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property ImportColumn() As DataColumn
            Get
                Return Me.columnImport
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property SalesTaxRefColumn() As DataColumn
            Get
                Return Me.columnSalesTaxRef
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property APAccountColumn() As DataColumn
            Get
                Return Me.columnAPAccount
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property ExpAccountColumn() As DataColumn
            Get
                Return Me.columnExpAccount
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property StatusColumn() As DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property StatusMsgColumn() As DataColumn
            Get
                Return Me.columnStatusMsg
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property DateAddColumn() As DataColumn
            Get
                Return Me.columnDateAdd
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property DateDueColumn() As DataColumn
            Get
                Return Me.columnDateDue
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property CustomerJobColumn() As DataColumn
            Get
                Return Me.columnCustomerJob
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property BillableColumn() As DataColumn
            Get
                Return Me.columnBillable
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property AcctSoftIDColumn() As DataColumn
            Get
                Return Me.columnAcctSoftID
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property DescriptionColumn() As DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property PaymentMethodColumn() As DataColumn
            Get
                Return Me.columnPaymentMethod
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),
         Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Default ReadOnly Property Item(ByVal index As Integer) As BillsRow
            Get
                Return CType(Me.Rows(index), BillsRow)
            End Get
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event BillsRowChanging As BillsRowChangeEventHandler

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event BillsRowChanged As BillsRowChangeEventHandler

    End Class

End Class
