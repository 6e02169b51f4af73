Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial  _
    Public Class BankTransactionsDataTable
        Inherits Global.System.Data.TypedTableBase(Of BankTransactionsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddBankTransactionsRow(ByVal row As BankTransactionsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddBankTransactionsRow( _
                    ByVal TranDate As Date,  _
                    ByVal TranType As String,  _
                    ByVal Amount As Decimal,  _
                    ByVal TxnID As String,  _
                    ByVal Name As String,  _
                    ByVal RefNo As String,  _
                    ByVal BankAcct As String,  _
                    ByVal Delete As Boolean,  _
                    ByVal Account As String,  _
                    ByVal Memo As String,  _
                    ByVal Payee As String,  _
                    ByVal AcctSoftID As String,  _
                    ByVal Status As String,  _
                    ByVal Message As String,  _
                    ByVal ParentID As String,  _
                    ByVal AcctSoftMatchID As String,  _
                    ByVal TranClass As String,  _
                    ByVal TranItems As String,  _
                    ByVal CustomerJob As String,  _
                    ByVal Billable As Boolean,  _
                    ByVal AutoApply As Boolean,  _
                    ByVal ToBePrinted As Boolean,  _
                    ByVal ClearStatus As String,  _
                    ByVal Addr1 As String,  _
                    ByVal Addr2 As String,  _
                    ByVal City As String,  _
                    ByVal State As String,  _
                    ByVal Postal As String,  _
                    ByVal Country As String,  _
                    ByVal ItemRef As String,  _
                    ByVal Currency As String,  _
                    ByVal EditSequence As String,  _
                    ByVal PayeeAcctNbr As String,  _
                    ByVal Quantity As Decimal,  _
                    ByVal Location As String) As BankTransactionsRow
            Dim rowBankTransactionsRow As BankTransactionsRow = CType(Me.NewRow,BankTransactionsRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, TranDate, TranType, Amount, TxnID, Name, RefNo, BankAcct, Delete, Account, Memo, Payee, AcctSoftID, Status, Message, ParentID, AcctSoftMatchID, TranClass, TranItems, CustomerJob, Billable, AutoApply, ToBePrinted, ClearStatus, Addr1, Addr2, City, State, Postal, Country, ItemRef, Currency, EditSequence, PayeeAcctNbr, Quantity, Location}
            rowBankTransactionsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowBankTransactionsRow)
            Return rowBankTransactionsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BankTransactionsDataTable = CType(MyBase.Clone,BankTransactionsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BankTransactionsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnTranDate = MyBase.Columns("TranDate")
            Me.columnTranType = MyBase.Columns("TranType")
            Me.columnAmount = MyBase.Columns("Amount")
            Me.columnTxnID = MyBase.Columns("TxnID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnRefNo = MyBase.Columns("RefNo")
            Me.columnBankAcct = MyBase.Columns("BankAcct")
            Me.columnDelete = MyBase.Columns("Delete")
            Me.columnAccount = MyBase.Columns("Account")
            Me.columnMemo = MyBase.Columns("Memo")
            Me.columnPayee = MyBase.Columns("Payee")
            Me.columnAcctSoftID = MyBase.Columns("AcctSoftID")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnMessage = MyBase.Columns("Message")
            Me.columnParentID = MyBase.Columns("ParentID")
            Me.columnAcctSoftMatchID = MyBase.Columns("AcctSoftMatchID")
            Me.columnTranClass = MyBase.Columns("TranClass")
            Me.columnTranItems = MyBase.Columns("TranItems")
            Me.columnCustomerJob = MyBase.Columns("CustomerJob")
            Me.columnBillable = MyBase.Columns("Billable")
            Me.columnAutoApply = MyBase.Columns("AutoApply")
            Me.columnToBePrinted = MyBase.Columns("ToBePrinted")
            Me.columnClearStatus = MyBase.Columns("ClearStatus")
            Me.columnAddr1 = MyBase.Columns("Addr1")
            Me.columnAddr2 = MyBase.Columns("Addr2")
            Me.columnCity = MyBase.Columns("City")
            Me.columnState = MyBase.Columns("State")
            Me.columnPostal = MyBase.Columns("Postal")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnItemRef = MyBase.Columns("ItemRef")
            Me.columnCurrency = MyBase.Columns("Currency")
            Me.columnEditSequence = MyBase.Columns("EditSequence")
            Me.columnPayeeAcctNbr = MyBase.Columns("PayeeAcctNbr")
            Me.columnQuantity = MyBase.Columns("Quantity")
            Me.columnLocation = MyBase.Columns("Location")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnTranDate = New Global.System.Data.DataColumn("TranDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTranDate)
            Me.columnTranType = New Global.System.Data.DataColumn("TranType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTranType)
            Me.columnAmount = New Global.System.Data.DataColumn("Amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount)
            Me.columnTxnID = New Global.System.Data.DataColumn("TxnID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTxnID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnRefNo = New Global.System.Data.DataColumn("RefNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefNo)
            Me.columnBankAcct = New Global.System.Data.DataColumn("BankAcct", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankAcct)
            Me.columnDelete = New Global.System.Data.DataColumn("Delete", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelete)
            Me.columnAccount = New Global.System.Data.DataColumn("Account", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccount)
            Me.columnMemo = New Global.System.Data.DataColumn("Memo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemo)
            Me.columnPayee = New Global.System.Data.DataColumn("Payee", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPayee)
            Me.columnAcctSoftID = New Global.System.Data.DataColumn("AcctSoftID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcctSoftID)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnMessage = New Global.System.Data.DataColumn("Message", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessage)
            Me.columnParentID = New Global.System.Data.DataColumn("ParentID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParentID)
            Me.columnAcctSoftMatchID = New Global.System.Data.DataColumn("AcctSoftMatchID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcctSoftMatchID)
            Me.columnTranClass = New Global.System.Data.DataColumn("TranClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTranClass)
            Me.columnTranItems = New Global.System.Data.DataColumn("TranItems", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTranItems)
            Me.columnCustomerJob = New Global.System.Data.DataColumn("CustomerJob", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomerJob)
            Me.columnBillable = New Global.System.Data.DataColumn("Billable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillable)
            Me.columnAutoApply = New Global.System.Data.DataColumn("AutoApply", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoApply)
            Me.columnToBePrinted = New Global.System.Data.DataColumn("ToBePrinted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnToBePrinted)
            Me.columnClearStatus = New Global.System.Data.DataColumn("ClearStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClearStatus)
            Me.columnAddr1 = New Global.System.Data.DataColumn("Addr1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddr1)
            Me.columnAddr2 = New Global.System.Data.DataColumn("Addr2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddr2)
            Me.columnCity = New Global.System.Data.DataColumn("City", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCity)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnPostal = New Global.System.Data.DataColumn("Postal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostal)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnItemRef = New Global.System.Data.DataColumn("ItemRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemRef)
            Me.columnCurrency = New Global.System.Data.DataColumn("Currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency)
            Me.columnEditSequence = New Global.System.Data.DataColumn("EditSequence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEditSequence)
            Me.columnPayeeAcctNbr = New Global.System.Data.DataColumn("PayeeAcctNbr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPayeeAcctNbr)
            Me.columnQuantity = New Global.System.Data.DataColumn("Quantity", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity)
            Me.columnLocation = New Global.System.Data.DataColumn("Location", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocation)
            Me.columnID.AutoIncrement = true
            Me.columnTranType.DefaultValue = CType("",String)
            Me.columnAmount.DefaultValue = CType(0.0D,Decimal)
            Me.columnTxnID.DefaultValue = CType("",String)
            Me.columnName.DefaultValue = CType("",String)
            Me.columnRefNo.DefaultValue = CType("",String)
            Me.columnBankAcct.DefaultValue = CType("",String)
            Me.columnAccount.DefaultValue = CType("",String)
            Me.columnMemo.DefaultValue = CType("",String)
            Me.columnPayee.DefaultValue = CType("",String)
            Me.columnAcctSoftID.DefaultValue = CType("",String)
            Me.columnStatus.DefaultValue = CType("",String)
            Me.columnMessage.DefaultValue = CType("",String)
            Me.columnParentID.DefaultValue = CType("",String)
            Me.columnAcctSoftMatchID.DefaultValue = CType("",String)
            Me.columnTranClass.DefaultValue = CType("",String)
            Me.columnTranItems.DefaultValue = CType("",String)
            Me.columnCustomerJob.DefaultValue = CType("",String)
            Me.columnBillable.DefaultValue = CType(false,Boolean)
            Me.columnToBePrinted.DefaultValue = CType(false,Boolean)
            Me.columnClearStatus.DefaultValue = CType("",String)
            Me.columnAddr1.DefaultValue = CType("",String)
            Me.columnAddr2.DefaultValue = CType("",String)
            Me.columnCity.DefaultValue = CType("",String)
            Me.columnState.DefaultValue = CType("",String)
            Me.columnPostal.DefaultValue = CType("",String)
            Me.columnCountry.DefaultValue = CType("",String)
            Me.columnItemRef.DefaultValue = CType("",String)
            Me.columnCurrency.DefaultValue = CType("",String)
            Me.columnEditSequence.DefaultValue = CType("",String)
            Me.columnPayeeAcctNbr.DefaultValue = CType("",String)
            Me.columnQuantity.DefaultValue = CType(0,Decimal)
            Me.columnLocation.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewBankTransactionsRow() As BankTransactionsRow
            Return CType(Me.NewRow,BankTransactionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BankTransactionsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BankTransactionsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.BankTransactionsRowChangedEvent) Is Nothing) Then
                RaiseEvent BankTransactionsRowChanged(Me, New BankTransactionsRowChangeEvent(CType(e.Row,BankTransactionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.BankTransactionsRowChangingEvent) Is Nothing) Then
                RaiseEvent BankTransactionsRowChanging(Me, New BankTransactionsRowChangeEvent(CType(e.Row,BankTransactionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.BankTransactionsRowDeletedEvent) Is Nothing) Then
                RaiseEvent BankTransactionsRowDeleted(Me, New BankTransactionsRowChangeEvent(CType(e.Row,BankTransactionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.BankTransactionsRowDeletingEvent) Is Nothing) Then
                RaiseEvent BankTransactionsRowDeleting(Me, New BankTransactionsRowChangeEvent(CType(e.Row,BankTransactionsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveBankTransactionsRow(ByVal row As BankTransactionsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As CommonTables = New CommonTables()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "BankTransactionsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class BillsRow
        Inherits Global.System.Data.DataRow
        
        Private tableBills As BillsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBills = CType(Me.Table,BillsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableBills.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'Bills' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBills.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TxnID() As String
            Get
                If Me.IsTxnIDNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBills.TxnIDColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBills.TxnIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RefNo() As String
            Get
                If Me.IsRefNoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBills.RefNoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBills.RefNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBills.AmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount' in table 'Bills' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBills.AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Terms() As String
            Get
                If Me.IsTermsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBills.TermsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBills.TermsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Memo() As String
            Get
                If Me.IsMemoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBills.MemoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBills.MemoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Vendor() As String
            Get
                If Me.IsVendorNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBills.VendorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBills.VendorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExpenseList() As String
            Get
                If Me.IsExpenseListNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBills.ExpenseListColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBills.ExpenseListColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
