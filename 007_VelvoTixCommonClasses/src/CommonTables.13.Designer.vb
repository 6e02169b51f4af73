Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ImportSettingsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ImportSettingsRow)
        
        Private columnConfigID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnQIFFormat As Global.System.Data.DataColumn
        
        Private columnMatchRange As Global.System.Data.DataColumn
        
        Private columnCleaingStatus As Global.System.Data.DataColumn
        
        Private columnDefaultAccount As Global.System.Data.DataColumn
        
        Private columnDefaultIncAccount As Global.System.Data.DataColumn
        
        Private columnDefaultItem As Global.System.Data.DataColumn
        
        Private columnDefaultPayee As Global.System.Data.DataColumn
        
        Private columnDefaultClass As Global.System.Data.DataColumn
        
        Private columnShowAcctNbr As Global.System.Data.DataColumn
        
        Private columnShowClasses As Global.System.Data.DataColumn
        
        Private columnShowCustomers As Global.System.Data.DataColumn
        
        Private columnUseVAT As Global.System.Data.DataColumn
        
        Private columnAutoApplyPayment As Global.System.Data.DataColumn
        
        Private columnMatchRefNo As Global.System.Data.DataColumn
        
        Private columnMatchRefNoExactly As Global.System.Data.DataColumn
        
        Private columnMatchPayee As Global.System.Data.DataColumn
        
        Private columnMatchAccount As Global.System.Data.DataColumn
        
        Private columnMatchMemo As Global.System.Data.DataColumn
        
        Private columnClearMatched As Global.System.Data.DataColumn
        
        Private columnQBPrevDays As Global.System.Data.DataColumn
        
        Private columnDefaultARAccount As Global.System.Data.DataColumn
        
        Private columnCreatePayee As Global.System.Data.DataColumn
        
        Private columnPaymentRTN As Global.System.Data.DataColumn
        
        Private columnPaymentBankAccount As Global.System.Data.DataColumn
        
        Private columnUseCustomerBalance As Global.System.Data.DataColumn
        
        Private columnPaymentQBKeyColumn As Global.System.Data.DataColumn
        
        Private columnPaymentQBKeyValue As Global.System.Data.DataColumn
        
        Private columnUpdateMatched As Global.System.Data.DataColumn
        
        Private columnDefaultRefNo As Global.System.Data.DataColumn
        
        Private columnShowItems As Global.System.Data.DataColumn
        
        Private columnShowLocation As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DefaultARAccountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefaultARAccount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CreatePayeeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCreatePayee
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PaymentRTNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentRTN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PaymentBankAccountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentBankAccount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UseCustomerBalanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseCustomerBalance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PaymentQBKeyColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentQBKeyColumn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PaymentQBKeyValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentQBKeyValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UpdateMatchedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUpdateMatched
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DefaultRefNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefaultRefNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ShowItemsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShowItems
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ShowLocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShowLocation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ImportSettingsRow
            Get
                Return CType(Me.Rows(index),ImportSettingsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ImportSettingsRowChanging As ImportSettingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ImportSettingsRowChanged As ImportSettingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ImportSettingsRowDeleting As ImportSettingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ImportSettingsRowDeleted As ImportSettingsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddImportSettingsRow(ByVal row As ImportSettingsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddImportSettingsRow( _
                    ByVal ConfigID As Integer,  _
                    ByVal Name As String,  _
                    ByVal QIFFormat As String,  _
                    ByVal MatchRange As String,  _
                    ByVal CleaingStatus As String,  _
                    ByVal DefaultAccount As String,  _
                    ByVal DefaultIncAccount As String,  _
                    ByVal DefaultItem As String,  _
                    ByVal DefaultPayee As String,  _
                    ByVal DefaultClass As String,  _
                    ByVal ShowAcctNbr As Boolean,  _
                    ByVal ShowClasses As Boolean,  _
                    ByVal ShowCustomers As Boolean,  _
                    ByVal UseVAT As Boolean,  _
                    ByVal AutoApplyPayment As Boolean,  _
                    ByVal MatchRefNo As Boolean,  _
                    ByVal MatchRefNoExactly As String,  _
                    ByVal MatchPayee As Boolean,  _
                    ByVal MatchAccount As Boolean,  _
                    ByVal MatchMemo As Boolean,  _
                    ByVal ClearMatched As Boolean,  _
                    ByVal QBPrevDays As String,  _
                    ByVal DefaultARAccount As String,  _
                    ByVal CreatePayee As String,  _
                    ByVal PaymentRTN As String,  _
                    ByVal PaymentBankAccount As String,  _
                    ByVal UseCustomerBalance As String,  _
                    ByVal PaymentQBKeyColumn As String,  _
                    ByVal PaymentQBKeyValue As String,  _
                    ByVal UpdateMatched As String,  _
                    ByVal DefaultRefNo As String,  _
                    ByVal ShowItems As String,  _
                    ByVal ShowLocation As String) As ImportSettingsRow
            Dim rowImportSettingsRow As ImportSettingsRow = CType(Me.NewRow,ImportSettingsRow)
            Dim columnValuesArray() As Object = New Object() {ConfigID, Name, QIFFormat, MatchRange, CleaingStatus, DefaultAccount, DefaultIncAccount, DefaultItem, DefaultPayee, DefaultClass, ShowAcctNbr, ShowClasses, ShowCustomers, UseVAT, AutoApplyPayment, MatchRefNo, MatchRefNoExactly, MatchPayee, MatchAccount, MatchMemo, ClearMatched, QBPrevDays, DefaultARAccount, CreatePayee, PaymentRTN, PaymentBankAccount, UseCustomerBalance, PaymentQBKeyColumn, PaymentQBKeyValue, UpdateMatched, DefaultRefNo, ShowItems, ShowLocation}
            rowImportSettingsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowImportSettingsRow)
            Return rowImportSettingsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ImportSettingsDataTable = CType(MyBase.Clone,ImportSettingsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ImportSettingsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnConfigID = MyBase.Columns("ConfigID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnQIFFormat = MyBase.Columns("QIFFormat")
            Me.columnMatchRange = MyBase.Columns("MatchRange")
            Me.columnCleaingStatus = MyBase.Columns("CleaingStatus")
            Me.columnDefaultAccount = MyBase.Columns("DefaultAccount")
            Me.columnDefaultIncAccount = MyBase.Columns("DefaultIncAccount")
            Me.columnDefaultItem = MyBase.Columns("DefaultItem")
            Me.columnDefaultPayee = MyBase.Columns("DefaultPayee")
            Me.columnDefaultClass = MyBase.Columns("DefaultClass")
            Me.columnShowAcctNbr = MyBase.Columns("ShowAcctNbr")
            Me.columnShowClasses = MyBase.Columns("ShowClasses")
            Me.columnShowCustomers = MyBase.Columns("ShowCustomers")
            Me.columnUseVAT = MyBase.Columns("UseVAT")
            Me.columnAutoApplyPayment = MyBase.Columns("AutoApplyPayment")
            Me.columnMatchRefNo = MyBase.Columns("MatchRefNo")
            Me.columnMatchRefNoExactly = MyBase.Columns("MatchRefNoExactly")
            Me.columnMatchPayee = MyBase.Columns("MatchPayee")
            Me.columnMatchAccount = MyBase.Columns("MatchAccount")
            Me.columnMatchMemo = MyBase.Columns("MatchMemo")
            Me.columnClearMatched = MyBase.Columns("ClearMatched")
            Me.columnQBPrevDays = MyBase.Columns("QBPrevDays")
            Me.columnDefaultARAccount = MyBase.Columns("DefaultARAccount")
            Me.columnCreatePayee = MyBase.Columns("CreatePayee")
            Me.columnPaymentRTN = MyBase.Columns("PaymentRTN")
            Me.columnPaymentBankAccount = MyBase.Columns("PaymentBankAccount")
            Me.columnUseCustomerBalance = MyBase.Columns("UseCustomerBalance")
            Me.columnPaymentQBKeyColumn = MyBase.Columns("PaymentQBKeyColumn")
            Me.columnPaymentQBKeyValue = MyBase.Columns("PaymentQBKeyValue")
            Me.columnUpdateMatched = MyBase.Columns("UpdateMatched")
            Me.columnDefaultRefNo = MyBase.Columns("DefaultRefNo")
            Me.columnShowItems = MyBase.Columns("ShowItems")
            Me.columnShowLocation = MyBase.Columns("ShowLocation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnConfigID = New Global.System.Data.DataColumn("ConfigID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfigID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnQIFFormat = New Global.System.Data.DataColumn("QIFFormat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQIFFormat)
            Me.columnMatchRange = New Global.System.Data.DataColumn("MatchRange", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatchRange)
            Me.columnCleaingStatus = New Global.System.Data.DataColumn("CleaingStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCleaingStatus)
            Me.columnDefaultAccount = New Global.System.Data.DataColumn("DefaultAccount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultAccount)
            Me.columnDefaultIncAccount = New Global.System.Data.DataColumn("DefaultIncAccount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultIncAccount)
            Me.columnDefaultItem = New Global.System.Data.DataColumn("DefaultItem", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultItem)
            Me.columnDefaultPayee = New Global.System.Data.DataColumn("DefaultPayee", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultPayee)
            Me.columnDefaultClass = New Global.System.Data.DataColumn("DefaultClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultClass)
            Me.columnShowAcctNbr = New Global.System.Data.DataColumn("ShowAcctNbr", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowAcctNbr)
            Me.columnShowClasses = New Global.System.Data.DataColumn("ShowClasses", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowClasses)
            Me.columnShowCustomers = New Global.System.Data.DataColumn("ShowCustomers", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowCustomers)
            Me.columnUseVAT = New Global.System.Data.DataColumn("UseVAT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseVAT)
            Me.columnAutoApplyPayment = New Global.System.Data.DataColumn("AutoApplyPayment", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoApplyPayment)
            Me.columnMatchRefNo = New Global.System.Data.DataColumn("MatchRefNo", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatchRefNo)
            Me.columnMatchRefNoExactly = New Global.System.Data.DataColumn("MatchRefNoExactly", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatchRefNoExactly)
            Me.columnMatchPayee = New Global.System.Data.DataColumn("MatchPayee", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatchPayee)
            Me.columnMatchAccount = New Global.System.Data.DataColumn("MatchAccount", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatchAccount)
            Me.columnMatchMemo = New Global.System.Data.DataColumn("MatchMemo", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatchMemo)
            Me.columnClearMatched = New Global.System.Data.DataColumn("ClearMatched", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClearMatched)
            Me.columnQBPrevDays = New Global.System.Data.DataColumn("QBPrevDays", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBPrevDays)
            Me.columnDefaultARAccount = New Global.System.Data.DataColumn("DefaultARAccount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultARAccount)
            Me.columnCreatePayee = New Global.System.Data.DataColumn("CreatePayee", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreatePayee)
            Me.columnPaymentRTN = New Global.System.Data.DataColumn("PaymentRTN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentRTN)
            Me.columnPaymentBankAccount = New Global.System.Data.DataColumn("PaymentBankAccount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentBankAccount)
            Me.columnUseCustomerBalance = New Global.System.Data.DataColumn("UseCustomerBalance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseCustomerBalance)
            Me.columnPaymentQBKeyColumn = New Global.System.Data.DataColumn("PaymentQBKeyColumn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentQBKeyColumn)
            Me.columnPaymentQBKeyValue = New Global.System.Data.DataColumn("PaymentQBKeyValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentQBKeyValue)
            Me.columnUpdateMatched = New Global.System.Data.DataColumn("UpdateMatched", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUpdateMatched)
            Me.columnDefaultRefNo = New Global.System.Data.DataColumn("DefaultRefNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultRefNo)
            Me.columnShowItems = New Global.System.Data.DataColumn("ShowItems", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowItems)
            Me.columnShowLocation = New Global.System.Data.DataColumn("ShowLocation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShowLocation)
            Me.columnName.DefaultValue = CType("",String)
            Me.columnQIFFormat.DefaultValue = CType("",String)
            Me.columnCleaingStatus.DefaultValue = CType("",String)
            Me.columnDefaultAccount.DefaultValue = CType("",String)
            Me.columnDefaultIncAccount.DefaultValue = CType("",String)
            Me.columnDefaultItem.DefaultValue = CType("",String)
            Me.columnDefaultPayee.DefaultValue = CType("",String)
            Me.columnDefaultClass.DefaultValue = CType("",String)
            Me.columnShowAcctNbr.DefaultValue = CType(false,Boolean)
            Me.columnShowClasses.DefaultValue = CType(false,Boolean)
            Me.columnShowCustomers.DefaultValue = CType(false,Boolean)
            Me.columnUseVAT.DefaultValue = CType(false,Boolean)
            Me.columnAutoApplyPayment.DefaultValue = CType(false,Boolean)
            Me.columnMatchRefNo.AllowDBNull = false
            Me.columnMatchRefNo.DefaultValue = CType(true,Boolean)
            Me.columnMatchRefNoExactly.DefaultValue = CType("No",String)
            Me.columnMatchPayee.AllowDBNull = false
            Me.columnMatchPayee.DefaultValue = CType(false,Boolean)
            Me.columnMatchAccount.AllowDBNull = false
            Me.columnMatchAccount.DefaultValue = CType(false,Boolean)
            Me.columnMatchMemo.AllowDBNull = false
            Me.columnMatchMemo.DefaultValue = CType(false,Boolean)
            Me.columnClearMatched.DefaultValue = CType(false,Boolean)
            Me.columnQBPrevDays.DefaultValue = CType("30",String)
            Me.columnDefaultARAccount.DefaultValue = CType("",String)
            Me.columnCreatePayee.DefaultValue = CType("FALSE",String)
            Me.columnPaymentRTN.DefaultValue = CType("",String)
            Me.columnPaymentBankAccount.DefaultValue = CType("",String)
            Me.columnUseCustomerBalance.DefaultValue = CType("True",String)
            Me.columnPaymentQBKeyColumn.DefaultValue = CType("ACH",String)
            Me.columnPaymentQBKeyValue.DefaultValue = CType("Y",String)
            Me.columnUpdateMatched.DefaultValue = CType("False",String)
            Me.columnDefaultRefNo.DefaultValue = CType("",String)
            Me.columnShowItems.DefaultValue = CType("",String)
            Me.columnShowLocation.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewImportSettingsRow() As ImportSettingsRow
            Return CType(Me.NewRow,ImportSettingsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ImportSettingsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ImportSettingsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ImportSettingsRowChanged(Me, New ImportSettingsRowChangeEvent(CType(e.Row,ImportSettingsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ImportSettingsRowChanging(Me, New ImportSettingsRowChangeEvent(CType(e.Row,ImportSettingsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ImportSettingsRowDeleted(Me, New ImportSettingsRowChangeEvent(CType(e.Row,ImportSettingsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ImportSettingsRowDeleting(Me, New ImportSettingsRowChangeEvent(CType(e.Row,ImportSettingsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveImportSettingsRow(ByVal row As ImportSettingsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
