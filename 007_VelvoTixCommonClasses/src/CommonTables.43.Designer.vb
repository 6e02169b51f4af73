Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    
    Partial Public Class BillPaymentPreferencesRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom2Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom2Null()
            Me(Me.tableBillPaymentPreferences.Custom2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom3Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom3Null()
            Me(Me.tableBillPaymentPreferences.Custom3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom4Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom4Null()
            Me(Me.tableBillPaymentPreferences.Custom4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUseDataFileOnlyNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.UseDataFileOnlyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUseDataFileOnlyNull()
            Me(Me.tableBillPaymentPreferences.UseDataFileOnlyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDoNotUseQBFileNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.DoNotUseQBFileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDoNotUseQBFileNull()
            Me(Me.tableBillPaymentPreferences.DoNotUseQBFileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankStreetNameNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.BankStreetNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankStreetNameNull()
            Me(Me.tableBillPaymentPreferences.BankStreetNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankCityNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.BankCityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankCityNull()
            Me(Me.tableBillPaymentPreferences.BankCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankStateNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.BankStateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankStateNull()
            Me(Me.tableBillPaymentPreferences.BankStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankPostalCodeNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.BankPostalCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankPostalCodeNull()
            Me(Me.tableBillPaymentPreferences.BankPostalCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom5Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom5Null()
            Me(Me.tableBillPaymentPreferences.Custom5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom6Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom6Null()
            Me(Me.tableBillPaymentPreferences.Custom6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom7Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom7Null()
            Me(Me.tableBillPaymentPreferences.Custom7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom8Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom8Null()
            Me(Me.tableBillPaymentPreferences.Custom8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustom9Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.Custom9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustom9Null()
            Me(Me.tableBillPaymentPreferences.Custom9Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class InternationalWireRow
        Inherits Global.System.Data.DataRow
        
        Private tableInternationalWire As InternationalWireDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableInternationalWire = CType(Me.Table,InternationalWireDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Name() As String
            Get
                If Me.IsNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.NameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillPayment() As String
            Get
                If Me.IsBillPaymentNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BillPaymentColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BillPaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentType() As String
            Get
                If Me.IsPaymentTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.PaymentTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.PaymentTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankName() As String
            Get
                If Me.IsBankNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AccountType() As String
            Get
                If Me.IsAccountTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.AccountTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.AccountTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RoutingNumber() As String
            Get
                If Me.IsRoutingNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.RoutingNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.RoutingNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankAccountNumber() As String
            Get
                If Me.IsBankAccountNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankAccountNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankAccountNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ListID() As String
            Get
                If Me.IsListIDNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.ListIDColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.ListIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Contact() As String
            Get
                If Me.IsContactNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.ContactColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.ContactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Email() As String
            Get
                If Me.IsEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.EmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.EmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACHCompanyNumber() As String
            Get
                If Me.IsACHCompanyNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.ACHCompanyNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.ACHCompanyNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentInstructions() As String
            Get
                If Me.IsPaymentInstructionsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.PaymentInstructionsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.PaymentInstructionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Currency() As String
            Get
                If Me.IsCurrencyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.CurrencyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.CurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NameOnCheck() As String
            Get
                If Me.IsNameOnCheckNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.NameOnCheckColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.NameOnCheckColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankAddr1() As String
            Get
                If Me.IsBankAddr1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankAddr1Column),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankAddr1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankCity() As String
            Get
                If Me.IsBankCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankCityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankState() As String
            Get
                If Me.IsBankStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankStateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankPostal() As String
            Get
                If Me.IsBankPostalNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankPostalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankPostalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankCountry() As String
            Get
                If Me.IsBankCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankCountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntName() As String
            Get
                If Me.IsBankIntNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntAddr1() As String
            Get
                If Me.IsBankIntAddr1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntAddr1Column),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntAddr1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntCity() As String
            Get
                If Me.IsBankIntCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntCityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntState() As String
            Get
                If Me.IsBankIntStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntStateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntPostal() As String
            Get
                If Me.IsBankIntPostalNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntPostalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntPostalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntCountry() As String
            Get
                If Me.IsBankIntCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntCountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntRoutingNumber() As String
            Get
                If Me.IsBankIntRoutingNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntRoutingNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntRoutingNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BranchId() As String
            Get
                If Me.IsBranchIdNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BranchIdColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BranchIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankIntType() As String
            Get
                If Me.IsBankIntTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.BankIntTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.BankIntTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PayeeCity() As String
            Get
                If Me.IsPayeeCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.PayeeCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.PayeeCityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PayeeCountry() As String
            Get
                If Me.IsPayeeCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.PayeeCountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.PayeeCountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IBANAccountNumber() As String
            Get
                If Me.IsIBANAccountNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableInternationalWire.IBANAccountNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableInternationalWire.IBANAccountNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableInternationalWire.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNameNull()
            Me(Me.tableInternationalWire.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillPaymentNull() As Boolean
            Return Me.IsNull(Me.tableInternationalWire.BillPaymentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillPaymentNull()
            Me(Me.tableInternationalWire.BillPaymentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPaymentTypeNull() As Boolean
            Return Me.IsNull(Me.tableInternationalWire.PaymentTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPaymentTypeNull()
            Me(Me.tableInternationalWire.PaymentTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankNameNull() As Boolean
            Return Me.IsNull(Me.tableInternationalWire.BankNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankNameNull()
            Me(Me.tableInternationalWire.BankNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAccountTypeNull() As Boolean
            Return Me.IsNull(Me.tableInternationalWire.AccountTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAccountTypeNull()
            Me(Me.tableInternationalWire.AccountTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRoutingNumberNull() As Boolean
            Return Me.IsNull(Me.tableInternationalWire.RoutingNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRoutingNumberNull()
            Me(Me.tableInternationalWire.RoutingNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankAccountNumberNull() As Boolean
            Return Me.IsNull(Me.tableInternationalWire.BankAccountNumberColumn)
        End Function
        
    End Class
    
End Class
