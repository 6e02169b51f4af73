Option Strict Off
Option Explicit On

Imports System
Imports System.Data


Partial Public Class CommonTables
    Inherits DataSet
    
    Partial Public Class ImportSettingsRow
        Inherits DataRow
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property QIFFormat() As String
            Get
                If Me.IsQIFFormatNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.QIFFormatColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.QIFFormatColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MatchRange() As String
            Get
                Try 
                    Return CType(Me(Me.tableImportSettings.MatchRangeColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MatchRange' in table 'ImportSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImportSettings.MatchRangeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CleaingStatus() As String
            Get
                If Me.IsCleaingStatusNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.CleaingStatusColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.CleaingStatusColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DefaultAccount() As String
            Get
                If Me.IsDefaultAccountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.DefaultAccountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.DefaultAccountColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DefaultIncAccount() As String
            Get
                If Me.IsDefaultIncAccountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.DefaultIncAccountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.DefaultIncAccountColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DefaultItem() As String
            Get
                If Me.IsDefaultItemNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.DefaultItemColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.DefaultItemColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DefaultPayee() As String
            Get
                If Me.IsDefaultPayeeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.DefaultPayeeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.DefaultPayeeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DefaultClass() As String
            Get
                If Me.IsDefaultClassNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.DefaultClassColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.DefaultClassColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ShowAcctNbr() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableImportSettings.ShowAcctNbrColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ShowAcctNbr' in table 'ImportSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImportSettings.ShowAcctNbrColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ShowClasses() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableImportSettings.ShowClassesColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ShowClasses' in table 'ImportSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImportSettings.ShowClassesColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ShowCustomers() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableImportSettings.ShowCustomersColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ShowCustomers' in table 'ImportSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImportSettings.ShowCustomersColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseVAT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableImportSettings.UseVATColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'UseVAT' in table 'ImportSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImportSettings.UseVATColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AutoApplyPayment() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableImportSettings.AutoApplyPaymentColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AutoApplyPayment' in table 'ImportSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImportSettings.AutoApplyPaymentColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MatchRefNo() As Boolean
            Get
                Return CType(Me(Me.tableImportSettings.MatchRefNoColumn),Boolean)
            End Get
            Set
                Me(Me.tableImportSettings.MatchRefNoColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MatchRefNoExactly() As String
            Get
                If Me.IsMatchRefNoExactlyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.MatchRefNoExactlyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.MatchRefNoExactlyColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MatchPayee() As Boolean
            Get
                Return CType(Me(Me.tableImportSettings.MatchPayeeColumn),Boolean)
            End Get
            Set
                Me(Me.tableImportSettings.MatchPayeeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MatchAccount() As Boolean
            Get
                Return CType(Me(Me.tableImportSettings.MatchAccountColumn),Boolean)
            End Get
            Set
                Me(Me.tableImportSettings.MatchAccountColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MatchMemo() As Boolean
            Get
                Return CType(Me(Me.tableImportSettings.MatchMemoColumn),Boolean)
            End Get
            Set
                Me(Me.tableImportSettings.MatchMemoColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ClearMatched() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableImportSettings.ClearMatchedColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ClearMatched' in table 'ImportSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableImportSettings.ClearMatchedColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property QBPrevDays() As String
            Get
                If Me.IsQBPrevDaysNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.QBPrevDaysColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.QBPrevDaysColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DefaultARAccount() As String
            Get
                If Me.IsDefaultARAccountNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableImportSettings.DefaultARAccountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.DefaultARAccountColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CreatePayee() As String
            Get
                If Me.IsCreatePayeeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.CreatePayeeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.CreatePayeeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentRTN() As String
            Get
                If Me.IsPaymentRTNNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.PaymentRTNColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.PaymentRTNColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentBankAccount() As String
            Get
                If Me.IsPaymentBankAccountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.PaymentBankAccountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.PaymentBankAccountColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseCustomerBalance() As String
            Get
                If Me.IsUseCustomerBalanceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.UseCustomerBalanceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.UseCustomerBalanceColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentQBKeyColumn() As String
            Get
                If Me.IsPaymentQBKeyColumnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.PaymentQBKeyColumnColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.PaymentQBKeyColumnColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentQBKeyValue() As String
            Get
                If Me.IsPaymentQBKeyValueNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.PaymentQBKeyValueColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.PaymentQBKeyValueColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UpdateMatched() As String
            Get
                If Me.IsUpdateMatchedNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.UpdateMatchedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.UpdateMatchedColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DefaultRefNo() As String
            Get
                If Me.IsDefaultRefNoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.DefaultRefNoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.DefaultRefNoColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ShowItems() As String
            Get
                If Me.IsShowItemsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.ShowItemsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.ShowItemsColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ShowLocation() As String
            Get
                If Me.IsShowLocationNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableImportSettings.ShowLocationColumn),String)
                End If
            End Get
            Set
                Me(Me.tableImportSettings.ShowLocationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsConfigIDNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.ConfigIDColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetConfigIDNull()
            Me(Me.tableImportSettings.ConfigIDColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.NameColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNameNull()
            Me(Me.tableImportSettings.NameColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsQIFFormatNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.QIFFormatColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetQIFFormatNull()
            Me(Me.tableImportSettings.QIFFormatColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMatchRangeNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.MatchRangeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMatchRangeNull()
            Me(Me.tableImportSettings.MatchRangeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCleaingStatusNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.CleaingStatusColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCleaingStatusNull()
            Me(Me.tableImportSettings.CleaingStatusColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDefaultAccountNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.DefaultAccountColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDefaultAccountNull()
            Me(Me.tableImportSettings.DefaultAccountColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDefaultIncAccountNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.DefaultIncAccountColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDefaultIncAccountNull()
            Me(Me.tableImportSettings.DefaultIncAccountColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDefaultItemNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.DefaultItemColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDefaultItemNull()
            Me(Me.tableImportSettings.DefaultItemColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDefaultPayeeNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.DefaultPayeeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDefaultPayeeNull()
            Me(Me.tableImportSettings.DefaultPayeeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDefaultClassNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.DefaultClassColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDefaultClassNull()
            Me(Me.tableImportSettings.DefaultClassColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsShowAcctNbrNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.ShowAcctNbrColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetShowAcctNbrNull()
            Me(Me.tableImportSettings.ShowAcctNbrColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsShowClassesNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.ShowClassesColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetShowClassesNull()
            Me(Me.tableImportSettings.ShowClassesColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsShowCustomersNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.ShowCustomersColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetShowCustomersNull()
            Me(Me.tableImportSettings.ShowCustomersColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUseVATNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.UseVATColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUseVATNull()
            Me(Me.tableImportSettings.UseVATColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAutoApplyPaymentNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.AutoApplyPaymentColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAutoApplyPaymentNull()
            Me(Me.tableImportSettings.AutoApplyPaymentColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMatchRefNoExactlyNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.MatchRefNoExactlyColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMatchRefNoExactlyNull()
            Me(Me.tableImportSettings.MatchRefNoExactlyColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsClearMatchedNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.ClearMatchedColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetClearMatchedNull()
            Me(Me.tableImportSettings.ClearMatchedColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsQBPrevDaysNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.QBPrevDaysColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetQBPrevDaysNull()
            Me(Me.tableImportSettings.QBPrevDaysColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDefaultARAccountNull() As Boolean
            Return Me.IsNull(Me.tableImportSettings.DefaultARAccountColumn)
        End Function
        
    End Class
    
End Class
