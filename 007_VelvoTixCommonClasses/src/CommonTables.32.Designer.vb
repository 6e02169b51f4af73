Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClassesRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNameNull()
            Me(Me.tableClasses.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFullNameNull() As Boolean
            Return Me.IsNull(Me.tableClasses.FullNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFullNameNull()
            Me(Me.tableClasses.FullNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSublevelNull() As Boolean
            Return Me.IsNull(Me.tableClasses.SublevelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSublevelNull()
            Me(Me.tableClasses.SublevelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDisplayNameNull() As Boolean
            Return Me.IsNull(Me.tableClasses.DisplayNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDisplayNameNull()
            Me(Me.tableClasses.DisplayNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ExpenseLineRow
        Inherits Global.System.Data.DataRow
        
        Private tableExpenseLine As ExpenseLineDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableExpenseLine = CType(Me.Table,ExpenseLineDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AccountRef() As String
            Get
                If Me.IsAccountRefNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableExpenseLine.AccountRefColumn),String)
                End If
            End Get
            Set
                Me(Me.tableExpenseLine.AccountRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableExpenseLine.AmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount' in table 'ExpenseLine' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExpenseLine.AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Memo() As String
            Get
                If Me.IsMemoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableExpenseLine.MemoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableExpenseLine.MemoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CustomerRef() As String
            Get
                If Me.IsCustomerRefNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableExpenseLine.CustomerRefColumn),String)
                End If
            End Get
            Set
                Me(Me.tableExpenseLine.CustomerRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ClassRef() As String
            Get
                If Me.IsClassRefNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableExpenseLine.ClassRefColumn),String)
                End If
            End Get
            Set
                Me(Me.tableExpenseLine.ClassRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Billable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableExpenseLine.BillableColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Billable' in table 'ExpenseLine' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExpenseLine.BillableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillRefNo() As String
            Get
                If Me.IsBillRefNoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableExpenseLine.BillRefNoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableExpenseLine.BillRefNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAccountRefNull() As Boolean
            Return Me.IsNull(Me.tableExpenseLine.AccountRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAccountRefNull()
            Me(Me.tableExpenseLine.AccountRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAmountNull() As Boolean
            Return Me.IsNull(Me.tableExpenseLine.AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAmountNull()
            Me(Me.tableExpenseLine.AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMemoNull() As Boolean
            Return Me.IsNull(Me.tableExpenseLine.MemoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMemoNull()
            Me(Me.tableExpenseLine.MemoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCustomerRefNull() As Boolean
            Return Me.IsNull(Me.tableExpenseLine.CustomerRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCustomerRefNull()
            Me(Me.tableExpenseLine.CustomerRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsClassRefNull() As Boolean
            Return Me.IsNull(Me.tableExpenseLine.ClassRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetClassRefNull()
            Me(Me.tableExpenseLine.ClassRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillableNull() As Boolean
            Return Me.IsNull(Me.tableExpenseLine.BillableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillableNull()
            Me(Me.tableExpenseLine.BillableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillRefNoNull() As Boolean
            Return Me.IsNull(Me.tableExpenseLine.BillRefNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillRefNoNull()
            Me(Me.tableExpenseLine.BillRefNoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class VendorsRow
        Inherits Global.System.Data.DataRow
        
        Private tableVendors As VendorsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableVendors = CType(Me.Table,VendorsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVendors.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'Vendors' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVendors.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Name() As String
            Get
                If Me.IsNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.NameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FullName() As String
            Get
                If Me.IsFullNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.FullNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.FullNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DisplayName() As String
            Get
                If Me.IsDisplayNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.DisplayNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.DisplayNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SubLevel() As String
            Get
                If Me.IsSubLevelNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.SubLevelColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.SubLevelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AccountNumber() As String
            Get
                If Me.IsAccountNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.AccountNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.AccountNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Company() As String
            Get
                If Me.IsCompanyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.CompanyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.CompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Phone() As String
            Get
                If Me.IsPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.PhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.PhoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Email() As String
            Get
                If Me.IsEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.EmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.EmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillAddr1() As String
            Get
                If Me.IsBillAddr1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillAddr1Column),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BillAddr1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillAddr2() As String
            Get
                If Me.IsBillAddr2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillAddr2Column),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BillAddr2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillAddr3() As String
            Get
                If Me.IsBillAddr3Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillAddr3Column),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BillAddr3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillCity() As String
            Get
                If Me.IsBillCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BillCityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillState() As String
            Get
                If Me.IsBillStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BillStateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillPostalCode() As String
            Get
                If Me.IsBillPostalCodeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillPostalCodeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BillPostalCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Country() As String
            Get
                If Me.IsCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.CountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.CountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PrefillAccount() As String
            Get
                If Me.IsPrefillAccountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.PrefillAccountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.PrefillAccountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataExtensions() As String
            Get
                If Me.IsDataExtensionsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.DataExtensionsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.DataExtensionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillPayment() As String
            Get
                If Me.IsBillPaymentNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillPaymentColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BillPaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentType() As String
            Get
                If Me.IsPaymentTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.PaymentTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.PaymentTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorType() As String
            Get
                If Me.IsVendorTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.VendorTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.VendorTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankName() As String
            Get
                If Me.IsBankNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BankNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BankNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AccountType() As String
            Get
                If Me.IsAccountTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.AccountTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.AccountTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RoutingNumber() As String
            Get
                If Me.IsRoutingNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.RoutingNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.RoutingNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankAccountNumber() As String
            Get
                If Me.IsBankAccountNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BankAccountNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.BankAccountNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EditSequence() As String
            Get
                If Me.IsEditSequenceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.EditSequenceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.EditSequenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ListID() As String
            Get
                If Me.IsListIDNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.ListIDColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.ListIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Contact() As String
            Get
                If Me.IsContactNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.ContactColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.ContactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACHCompanyNumber() As String
            Get
                If Me.IsACHCompanyNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.ACHCompanyNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.ACHCompanyNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentInstructions() As String
            Get
                If Me.IsPaymentInstructionsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.PaymentInstructionsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.PaymentInstructionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Currency() As String
            Get
                If Me.IsCurrencyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.CurrencyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.CurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TypeOfQBObject() As String
            Get
                If Me.IsTypeOfQBObjectNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.TypeOfQBObjectColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.TypeOfQBObjectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TaxID() As String
            Get
                If Me.IsTaxIDNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.TaxIDColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.TaxIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NameOnCheck() As String
            Get
                If Me.IsNameOnCheckNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.NameOnCheckColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.NameOnCheckColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property QbVendorType() As String
            Get
                If Me.IsQbVendorTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.QbVendorTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.QbVendorTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FirstName() As String
            Get
                If Me.IsFirstNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.FirstNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVendors.FirstNameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
