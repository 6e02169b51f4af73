Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PositivePayPreferencesDataTable
        Inherits Global.System.Data.TypedTableBase(Of PositivePayPreferencesRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnImportSource As Global.System.Data.DataColumn
        
        Private columnImportFormat As Global.System.Data.DataColumn
        
        Private columnBankName As Global.System.Data.DataColumn
        
        Private columnAccountNumber As Global.System.Data.DataColumn
        
        Private columnRoutingNumber As Global.System.Data.DataColumn
        
        Private columnExportFormat As Global.System.Data.DataColumn
        
        Private columnQBVersion As Global.System.Data.DataColumn
        
        Private columnQBOEConnectionTkt As Global.System.Data.DataColumn
        
        Private columnQBOEInstallationId As Global.System.Data.DataColumn
        
        Private columnLastExportDate As Global.System.Data.DataColumn
        
        Private columnUseExportDateForVoid As Global.System.Data.DataColumn
        
        Private columnQBFileName As Global.System.Data.DataColumn
        
        Private columnIgnoreNonCheckNbrs As Global.System.Data.DataColumn
        
        Private columnCompanyFile As Global.System.Data.DataColumn
        
        Private columnFilePrefix As Global.System.Data.DataColumn
        
        Private columnDeliveryMethod As Global.System.Data.DataColumn
        
        Private columnEndPoint As Global.System.Data.DataColumn
        
        Private columnCompanyName As Global.System.Data.DataColumn
        
        Private columnFileExtension As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event PositivePayPreferencesRowDeleting As PositivePayPreferencesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event PositivePayPreferencesRowDeleted As PositivePayPreferencesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddPositivePayPreferencesRow(ByVal row As PositivePayPreferencesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddPositivePayPreferencesRow( _
                    ByVal Name As String,  _
                    ByVal ImportSource As String,  _
                    ByVal ImportFormat As String,  _
                    ByVal BankName As String,  _
                    ByVal AccountNumber As String,  _
                    ByVal RoutingNumber As String,  _
                    ByVal ExportFormat As String,  _
                    ByVal QBVersion As String,  _
                    ByVal QBOEConnectionTkt As String,  _
                    ByVal QBOEInstallationId As String,  _
                    ByVal LastExportDate As String,  _
                    ByVal UseExportDateForVoid As String,  _
                    ByVal QBFileName As String,  _
                    ByVal IgnoreNonCheckNbrs As String,  _
                    ByVal CompanyFile As String,  _
                    ByVal FilePrefix As String,  _
                    ByVal DeliveryMethod As String,  _
                    ByVal EndPoint As String,  _
                    ByVal CompanyName As String,  _
                    ByVal FileExtension As String) As PositivePayPreferencesRow
            Dim rowPositivePayPreferencesRow As PositivePayPreferencesRow = CType(Me.NewRow,PositivePayPreferencesRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, ImportSource, ImportFormat, BankName, AccountNumber, RoutingNumber, ExportFormat, QBVersion, QBOEConnectionTkt, QBOEInstallationId, LastExportDate, UseExportDateForVoid, QBFileName, IgnoreNonCheckNbrs, CompanyFile, FilePrefix, DeliveryMethod, EndPoint, CompanyName, FileExtension}
            rowPositivePayPreferencesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPositivePayPreferencesRow)
            Return rowPositivePayPreferencesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PositivePayPreferencesDataTable = CType(MyBase.Clone,PositivePayPreferencesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PositivePayPreferencesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnName = MyBase.Columns("Name")
            Me.columnImportSource = MyBase.Columns("ImportSource")
            Me.columnImportFormat = MyBase.Columns("ImportFormat")
            Me.columnBankName = MyBase.Columns("BankName")
            Me.columnAccountNumber = MyBase.Columns("AccountNumber")
            Me.columnRoutingNumber = MyBase.Columns("RoutingNumber")
            Me.columnExportFormat = MyBase.Columns("ExportFormat")
            Me.columnQBVersion = MyBase.Columns("QBVersion")
            Me.columnQBOEConnectionTkt = MyBase.Columns("QBOEConnectionTkt")
            Me.columnQBOEInstallationId = MyBase.Columns("QBOEInstallationId")
            Me.columnLastExportDate = MyBase.Columns("LastExportDate")
            Me.columnUseExportDateForVoid = MyBase.Columns("UseExportDateForVoid")
            Me.columnQBFileName = MyBase.Columns("QBFileName")
            Me.columnIgnoreNonCheckNbrs = MyBase.Columns("IgnoreNonCheckNbrs")
            Me.columnCompanyFile = MyBase.Columns("CompanyFile")
            Me.columnFilePrefix = MyBase.Columns("FilePrefix")
            Me.columnDeliveryMethod = MyBase.Columns("DeliveryMethod")
            Me.columnEndPoint = MyBase.Columns("EndPoint")
            Me.columnCompanyName = MyBase.Columns("CompanyName")
            Me.columnFileExtension = MyBase.Columns("FileExtension")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnImportSource = New Global.System.Data.DataColumn("ImportSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImportSource)
            Me.columnImportFormat = New Global.System.Data.DataColumn("ImportFormat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImportFormat)
            Me.columnBankName = New Global.System.Data.DataColumn("BankName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankName)
            Me.columnAccountNumber = New Global.System.Data.DataColumn("AccountNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountNumber)
            Me.columnRoutingNumber = New Global.System.Data.DataColumn("RoutingNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRoutingNumber)
            Me.columnExportFormat = New Global.System.Data.DataColumn("ExportFormat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExportFormat)
            Me.columnQBVersion = New Global.System.Data.DataColumn("QBVersion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBVersion)
            Me.columnQBOEConnectionTkt = New Global.System.Data.DataColumn("QBOEConnectionTkt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBOEConnectionTkt)
            Me.columnQBOEInstallationId = New Global.System.Data.DataColumn("QBOEInstallationId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBOEInstallationId)
            Me.columnLastExportDate = New Global.System.Data.DataColumn("LastExportDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastExportDate)
            Me.columnUseExportDateForVoid = New Global.System.Data.DataColumn("UseExportDateForVoid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseExportDateForVoid)
            Me.columnQBFileName = New Global.System.Data.DataColumn("QBFileName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBFileName)
            Me.columnIgnoreNonCheckNbrs = New Global.System.Data.DataColumn("IgnoreNonCheckNbrs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIgnoreNonCheckNbrs)
            Me.columnCompanyFile = New Global.System.Data.DataColumn("CompanyFile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyFile)
            Me.columnFilePrefix = New Global.System.Data.DataColumn("FilePrefix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilePrefix)
            Me.columnDeliveryMethod = New Global.System.Data.DataColumn("DeliveryMethod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeliveryMethod)
            Me.columnEndPoint = New Global.System.Data.DataColumn("EndPoint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndPoint)
            Me.columnCompanyName = New Global.System.Data.DataColumn("CompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyName)
            Me.columnFileExtension = New Global.System.Data.DataColumn("FileExtension", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFileExtension)
            Me.columnId.AutoIncrement = true
            Me.columnName.DefaultValue = CType("",String)
            Me.columnImportSource.DefaultValue = CType("",String)
            Me.columnImportFormat.DefaultValue = CType("",String)
            Me.columnBankName.DefaultValue = CType("",String)
            Me.columnAccountNumber.DefaultValue = CType("",String)
            Me.columnRoutingNumber.DefaultValue = CType("",String)
            Me.columnExportFormat.DefaultValue = CType("",String)
            Me.columnQBVersion.DefaultValue = CType("",String)
            Me.columnQBOEConnectionTkt.DefaultValue = CType("",String)
            Me.columnQBOEInstallationId.DefaultValue = CType("",String)
            Me.columnLastExportDate.DefaultValue = CType("",String)
            Me.columnUseExportDateForVoid.DefaultValue = CType("No",String)
            Me.columnQBFileName.DefaultValue = CType("",String)
            Me.columnIgnoreNonCheckNbrs.DefaultValue = CType("Yes",String)
            Me.columnCompanyFile.DefaultValue = CType("",String)
            Me.columnFilePrefix.DefaultValue = CType("eZPP",String)
            Me.columnDeliveryMethod.DefaultValue = CType("File",String)
            Me.columnEndPoint.DefaultValue = CType("",String)
            Me.columnCompanyName.DefaultValue = CType("",String)
            Me.columnFileExtension.DefaultValue = CType("csv",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewPositivePayPreferencesRow() As PositivePayPreferencesRow
            Return CType(Me.NewRow,PositivePayPreferencesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PositivePayPreferencesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PositivePayPreferencesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PositivePayPreferencesRowChanged(Me, New PositivePayPreferencesRowChangeEvent(CType(e.Row,PositivePayPreferencesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PositivePayPreferencesRowChanging(Me, New PositivePayPreferencesRowChangeEvent(CType(e.Row,PositivePayPreferencesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PositivePayPreferencesRowDeleted(Me, New PositivePayPreferencesRowChangeEvent(CType(e.Row,PositivePayPreferencesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PositivePayPreferencesRowDeleting(Me, New PositivePayPreferencesRowChangeEvent(CType(e.Row,PositivePayPreferencesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemovePositivePayPreferencesRow(ByVal row As PositivePayPreferencesRow)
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
            attribute2.FixedValue = "PositivePayPreferencesDataTable"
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
        
        Private Sub PositivePayPreferencesDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            If (e.Column.ColumnName = Me.QBFileNameColumn.ColumnName) Then
            End If
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ExcelCSVMappingDataTable
        Inherits Global.System.Data.TypedTableBase(Of ExcelCSVMappingRow)
        
        Private columnDataItemName As Global.System.Data.DataColumn
        
        Private columnColumnHeading As Global.System.Data.DataColumn
        
        Private columnColumnName As Global.System.Data.DataColumn
        
        Private columnValue As Global.System.Data.DataColumn
        
        Private columnMappingName As Global.System.Data.DataColumn
        
        Private columnDataType As Global.System.Data.DataColumn
        
        Private columnMaxLength As Global.System.Data.DataColumn
        
        Private columnSeparator As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ExcelCSVMapping"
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
        Public ReadOnly Property DataItemNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataItemName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ColumnHeadingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnHeading
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ColumnNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MappingNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMappingName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DataTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MaxLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaxLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SeparatorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeparator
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ExcelCSVMappingRow
            Get
                Return CType(Me.Rows(index),ExcelCSVMappingRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ExcelCSVMappingRowChanging As ExcelCSVMappingRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ExcelCSVMappingRowChanged As ExcelCSVMappingRowChangeEventHandler
        
    End Class
    
End Class
