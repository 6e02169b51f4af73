Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ExcelCSVMappingRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ColumnHeading() As String
            Get
                Try 
                    Return CType(Me(Me.tableExcelCSVMapping.ColumnHeadingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColumnHeading' in table 'ExcelCSVMapping' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExcelCSVMapping.ColumnHeadingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ColumnName() As String
            Get
                Try 
                    Return CType(Me(Me.tableExcelCSVMapping.ColumnNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColumnName' in table 'ExcelCSVMapping' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExcelCSVMapping.ColumnNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableExcelCSVMapping.ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Value' in table 'ExcelCSVMapping' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExcelCSVMapping.ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MappingName() As String
            Get
                Try 
                    Return CType(Me(Me.tableExcelCSVMapping.MappingNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MappingName' in table 'ExcelCSVMapping' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExcelCSVMapping.MappingNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataType() As String
            Get
                If Me.IsDataTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableExcelCSVMapping.DataTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableExcelCSVMapping.DataTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MaxLength() As String
            Get
                Try 
                    Return CType(Me(Me.tableExcelCSVMapping.MaxLengthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxLength' in table 'ExcelCSVMapping' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExcelCSVMapping.MaxLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Separator() As String
            Get
                Try 
                    Return CType(Me(Me.tableExcelCSVMapping.SeparatorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Separator' in table 'ExcelCSVMapping' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExcelCSVMapping.SeparatorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataItemNameNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.DataItemNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataItemNameNull()
            Me(Me.tableExcelCSVMapping.DataItemNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsColumnHeadingNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.ColumnHeadingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetColumnHeadingNull()
            Me(Me.tableExcelCSVMapping.ColumnHeadingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsColumnNameNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.ColumnNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetColumnNameNull()
            Me(Me.tableExcelCSVMapping.ColumnNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsValueNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetValueNull()
            Me(Me.tableExcelCSVMapping.ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMappingNameNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.MappingNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMappingNameNull()
            Me(Me.tableExcelCSVMapping.MappingNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataTypeNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.DataTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataTypeNull()
            Me(Me.tableExcelCSVMapping.DataTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMaxLengthNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.MaxLengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMaxLengthNull()
            Me(Me.tableExcelCSVMapping.MaxLengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSeparatorNull() As Boolean
            Return Me.IsNull(Me.tableExcelCSVMapping.SeparatorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSeparatorNull()
            Me(Me.tableExcelCSVMapping.SeparatorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class BillPaymentPreferencesRow
        Inherits Global.System.Data.DataRow
        
        Private tableBillPaymentPreferences As BillPaymentPreferencesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBillPaymentPreferences = CType(Me.Table,BillPaymentPreferencesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableBillPaymentPreferences.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'BillPaymentPreferences' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Name() As String
            Get
                If Me.IsNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.NameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property QBAccount() As String
            Get
                If Me.IsQBAccountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.QBAccountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.QBAccountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankName() As String
            Get
                If Me.IsBankNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.BankNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.BankNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AccountNumber() As String
            Get
                If Me.IsAccountNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.AccountNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.AccountNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RoutingNumber() As String
            Get
                If Me.IsRoutingNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.RoutingNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.RoutingNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExportFormat() As String
            Get
                If Me.IsExportFormatNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ExportFormatColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ExportFormatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property QBVersion() As String
            Get
                If Me.IsQBVersionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.QBVersionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.QBVersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CompanyFile() As String
            Get
                If Me.IsCompanyFileNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CompanyFileColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CompanyFileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LastExportDate() As String
            Get
                If Me.IsLastExportDateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.LastExportDateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.LastExportDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ReturnAddr1() As String
            Get
                If Me.IsReturnAddr1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ReturnAddr1Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ReturnAddr1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ReturnName2() As String
            Get
                If Me.IsReturnName2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ReturnName2Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ReturnName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ReturnAddr2() As String
            Get
                If Me.IsReturnAddr2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ReturnAddr2Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ReturnAddr2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ReturnAddr3() As String
            Get
                If Me.IsReturnAddr3Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ReturnAddr3Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ReturnAddr3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ReturnAddr4() As String
            Get
                If Me.IsReturnAddr4Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ReturnAddr4Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ReturnAddr4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property City() As String
            Get
                If Me.IsCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property State() As String
            Get
                If Me.IsStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.StateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.StateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PostalCode() As String
            Get
                If Me.IsPostalCodeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.PostalCodeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.PostalCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACHCompanyID() As String
            Get
                If Me.IsACHCompanyIDNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ACHCompanyIDColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ACHCompanyIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CheckStyle() As String
            Get
                If Me.IsCheckStyleNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CheckStyleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CheckStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Country() As String
            Get
                If Me.IsCountryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CountryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillerID() As String
            Get
                If Me.IsBillerIDNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.BillerIDColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.BillerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StartDate() As String
            Get
                If Me.IsStartDateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.StartDateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.StartDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SourceType() As String
            Get
                If Me.IsSourceTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.SourceTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.SourceTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FilePrefix() As String
            Get
                If Me.IsFilePrefixNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.FilePrefixColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.FilePrefixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FileTypeName() As String
            Get
                If Me.IsFileTypeNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.FileTypeNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.FileTypeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FileTypeFileName() As String
            Get
                If Me.IsFileTypeFileNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.FileTypeFileNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.FileTypeFileNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EnhancedRemittance() As String
            Get
                If Me.IsEnhancedRemittanceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.EnhancedRemittanceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.EnhancedRemittanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACHPlus() As String
            Get
                If Me.IsACHPlusNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ACHPlusColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ACHPlusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseExpenseLines() As String
            Get
                If Me.IsUseExpenseLinesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseExpenseLinesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseExpenseLinesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AccountType() As String
            Get
                If Me.IsAccountTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.AccountTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.AccountTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ContactName() As String
            Get
                If Me.IsContactNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ContactNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ContactNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ContactEmail() As String
            Get
                If Me.IsContactEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ContactEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ContactEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CCRDivision() As String
            Get
                If Me.IsCCRDivisionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CCRDivisionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CCRDivisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ContactPhone() As String
            Get
                If Me.IsContactPhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ContactPhoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ContactPhoneColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
