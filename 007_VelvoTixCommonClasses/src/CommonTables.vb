Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class VendorsRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Reading never returns Nothing. A DBNull cell comes back as String.Empty, so a missing
        ''' last name and an empty one read the same here; call IsLastNameNull to tell them apart.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LastName() As String
            Get
                ' The null test must run before the cast, because converting DBNull to String
                ' throws InvalidCastException.
                If Me.IsLastNameNull Then
                    ' Example: a row loaded with DBNull in LastName returns "" here, so
                    ' LastName.Length is 0 and the caller gets no NullReferenceException, but
                    ' LastName = "" is also True for a stored blank.
                    Return String.Empty
                Else
                    ' On a deleted row the indexer throws DeletedRowInaccessibleException instead
                    ' of returning a value.
                    Return CType(Me(Me.tableVendors.LastNameColumn),String)
                End If
            End Get
            Set
                ' Writing "" stores an empty string, not DBNull, so IsLastNameNull returns False
                ' afterwards. Only SetLastNameNull clears the cell. Any write to a row whose
                ' RowState is Unchanged moves it to Modified.
                Me(Me.tableVendors.LastNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same mapping as LastName: DBNull reads as String.Empty, and IsBusinessUnitIdNull is the
        ''' way to tell null from empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BusinessUnitId() As String
            Get
                ' Example: if the cell holds DBNull, the test is True and String.Empty comes back
                ' without any cast; if it holds "42", the test is False and the stored text is
                ' returned.
                If Me.IsBusinessUnitIdNull Then
                    Return String.Empty
                Else
                    ' CType from Object to String goes through the Visual Basic runtime
                    ' conversion, so a stored number or Date would come back as text rather than
                    ' be rejected. DBNull never reaches this branch.
                    Return CType(Me(Me.tableVendors.BusinessUnitIdColumn),String)
                End If
            End Get
            Set
                ' Assigning String.Empty keeps a non-null cell that reads back the same as a null
                ' one. Clearing it takes SetBusinessUnitIdNull.
                Me(Me.tableVendors.BusinessUnitIdColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same mapping as LastName: DBNull reads as String.Empty, and IsBillAddrIDNull tells null
        ''' from empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillAddrID() As String
            Get
                ' A caller that writes the getter's result back, as in row.BillAddrID =
                ' row.BillAddrID, turns a DBNull cell into a stored empty string, and
                ' IsBillAddrIDNull then returns False.
                If Me.IsBillAddrIDNull Then
                    ' A DataView or Select filter of BillAddrID IS NULL matches only DBNull cells,
                    ' and BillAddrID = '' matches only stored empty strings, even though this
                    ' getter returns "" for both.
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.BillAddrIDColumn),String)
                End If
            End Get
            Set
                ' Assigning String.Empty stores a real empty value. SetBillAddrIDNull is the way
                ' to store DBNull.
                Me(Me.tableVendors.BillAddrIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same mapping as LastName: DBNull reads as String.Empty, and IsMobilePhoneNull tells null
        ''' from empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MobilePhone() As String
            Get
                ' To treat null and empty alike in a filter, the expression ISNULL(MobilePhone,
                ' '') = '' matches both kinds of cell, which mirrors what this getter returns.
                If Me.IsMobilePhoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.MobilePhoneColumn),String)
                End If
            End Get
            Set
                ' Assigning String.Empty stores a real empty value. SetMobilePhoneNull is the way
                ' to store DBNull.
                Me(Me.tableVendors.MobilePhoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same mapping as LastName: DBNull reads as String.Empty, and IsVendorIdNull tells null
        ''' from empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorId() As String
            Get
                ' Example: a new row from NewRow keeps DBNull here unless the column has a
                ' DefaultValue, so VendorId reads "" until it is assigned.
                If Me.IsVendorIdNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVendors.VendorIdColumn),String)
                End If
            End Get
            Set
                ' Assigning String.Empty stores a real empty value. SetVendorIdNull is the way to
                ' store DBNull.
                Me(Me.tableVendors.VendorIdColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the text properties there is no null guard, so reading a DBNull cell throws
        ''' StrongTypingException rather than returning a default date.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ModificationDate() As Date
            Get
                ' The cast fails with InvalidCastException when the cell holds DBNull. Only that
                ' exception type is caught, so an error from the indexer itself, such as reading a
                ' deleted row, passes through unwrapped.
                Try 
                    ' Example: a newly added row with nothing written to this column throws here
                    ' on its first read. Testing the cell first with DataRow.IsNull, or assigning
                    ' a date, avoids the exception.
                    Return CType(Me(Me.tableVendors.ModificationDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException is kept as InnerException.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ModificationDate' in table 'Vendors' is DBNull.", e)
                End Try
            End Get
            Set
                ' A Date cannot hold null. Assigning Nothing stores 1/1/0001 00:00:00
                ' (Date.MinValue) as a real value, not DBNull.
                Me(Me.tableVendors.ModificationDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule as ModificationDate: a DBNull cell throws on read instead of yielding a
        ''' default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CreationDate() As Date
            Get
                ' Only InvalidCastException is turned into StrongTypingException; other failures
                ' from the indexer pass through unchanged.
                Try 
                    ' CType on Object uses the Visual Basic runtime conversion, so a stored Date
                    ' comes back as it is, while DBNull fails the cast and goes to the catch
                    ' below.
                    Return CType(Me(Me.tableVendors.CreationDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    ' The message names both the column and the table, so the exceptions from the
                    ' two date getters can be told apart by their message.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CreationDate' in table 'Vendors' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning Nothing stores Date.MinValue, 1/1/0001 00:00:00, not DBNull.
                Me(Me.tableVendors.CreationDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each IsXNull method compares the current value of its cell with DBNull through
        ''' DataRow.IsNull. An empty string counts as not null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIDNull() As Boolean
            ' Example: a stored 0 or "" gives False, because only DBNull counts. A zero or empty
            ' value is an ordinary value.
            Return Me.IsNull(Me.tableVendors.IDColumn)
        End Function
        
        ''' <summary>
        ''' Convert.DBNull is DBNull.Value. The write goes through the same checks as any other
        ''' assignment. It raises ColumnChanging and ColumnChanged on the table, and it is refused
        ''' if the column does not allow DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIDNull()
            ' If ID is part of the table's primary key, its column has AllowDBNull set to False,
            ' and this assignment throws NoNullAllowedException.
            Me(Me.tableVendors.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This is the only way to see whether Name is missing rather than empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNameNull() As Boolean
            ' IsNull reads the row's default version, which is the proposed value during
            ' BeginEdit. After SetNameNull inside an edit, this already returns True before
            ' EndEdit.
            Return Me.IsNull(Me.tableVendors.NameColumn)
        End Function
        
        ''' <summary>
        ''' After this, IsNameNull returns True until a value is written again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNameNull()
            ' Inside BeginEdit this change stays proposed. CancelEdit restores the earlier Name,
            ' and EndEdit commits DBNull to the current version.
            Me(Me.tableVendors.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' On a row whose RowState is Deleted there is no current value to test, so this throws
        ''' DeletedRowInaccessibleException instead of returning a result.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFullNameNull() As Boolean
            Return Me.IsNull(Me.tableVendors.FullNameColumn)
        End Function
        
        ''' <summary>
        ''' Example: on a row loaded with FullName "A" and RowState Unchanged, this makes RowState
        ''' Modified. RejectChanges then restores "A", and IsFullNameNull returns False again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFullNameNull()
            Me(Me.tableVendors.FullNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The test looks only for DBNull. A DisplayName made only of spaces still counts as
        ''' present.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDisplayNameNull() As Boolean
            Return Me.IsNull(Me.tableVendors.DisplayNameColumn)
        End Function
        
        ''' <summary>
        ''' The row's Original version still returns the previous DisplayName until AcceptChanges,
        ''' after which DBNull becomes the original as well.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDisplayNameNull()
            Me(Me.tableVendors.DisplayNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Because the default version is read, a row made by NewRow and not yet added can be
        ''' tested too. Its cells hold each column's DefaultValue, which is DBNull unless one is
        ''' set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSubLevelNull() As Boolean
            Return Me.IsNull(Me.tableVendors.SubLevelColumn)
        End Function
        
        ''' <summary>
        ''' A ColumnChanging handler sees DBNull as e.ProposedValue and may replace it. After this
        ''' call, IsSubLevelNull reports whatever value the handler left.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSubLevelNull()
            Me(Me.tableVendors.SubLevelColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A False result does not mean there is usable content: "" and "0" both count as present,
        ''' so callers that need a real account number must check the value too.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAccountNumberNull() As Boolean
            Return Me.IsNull(Me.tableVendors.AccountNumberColumn)
        End Function
        
        ''' <summary>
        ''' This is the way to record absence. Assigning "" would store a non-null value, and
        ''' IsAccountNumberNull would then return False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAccountNumberNull()
            Me(Me.tableVendors.AccountNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Reading the cell raises no events and changes no state, unlike the setter, which goes
        ''' through ColumnChanging and ColumnChanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCompanyNull() As Boolean
            Return Me.IsNull(Me.tableVendors.CompanyColumn)
        End Function
        
        ''' <summary>
        ''' A DataView filtered or sorted on Company reevaluates the row when its value changes, so
        ''' this write can move the row into or out of such a view.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCompanyNull()
            Me(Me.tableVendors.CompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' DBNull.ToString returns an empty string, so formatting the raw cell with ToString hides
        ''' the null. This test is what keeps the distinction.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPhoneNull() As Boolean
            Return Me.IsNull(Me.tableVendors.PhoneColumn)
        End Function
        
        ''' <summary>
        ''' This clears only Phone. MobilePhone is a separate column with its own
        ''' SetMobilePhoneNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPhoneNull()
            Me(Me.tableVendors.PhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Call this before reading the raw cell with CType(..., String), because that conversion
        ''' throws InvalidCastException on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsEmailNull() As Boolean
            Return Me.IsNull(Me.tableVendors.EmailColumn)
        End Function
        
        ''' <summary>
        ''' On a row whose RowState is Deleted, this write throws DeletedRowInaccessibleException,
        ''' like any other assignment to that row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetEmailNull()
            Me(Me.tableVendors.EmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Each billing address field has its own null flag, so code looking for a missing address
        ''' must test BillAddr1, BillAddr2 and BillAddr3 separately. None of them implies another.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillAddr1Null() As Boolean
            Return Me.IsNull(Me.tableVendors.BillAddr1Column)
        End Function
        
        ''' <summary>
        ''' Clearing BillAddr1 does not clear BillAddr2 or BillAddr3. Removing a whole address takes
        ''' a call to each of the three setters.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillAddr1Null()
            Me(Me.tableVendors.BillAddr1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Example: BillAddr2 may be DBNull while BillAddr3 holds text. Nothing here moves later
        ''' address fields up to fill the gap.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillAddr2Null() As Boolean
            Return Me.IsNull(Me.tableVendors.BillAddr2Column)
        End Function
        
        ''' <summary>
        ''' If the row was Unchanged, it is Modified after this, so DataTable.GetChanges includes it
        ''' until AcceptChanges is called.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillAddr2Null()
            Me(Me.tableVendors.BillAddr2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Reading IsNull raises no events, so it can be called from ColumnChanging or RowChanged
        ''' handlers without triggering them again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillAddr3Null() As Boolean
            Return Me.IsNull(Me.tableVendors.BillAddr3Column)
        End Function
        
        ''' <summary>
        ''' Calling this from a ColumnChanged handler for the same row raises ColumnChanging and
        ''' ColumnChanged again, so such a handler needs a guard against recursion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillAddr3Null()
            Me(Me.tableVendors.BillAddr3Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' In a DataView sorted ascending on BillCity, rows for which this returns True come before
        ''' rows holding any text, including "".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillCityNull() As Boolean
            Return Me.IsNull(Me.tableVendors.BillCityColumn)
        End Function
        
        ''' <summary>
        ''' After this, a Select or DataView filter such as BillCity = 'X' no longer matches the
        ''' row, because DBNull equals no value in filter expressions.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillCityNull()
            Me(Me.tableVendors.BillCityColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The check is exact: a stored "" for BillState gives False, so code that saves blank
        ''' fields as "" never makes this True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillStateNull() As Boolean
            Return Me.IsNull(Me.tableVendors.BillStateColumn)
        End Function
        
        ''' <summary>
        ''' Unlike assigning String.Empty, this puts the cell in the state that both IS NULL filters
        ''' and IsBillStateNull recognize.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillStateNull()
            Me(Me.tableVendors.BillStateColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A postal code stored as "0" or "00000" counts as present. Only DBNull gives True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillPostalCodeNull() As Boolean
            Return Me.IsNull(Me.tableVendors.BillPostalCodeColumn)
        End Function
        
        ''' <summary>
        ''' Clearing the postal code leaves BillCity, BillState and Country as they were. No setter
        ''' here keeps the address fields consistent with one another.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillPostalCodeNull()
            Me(Me.tableVendors.BillPostalCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This reads the cell as it is now. After RejectChanges it reflects the restored Original
        ''' value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.tableVendors.CountryColumn)
        End Function
        
        ''' <summary>
        ''' Example: inside BeginEdit, SetCountryNull followed by assigning a new country leaves
        ''' only the last value proposed. EndEdit commits that value, and the null never reaches the
        ''' current version.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCountryNull()
            Me(Me.tableVendors.CountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The lookup uses the column object rather than its name, so changing ColumnName or the
        ''' column's ordinal does not affect this test.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPrefillAccountNull() As Boolean
            Return Me.IsNull(Me.tableVendors.PrefillAccountColumn)
        End Function
        
        ''' <summary>
        ''' A column's DefaultValue applies only when a row is created. This call stores DBNull and
        ''' does not fall back to that default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPrefillAccountNull()
            Me(Me.tableVendors.PrefillAccountColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Any stored value, even an empty one, gives False. The content of the cell is not
        ''' inspected.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataExtensionsNull() As Boolean
            Return Me.IsNull(Me.tableVendors.DataExtensionsColumn)
        End Function
        
        ''' <summary>
        ''' Storing DBNull here rather than an empty value is what lets IsDataExtensionsNull report
        ''' that the value is absent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataExtensionsNull()
            Me(Me.tableVendors.DataExtensionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' After AcceptChanges following SetBillPaymentNull, both the Original and Current versions
        ''' hold DBNull, and this keeps returning True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillPaymentNull() As Boolean
            Return Me.IsNull(Me.tableVendors.BillPaymentColumn)
        End Function
        
        ''' <summary>
        ''' A write outside BeginEdit is committed at once, so besides the column events it also
        ''' raises RowChanging and RowChanged with DataRowAction.Change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillPaymentNull()
            Me(Me.tableVendors.BillPaymentColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Checking this before converting the raw cell avoids InvalidCastException, because DBNull
        ''' converts to no primitive type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPaymentTypeNull() As Boolean
            Return Me.IsNull(Me.tableVendors.PaymentTypeColumn)
        End Function
        
        ''' <summary>
        ''' Setting PaymentType to DBNull does not touch BillPayment or PaymentInstructions. Each of
        ''' those fields is cleared on its own.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPaymentTypeNull()
            Me(Me.tableVendors.PaymentTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' VendorType and QbVendorType are separate columns with separate null flags, so a True
        ''' result here says nothing about QbVendorType.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsVendorTypeNull() As Boolean
            Return Me.IsNull(Me.tableVendors.VendorTypeColumn)
        End Function
        
        ''' <summary>
        ''' Only this row's cell is cleared. Other rows with the same VendorType keep theirs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetVendorTypeNull()
            Me(Me.tableVendors.VendorTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' BankName, AccountType, RoutingNumber and BankAccountNumber are tested one by one. No
        ''' method here reports whether the bank details are complete.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankNameNull() As Boolean
            Return Me.IsNull(Me.tableVendors.BankNameColumn)
        End Function
        
        ''' <summary>
        ''' Removing all bank details takes a call to each of the four bank setters. Clearing
        ''' BankName alone leaves the account numbers stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankNameNull()
            Me(Me.tableVendors.BankNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' AccountType is a different column from AccountNumber and BankAccountNumber, and each has
        ''' its own test.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAccountTypeNull() As Boolean
            Return Me.IsNull(Me.tableVendors.AccountTypeColumn)
        End Function
        
        ''' <summary>
        ''' Example: if RoutingNumber and BankAccountNumber hold values and only this method runs,
        ''' the row keeps an account number with no account type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAccountTypeNull()
            Me(Me.tableVendors.AccountTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Any stored value, even all zeros, gives False. Only DBNull gives True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRoutingNumberNull() As Boolean
            Return Me.IsNull(Me.tableVendors.RoutingNumberColumn)
        End Function
        
        ''' <summary>
        ''' ColumnChanging is raised before the value changes, so a handler that throws there leaves
        ''' the routing number as it was.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRoutingNumberNull()
            Me(Me.tableVendors.RoutingNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This reads the cell without any conversion, so it works even on cells whose contents
        ''' would fail a cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankAccountNumberNull() As Boolean
            Return Me.IsNull(Me.tableVendors.BankAccountNumberColumn)
        End Function
        
        ''' <summary>
        ''' Example: if the row was Unchanged, DataTable.GetChanges(DataRowState.Modified) includes
        ''' it after this call.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankAccountNumberNull()
            Me(Me.tableVendors.BankAccountNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' To find whether EditSequence was null before the latest change, read the cell with
        ''' DataRowVersion.Original and test for DBNull. This method sees only the default version.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsEditSequenceNull() As Boolean
            Return Me.IsNull(Me.tableVendors.EditSequenceColumn)
        End Function
        
        ''' <summary>
        ''' Clearing EditSequence does not touch ListID. The two cells are changed independently.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetEditSequenceNull()
            Me(Me.tableVendors.EditSequenceColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A DBNull ListID and a stored "" are distinct states, so code that matches rows by ListID
        ''' must decide how to treat each one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsListIDNull() As Boolean
            Return Me.IsNull(Me.tableVendors.ListIDColumn)
        End Function
        
        ''' <summary>
        ''' Example: an Unchanged row with ListID "A". After this call RowState is Modified, Current
        ''' holds DBNull, and Original still holds "A".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetListIDNull()
            Me(Me.tableVendors.ListIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Contact is a separate column from FirstName, LastName and FullName. A True result here
        ''' does not mean the name columns are empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsContactNull() As Boolean
            Return Me.IsNull(Me.tableVendors.ContactColumn)
        End Function
        
        ''' <summary>
        ''' Nothing here derives Contact from the name fields, so clearing it leaves FirstName and
        ''' LastName as they are.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetContactNull()
            Me(Me.tableVendors.ContactColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This is the check to run before converting ACHCompanyNumber to another type, because it
        ''' tests the cell without the cast that a typed read needs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACHCompanyNumberNull() As Boolean
            Return Me.IsNull(Me.tableVendors.ACHCompanyNumberColumn)
        End Function
        
        ''' <summary>
        ''' ColumnChanged receives e.ProposedValue as DBNull, which lets listeners tell a clear from
        ''' an ordinary edit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACHCompanyNumberNull()
            Me(Me.tableVendors.ACHCompanyNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Long or multi-line text is tested the same way. Length plays no part; only DBNull gives
        ''' True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPaymentInstructionsNull() As Boolean
            Return Me.IsNull(Me.tableVendors.PaymentInstructionsColumn)
        End Function
        
        ''' <summary>
        ''' A column MaxLength applies to text values, so DBNull is accepted whatever the limit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPaymentInstructionsNull()
            Me(Me.tableVendors.PaymentInstructionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' No fallback is supplied. A caller that needs a currency for a DBNull cell must choose
        ''' one itself.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCurrencyNull() As Boolean
            Return Me.IsNull(Me.tableVendors.CurrencyColumn)
        End Function
        
        ''' <summary>
        ''' Example: on a row in the Added state holding a currency, this stores DBNull and the row
        ''' stays Added, because a new row has no Original version to compare with.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCurrencyNull()
            Me(Me.tableVendors.CurrencyColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The test checks only for DBNull and does not validate which values the cell may hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTypeOfQBObjectNull() As Boolean
            Return Me.IsNull(Me.tableVendors.TypeOfQBObjectColumn)
        End Function
        
        ''' <summary>
        ''' After this, a filter TypeOfQBObject IS NULL includes the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTypeOfQBObjectNull()
            Me(Me.tableVendors.TypeOfQBObjectColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Any stored text, formatted or not, gives False. The format of the value is not checked.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTaxIDNull() As Boolean
            Return Me.IsNull(Me.tableVendors.TaxIDColumn)
        End Function
        
        ''' <summary>
        ''' Example: on a row that is already Modified, clearing TaxID keeps RowState Modified, and
        ''' RejectChanges restores the Original TaxID, not the value held just before this call.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTaxIDNull()
            Me(Me.tableVendors.TaxIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' NameOnCheck is tested independently of Name, FullName and DisplayName, and none of them
        ''' fills in for another here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNameOnCheckNull() As Boolean
            Return Me.IsNull(Me.tableVendors.NameOnCheckColumn)
        End Function
        
        ''' <summary>
        ''' Name, FullName and DisplayName are left unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNameOnCheckNull()
            Me(Me.tableVendors.NameOnCheckColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This column is independent of VendorType, whose own test is IsVendorTypeNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsQbVendorTypeNull() As Boolean
            Return Me.IsNull(Me.tableVendors.QbVendorTypeColumn)
        End Function
        
        ''' <summary>
        ''' Only QbVendorType is cleared. VendorType keeps its value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetQbVendorTypeNull()
            Me(Me.tableVendors.QbVendorTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Pairs with IsLastNameNull: a vendor with only a last name gives True here and False
        ''' there.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableVendors.FirstNameColumn)
        End Function
        
        ''' <summary>
        ''' Clearing FirstName does not clear FullName or DisplayName, which are separate columns
        ''' with their own setters.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFirstNameNull()
            Me(Me.tableVendors.FirstNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' LastName returns String.Empty for both a null and an empty cell, so this test is the
        ''' only way to tell them apart.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLastNameNull() As Boolean
            ' Inside BeginEdit this reads the proposed value, so it agrees with what the LastName
            ' getter returns at that moment.
            Return Me.IsNull(Me.tableVendors.LastNameColumn)
        End Function
        
        ''' <summary>
        ''' After this, LastName still reads String.Empty, but IsLastNameNull returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLastNameNull()
            ' Assigning String.Empty afterwards does not undo this; it stores empty text instead.
            ' Only RejectChanges or CancelEdit brings back the earlier value.
            Me(Me.tableVendors.LastNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' BusinessUnitId returns String.Empty for both a null and an empty cell, so only this test
        ''' separates the two.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBusinessUnitIdNull() As Boolean
            ' Code that groups rows through the BusinessUnitId getter puts null and empty cells in
            ' one group. This test is what splits them.
            Return Me.IsNull(Me.tableVendors.BusinessUnitIdColumn)
        End Function
        
        ''' <summary>
        ''' After this, BusinessUnitId reads String.Empty and IsBusinessUnitIdNull returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBusinessUnitIdNull()
            ' Example: an Unchanged row with BusinessUnitId "7". After this call RowState is
            ' Modified, the getter reads "", and the Original version still holds "7".
            Me(Me.tableVendors.BusinessUnitIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' BillAddrID returns String.Empty for both a null and an empty cell, so only this test
        ''' separates the two.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillAddrIDNull() As Boolean
            ' BillAddrID is independent of BillAddr1, BillAddr2 and BillAddr3, whose null flags
            ' are separate.
            Return Me.IsNull(Me.tableVendors.BillAddrIDColumn)
        End Function
        
        ''' <summary>
        ''' After this, BillAddrID reads String.Empty and IsBillAddrIDNull returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillAddrIDNull()
            ' Clearing BillAddrID leaves the billing address fields and BillCity untouched.
            Me(Me.tableVendors.BillAddrIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' MobilePhone returns String.Empty for both a null and an empty cell, so only this test
        ''' separates the two.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMobilePhoneNull() As Boolean
            ' MobilePhone and Phone each have their own null test, so a vendor may have one and
            ' not the other.
            Return Me.IsNull(Me.tableVendors.MobilePhoneColumn)
        End Function
        
        ''' <summary>
        ''' After this, MobilePhone reads String.Empty and IsMobilePhoneNull returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMobilePhoneNull()
            ' After AcceptChanges, DBNull becomes the Original value too, so a later RejectChanges
            ' no longer brings back the old number.
            Me(Me.tableVendors.MobilePhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
