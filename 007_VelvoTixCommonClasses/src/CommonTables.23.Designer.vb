Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class InternationalWireDataTable
        Inherits Global.System.Data.TypedTableBase(Of InternationalWireRow)
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnBillPayment As Global.System.Data.DataColumn
        
        Private columnPaymentType As Global.System.Data.DataColumn
        
        Private columnBankName As Global.System.Data.DataColumn
        
        Private columnAccountType As Global.System.Data.DataColumn
        
        Private columnRoutingNumber As Global.System.Data.DataColumn
        
        Private columnBankAccountNumber As Global.System.Data.DataColumn
        
        Private columnListID As Global.System.Data.DataColumn
        
        Private columnContact As Global.System.Data.DataColumn
        
        Private columnEmail As Global.System.Data.DataColumn
        
        Private columnACHCompanyNumber As Global.System.Data.DataColumn
        
        Private columnPaymentInstructions As Global.System.Data.DataColumn
        
        Private columnCurrency As Global.System.Data.DataColumn
        
        Private columnNameOnCheck As Global.System.Data.DataColumn
        
        Private columnBankAddr1 As Global.System.Data.DataColumn
        
        Private columnBankCity As Global.System.Data.DataColumn
        
        Private columnBankState As Global.System.Data.DataColumn
        
        Private columnBankPostal As Global.System.Data.DataColumn
        
        Private columnBankCountry As Global.System.Data.DataColumn
        
        Private columnBankIntName As Global.System.Data.DataColumn
        
        Private columnBankIntAddr1 As Global.System.Data.DataColumn
        
        Private columnBankIntCity As Global.System.Data.DataColumn
        
        Private columnBankIntState As Global.System.Data.DataColumn
        
        Private columnBankIntPostal As Global.System.Data.DataColumn
        
        Private columnBankIntCountry As Global.System.Data.DataColumn
        
        Private columnBankIntRoutingNumber As Global.System.Data.DataColumn
        
        Private columnBranchId As Global.System.Data.DataColumn
        
        Private columnBankIntType As Global.System.Data.DataColumn
        
        Private columnPayeeCity As Global.System.Data.DataColumn
        
        Private columnPayeeCountry As Global.System.Data.DataColumn
        
        Private columnIBANAccountNumber As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "InternationalWire"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BillPaymentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBillPayment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PaymentTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AccountTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RoutingNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRoutingNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankAccountNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankAccountNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ListIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnListID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACHCompanyNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACHCompanyNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PaymentInstructionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentInstructions
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CurrencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameOnCheckColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNameOnCheck
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankAddr1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankAddr1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankCityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankCity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankState
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankPostalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankPostal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankCountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankCountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntAddr1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntAddr1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntCityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntCity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntState
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntPostalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntPostal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntCountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntCountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntRoutingNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntRoutingNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BranchIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBranchId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BankIntTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBankIntType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PayeeCityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPayeeCity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PayeeCountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPayeeCountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IBANAccountNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIBANAccountNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As InternationalWireRow
            Get
                Return CType(Me.Rows(index),InternationalWireRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event InternationalWireRowChanging As InternationalWireRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event InternationalWireRowChanged As InternationalWireRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event InternationalWireRowDeleting As InternationalWireRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event InternationalWireRowDeleted As InternationalWireRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddInternationalWireRow(ByVal row As InternationalWireRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddInternationalWireRow( _
                    ByVal Name As String,  _
                    ByVal BillPayment As String,  _
                    ByVal PaymentType As String,  _
                    ByVal BankName As String,  _
                    ByVal AccountType As String,  _
                    ByVal RoutingNumber As String,  _
                    ByVal BankAccountNumber As String,  _
                    ByVal ListID As String,  _
                    ByVal Contact As String,  _
                    ByVal Email As String,  _
                    ByVal ACHCompanyNumber As String,  _
                    ByVal PaymentInstructions As String,  _
                    ByVal Currency As String,  _
                    ByVal NameOnCheck As String,  _
                    ByVal BankAddr1 As String,  _
                    ByVal BankCity As String,  _
                    ByVal BankState As String,  _
                    ByVal BankPostal As String,  _
                    ByVal BankCountry As String,  _
                    ByVal BankIntName As String,  _
                    ByVal BankIntAddr1 As String,  _
                    ByVal BankIntCity As String,  _
                    ByVal BankIntState As String,  _
                    ByVal BankIntPostal As String,  _
                    ByVal BankIntCountry As String,  _
                    ByVal BankIntRoutingNumber As String,  _
                    ByVal BranchId As String,  _
                    ByVal BankIntType As String,  _
                    ByVal PayeeCity As String,  _
                    ByVal PayeeCountry As String,  _
                    ByVal IBANAccountNumber As String) As InternationalWireRow
            Dim rowInternationalWireRow As InternationalWireRow = CType(Me.NewRow,InternationalWireRow)
            Dim columnValuesArray() As Object = New Object() {Name, BillPayment, PaymentType, BankName, AccountType, RoutingNumber, BankAccountNumber, ListID, Contact, Email, ACHCompanyNumber, PaymentInstructions, Currency, NameOnCheck, BankAddr1, BankCity, BankState, BankPostal, BankCountry, BankIntName, BankIntAddr1, BankIntCity, BankIntState, BankIntPostal, BankIntCountry, BankIntRoutingNumber, BranchId, BankIntType, PayeeCity, PayeeCountry, IBANAccountNumber}
            rowInternationalWireRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowInternationalWireRow)
            Return rowInternationalWireRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InternationalWireDataTable = CType(MyBase.Clone,InternationalWireDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InternationalWireDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnName = MyBase.Columns("Name")
            Me.columnBillPayment = MyBase.Columns("BillPayment")
            Me.columnPaymentType = MyBase.Columns("PaymentType")
            Me.columnBankName = MyBase.Columns("BankName")
            Me.columnAccountType = MyBase.Columns("AccountType")
            Me.columnRoutingNumber = MyBase.Columns("RoutingNumber")
            Me.columnBankAccountNumber = MyBase.Columns("BankAccountNumber")
            Me.columnListID = MyBase.Columns("ListID")
            Me.columnContact = MyBase.Columns("Contact")
            Me.columnEmail = MyBase.Columns("Email")
            Me.columnACHCompanyNumber = MyBase.Columns("ACHCompanyNumber")
            Me.columnPaymentInstructions = MyBase.Columns("PaymentInstructions")
            Me.columnCurrency = MyBase.Columns("Currency")
            Me.columnNameOnCheck = MyBase.Columns("NameOnCheck")
            Me.columnBankAddr1 = MyBase.Columns("BankAddr1")
            Me.columnBankCity = MyBase.Columns("BankCity")
            Me.columnBankState = MyBase.Columns("BankState")
            Me.columnBankPostal = MyBase.Columns("BankPostal")
            Me.columnBankCountry = MyBase.Columns("BankCountry")
            Me.columnBankIntName = MyBase.Columns("BankIntName")
            Me.columnBankIntAddr1 = MyBase.Columns("BankIntAddr1")
            Me.columnBankIntCity = MyBase.Columns("BankIntCity")
            Me.columnBankIntState = MyBase.Columns("BankIntState")
            Me.columnBankIntPostal = MyBase.Columns("BankIntPostal")
            Me.columnBankIntCountry = MyBase.Columns("BankIntCountry")
            Me.columnBankIntRoutingNumber = MyBase.Columns("BankIntRoutingNumber")
            Me.columnBranchId = MyBase.Columns("BranchId")
            Me.columnBankIntType = MyBase.Columns("BankIntType")
            Me.columnPayeeCity = MyBase.Columns("PayeeCity")
            Me.columnPayeeCountry = MyBase.Columns("PayeeCountry")
            Me.columnIBANAccountNumber = MyBase.Columns("IBANAccountNumber")
        End Sub
        
    End Class
    
End Class
