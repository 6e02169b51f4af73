' Gives typed, null-aware access to the columns of one bill-payment preferences row held in a
' typed DataSet. String properties read and write single columns, and paired Is...Null and
' Set...Null methods test for or store DBNull in each column. Every member reaches the data
' through the row's own indexer or IsNull call, keyed by a column object taken from
' tableBillPaymentPreferences, so that field must be set before any member is used. The shown
' string getters turn DBNull into String.Empty rather than failing, so callers that must tell a
' missing value from an empty one ask the matching Is...Null method first. Writes through setters
' or Set...Null change the stored data and, by DataRow rules, the row's RowState and change
' events.
Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet

    Partial Public Class BillPaymentPreferencesRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Reads fold null to empty: a DBNull cell reads as "", a stored "12345" reads back as
        ''' "12345", and the getter never hands DBNull to the caller. DebuggerNonUserCode makes the
        ''' debugger step over this accessor when only user code is being debugged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankPostalCode() As String
            Get
                ' The null test has to come before the cast, so CType only ever receives a stored
                ' value and never DBNull.
                If Me.IsBankPostalCodeNull = True Then
                    ' Because empty stands in for null, a "" read back is ambiguous: it may be a
                    ' stored empty string or DBNull, and only IsBankPostalCodeNull tells them
                    ' apart.
                    Return String.Empty
                Else
                    ' The indexer returns Object, so the conversion to String happens at run time
                    ' under Visual Basic conversion rules; a stored value that cannot become a
                    ' String raises InvalidCastException here.
                    Return CType(Me(Me.tableBillPaymentPreferences.BankPostalCodeColumn),String)
                End If
            End Get
            Set
                ' DataRow checks the value against the column's type, length and read-only
                ' settings at this assignment, so a bad value throws here; the write also fires
                ' ColumnChanging and ColumnChanged and turns an Unchanged row into Modified.
                ' Assigning "" stores an empty string, not DBNull.
                Me(Me.tableBillPaymentPreferences.BankPostalCodeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Custom5 follows the BankPostalCode rules; for example, a row whose Custom5 cell is
        ''' DBNull reads "", and after Custom5 = "A" it reads "A" and IsCustom5Null becomes False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom5() As String
            Get
                ' Routing the null check through IsCustom5Null keeps one definition of "missing"
                ' for both the getter and callers.
                If Me.IsCustom5Null = True Then
                    Return String.Empty
                Else
                    ' Reached only when the cell holds a real value, so the cast sees stored data.
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom5Column),String)
                End If
            End Get
            Set
                ' A Detached row stays Detached after this write; only rows already in the table
                ' move from Unchanged to Modified.
                Me(Me.tableBillPaymentPreferences.Custom5Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Same read rule as Custom5: DBNull in the Custom6 cell reads as String.Empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom6() As String
            Get
                ' Testing before reading is what keeps the getter from passing DBNull to the
                ' conversion below.
                If Me.IsCustom6Null = True Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom6Column),String)
                End If
            End Get
            Set
                ' Inside BeginEdit the value goes to the proposed version, and CancelEdit discards
                ' it; outside an edit it takes effect at once.
                Me(Me.tableBillPaymentPreferences.Custom6Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Custom7 keeps the same fold-to-empty rule, so a caller writing Custom7 back unchanged
        ''' after a read stores "" where DBNull used to be.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom7() As String
            Get
                ' The comparison with True is equivalent to testing the Boolean directly.
                If Me.IsCustom7Null = True Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom7Column),String)
                End If
            End Get
            Set
                ' RejectChanges on the row restores the value this assignment replaced, and
                ' AcceptChanges makes it the new original.
                Me(Me.tableBillPaymentPreferences.Custom7Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Custom8 reads "" for DBNull and the stored text otherwise.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom8() As String
            Get
                If Me.IsCustom8Null = True Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom8Column),String)
                End If
            End Get
            Set
                ' A column marked ReadOnly makes this assignment throw ReadOnlyException once the
                ' row belongs to a table.
                Me(Me.tableBillPaymentPreferences.Custom8Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Custom9 is the last of the shown string accessors; it shares their read and write rules.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom9() As String
            Get
                ' Keeps the null test ahead of the cast, as in the accessors above.
                If Me.IsCustom9Null = True Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom9Column),String)
                End If
            End Get
            Set
                ' The assignment goes through the DataRow indexer, so ColumnChanged handlers on
                ' the table see the new Custom9 value.
                Me(Me.tableBillPaymentPreferences.Custom9Column) = value
            End Set
        End Property

        ''' <summary>
        ''' True only when the ID cell holds DBNull; any stored value, even an empty or zero one,
        ''' counts as present.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIDNull() As Boolean
            ' Passing the column object rather than its name lets DataRow skip a lookup by name.
            Return Me.IsNull(Me.tableBillPaymentPreferences.IDColumn)
        End Function

        ''' <summary>
        ''' After this call IsIDNull returns True. A column with AllowDBNull set to False refuses
        ''' DBNull, so on such a column this call throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIDNull()
            ' Convert.DBNull is the same object as DBNull.Value, the marker that IsNull tests for.
            Me(Me.tableBillPaymentPreferences.IDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Example: a new row with no Name assigned and no column default reads as DBNull, so this
        ''' returns True until a value is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.NameColumn)
        End Function

        ''' <summary>
        ''' Clearing Name this way, instead of storing "", is what makes IsNameNull report it as
        ''' missing afterwards.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNameNull()
            Me(Me.tableBillPaymentPreferences.NameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same test as the others, applied to the QBAccount column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsQBAccountNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.QBAccountColumn)
        End Function

        ''' <summary>
        ''' Writing DBNull still counts as a change: an Unchanged row becomes Modified and change
        ''' events fire.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetQBAccountNull()
            Me(Me.tableBillPaymentPreferences.QBAccountColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Lets a caller choose between a stored BankName and a fallback without reading the raw
        ''' cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBankNameNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.BankNameColumn)
        End Function

        ''' <summary>
        ''' RejectChanges on the row undoes this clearing and brings the previous BankName back.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBankNameNull()
            Me(Me.tableBillPaymentPreferences.BankNameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Check this before casting the raw AccountNumber value, because DBNull cannot be cast to
        ''' the column's own data type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAccountNumberNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.AccountNumberColumn)
        End Function

        ''' <summary>
        ''' Inside BeginEdit the DBNull is only proposed; EndEdit applies it and CancelEdit drops
        ''' it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAccountNumberNull()
            Me(Me.tableBillPaymentPreferences.AccountNumberColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A stored empty RoutingNumber is not null here; only DBNull makes this return True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRoutingNumberNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.RoutingNumberColumn)
        End Function

        ''' <summary>
        ''' Follows the same DBNull write as SetAccountNumberNull, on the RoutingNumber column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRoutingNumberNull()
            Me(Me.tableBillPaymentPreferences.RoutingNumberColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether ExportFormat holds DBNull rather than a stored value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsExportFormatNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ExportFormatColumn)
        End Function

        ''' <summary>
        ''' Writing DBNull into ExportFormat fires ColumnChanging first, so a handler there can see
        ''' the change before it lands.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetExportFormatNull()
            Me(Me.tableBillPaymentPreferences.ExportFormatColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For QBVersion, as for every column here, DBNull is the only value counted as null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsQBVersionNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.QBVersionColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in QBVersion; the cell keeps it until another value is assigned or the
        ''' change is rejected.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetQBVersionNull()
            Me(Me.tableBillPaymentPreferences.QBVersionColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests CompanyFile for DBNull, the state a cell is in before any value or default is
        ''' given.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCompanyFileNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.CompanyFileColumn)
        End Function

        ''' <summary>
        ''' A row that is Added stays Added after this write; RowState moves to Modified only from
        ''' Unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCompanyFileNull()
            Me(Me.tableBillPaymentPreferences.CompanyFileColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Test before reading LastExportDate through the indexer, since the raw value may be
        ''' DBNull and not a value of the column's own type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLastExportDateNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.LastExportDateColumn)
        End Function

        ''' <summary>
        ''' After clearing, IsLastExportDateNull returns True until a new value is stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLastExportDateNull()
            Me(Me.tableBillPaymentPreferences.LastExportDateColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ReturnAddr1 through ReturnAddr4 and ReturnName2 each have their own independent null
        ''' test; clearing one leaves the others as they were.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsReturnAddr1Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ReturnAddr1Column)
        End Function

        ''' <summary>
        ''' Clears only ReturnAddr1; to blank a whole return address each line needs its own call.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetReturnAddr1Null()
            Me(Me.tableBillPaymentPreferences.ReturnAddr1Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull test, applied to ReturnName2.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsReturnName2Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ReturnName2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetReturnName2Null()
            Me(Me.tableBillPaymentPreferences.ReturnName2Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For example, with ReturnAddr1 stored and ReturnAddr2 cleared, IsReturnAddr1Null is False
        ''' while this returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsReturnAddr2Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ReturnAddr2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetReturnAddr2Null()
            Me(Me.tableBillPaymentPreferences.ReturnAddr2Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests the third return-address line on its own.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsReturnAddr3Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ReturnAddr3Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetReturnAddr3Null()
            Me(Me.tableBillPaymentPreferences.ReturnAddr3Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests the fourth return-address line on its own.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsReturnAddr4Null() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ReturnAddr4Column)
        End Function

        ''' <summary>
        ''' Leaves ReturnAddr1 through ReturnAddr3 untouched.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetReturnAddr4Null()
            Me(Me.tableBillPaymentPreferences.ReturnAddr4Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' City, State, PostalCode and Country are tested separately, so a partly filled address
        ''' gives a mix of True and False across these methods.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCityNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.CityColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCityNull()
            Me(Me.tableBillPaymentPreferences.CityColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True only when State holds DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.StateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStateNull()
            Me(Me.tableBillPaymentPreferences.StateColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests PostalCode for the return address; BankPostalCode is a separate column with its
        ''' own null state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPostalCodeNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.PostalCodeColumn)
        End Function

        ''' <summary>
        ''' Clearing PostalCode does not affect BankPostalCode, which keeps whatever it holds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPostalCodeNull()
            Me(Me.tableBillPaymentPreferences.PostalCodeColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests the ACHCompanyID column for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACHCompanyIDNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ACHCompanyIDColumn)
        End Function

        ''' <summary>
        ''' A column with AllowDBNull set to False rejects this write, just as with ID.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACHCompanyIDNull()
            Me(Me.tableBillPaymentPreferences.ACHCompanyIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCheckStyleNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.CheckStyleColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCheckStyleNull()
            Me(Me.tableBillPaymentPreferences.CheckStyleColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True when Country is DBNull, independent of the other address columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.CountryColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCountryNull()
            Me(Me.tableBillPaymentPreferences.CountryColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests BillerID for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBillerIDNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.BillerIDColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in BillerID; reading the raw cell afterwards yields DBNull.Value until it
        ''' is replaced.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBillerIDNull()
            Me(Me.tableBillPaymentPreferences.BillerIDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Check this before casting the raw StartDate value, which may be DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStartDateNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.StartDateColumn)
        End Function

        ''' <summary>
        ''' Clearing StartDate is undone by RejectChanges and committed by AcceptChanges, as with
        ''' any DataRow write.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStartDateNull()
            Me(Me.tableBillPaymentPreferences.StartDateColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests SourceType for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSourceTypeNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.SourceTypeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSourceTypeNull()
            Me(Me.tableBillPaymentPreferences.SourceTypeColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' FilePrefix, FileTypeName and FileTypeFileName each keep their own null state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFilePrefixNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.FilePrefixColumn)
        End Function

        ''' <summary>
        ''' Leaves FileTypeName and FileTypeFileName as they were.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFilePrefixNull()
            Me(Me.tableBillPaymentPreferences.FilePrefixColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFileTypeNameNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.FileTypeNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFileTypeNameNull()
            Me(Me.tableBillPaymentPreferences.FileTypeNameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True only when FileTypeFileName holds DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFileTypeFileNameNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.FileTypeFileNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFileTypeFileNameNull()
            Me(Me.tableBillPaymentPreferences.FileTypeFileNameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For EnhancedRemittance, DBNull means no value stored, which differs from any stored
        ''' value, including a stored False or zero.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsEnhancedRemittanceNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.EnhancedRemittanceColumn)
        End Function

        ''' <summary>
        ''' After this write, IsEnhancedRemittanceNull returns True even if the cell held a value
        ''' before.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetEnhancedRemittanceNull()
            Me(Me.tableBillPaymentPreferences.EnhancedRemittanceColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests ACHPlus for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACHPlusNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ACHPlusColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACHPlusNull()
            Me(Me.tableBillPaymentPreferences.ACHPlusColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests UseExpenseLines for DBNull, which is distinct from any stored setting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUseExpenseLinesNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.UseExpenseLinesColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUseExpenseLinesNull()
            Me(Me.tableBillPaymentPreferences.UseExpenseLinesColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests AccountType for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAccountTypeNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.AccountTypeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAccountTypeNull()
            Me(Me.tableBillPaymentPreferences.AccountTypeColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' ContactName, ContactEmail and ContactPhone each carry their own null state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsContactNameNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ContactNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetContactNameNull()
            Me(Me.tableBillPaymentPreferences.ContactNameColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True only when ContactEmail is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsContactEmailNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ContactEmailColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetContactEmailNull()
            Me(Me.tableBillPaymentPreferences.ContactEmailColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests CCRDivision for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCCRDivisionNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.CCRDivisionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCCRDivisionNull()
            Me(Me.tableBillPaymentPreferences.CCRDivisionColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests ContactPhone for DBNull, independent of ContactName and ContactEmail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsContactPhoneNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.ContactPhoneColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetContactPhoneNull()
            Me(Me.tableBillPaymentPreferences.ContactPhoneColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' UseVendors, UseOtherNames, UseEmployees and UseCustomers are tested one by one; for
        ''' example, with UseVendors stored and UseOtherNames cleared, this returns False while
        ''' IsUseOtherNamesNull returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUseVendorsNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.UseVendorsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUseVendorsNull()
            Me(Me.tableBillPaymentPreferences.UseVendorsColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull test, applied to UseOtherNames.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUseOtherNamesNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.UseOtherNamesColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUseOtherNamesNull()
            Me(Me.tableBillPaymentPreferences.UseOtherNamesColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull test, applied to UseEmployees.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUseEmployeesNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.UseEmployeesColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUseEmployeesNull()
            Me(Me.tableBillPaymentPreferences.UseEmployeesColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull test, applied to UseCustomers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUseCustomersNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.UseCustomersColumn)
        End Function

        ''' <summary>
        ''' Clearing UseCustomers leaves the other Use... columns as they were.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUseCustomersNull()
            Me(Me.tableBillPaymentPreferences.UseCustomersColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests PaymentTypes for DBNull, using IsNull with the column object like every test
        ''' above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPaymentTypesNull() As Boolean
            Return Me.IsNull(Me.tableBillPaymentPreferences.PaymentTypesColumn)
        End Function

    End Class

End Class
