' Reads bills, vendor credits and journal entries from QuickBooks through the QBFC13 message-set
' API and copies each returned record into a row of the shared CommonTables data tables; it also
' writes bills and vendor credits back as add requests. Each public method follows one path:
' confirm QBSessionMgr is set, take a request set from GetLatestMsgSetRequest, append a request,
' send it with DoRequests, then act on the status code of the first response. The query methods
' map filter name/value pairs onto the request's filter elements. The add methods fill the request
' from a BillsRow and expense lines through the private BuildBillAddRq overloads, then write the
' outcome into the row's Status and StatusMsg. QBSessionMgr is shared class state and must be
' connected before any call, or the method throws.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports VelvoTix.CommonClasses
Imports AcctingBaseClass

Partial Public Class QBProvider
    Inherits AcctSoftBaseClass
#Region "Bill Functions"
    ''' <summary>
    ''' Gets Quickbooks Bills according to the filters provided.
    ''' </summary>
    ''' <param name="filter"></param>
    ''' <param name="filtervalue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetBills(ByVal filter() As String, ByVal filtervalue() As String) As VelvoTix.CommonClasses.CommonTables.BillsDataTable
        log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Without a session no request can be sent, so the method fails before building
            ' anything; the Catch below logs this and rethrows it to the caller.
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bill Retrieval")
            Dim refnumberlist As String()
            ' The table is created before the query so that a successful query with no records can
            ' still come back as a table with zero rows.
            Dim BillTable As New VelvoTix.CommonClasses.CommonTables.BillsDataTable
            Dim msgsetRequest As QBFC13Lib.IMsgSetRequest
            Dim msgsetResponse As QBFC13Lib.IMsgSetResponse
            Dim billQueryRq As QBFC13Lib.IBillQuery
            Dim responseList As QBFC13Lib.IResponseList
            Dim response As QBFC13Lib.IResponse
            Dim result As QBFC13Lib.IBillRetList
            ' GLClass and ExpAcct are declared outside the row loop and cleared after each row is
            ' added, so a bill without expense lines does not inherit the previous bill's account
            ' or class.
            Dim GLClass As String = ""
            Dim ExpAcct As String = ""
            Dim amount As Decimal

            msgsetRequest = GetLatestMsgSetRequest()
            ' roeContinue lets QuickBooks keep processing later requests in the set after one
            ' fails; only one request is appended here, so that request's own status code decides
            ' the outcome.
            msgsetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            billQueryRq = msgsetRequest.AppendBillQueryRq()
            ' Line items are requested so that ExpenseLineRetList is filled on each returned bill,
            ' which the expense account and class logic below depends on.
            billQueryRq.IncludeLineItems.SetValue(True)
            ' filter(i) is paired with filtervalue(i), so filtervalue must have at least as many
            ' items as filter or indexing throws and the Catch rethrows.
            For cnt1 As Integer = 0 To filter.Length - 1
                ' Names are lowercased first, so "StartDate" and "startdate" both match; unknown
                ' names add no criteria and raise no error.
                Select Case filter(cnt1).ToLower
                    Case "payee"
                        billQueryRq.ORBillQuery.BillFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalue(cnt1))
                    Case "refnumber"
                        billQueryRq.ORBillQuery.RefNumberList.Add(filtervalue(cnt1))
                    Case "refnumbers"
                        If filtervalue(cnt1).Length > 0 Then
                            ' Several reference numbers can come in one value separated by "~";
                            ' for example "A100~A101" adds A100 and A101 to the list, and an empty
                            ' value adds nothing.
                            refnumberlist = filtervalue(cnt1).Split("~")
                            For Each addnumber In refnumberlist
                                billQueryRq.ORBillQuery.RefNumberList.Add(addnumber)
                            Next
                        End If
                    Case "startdate"
                        ' Date.Parse follows the current culture, so the text must be in a form
                        ' that culture reads; a value that cannot be parsed throws and reaches the
                        ' Catch.
                        billQueryRq.ORBillQuery.BillFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(Date.Parse(filtervalue(cnt1)))
                    Case "enddate"
                        billQueryRq.ORBillQuery.BillFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(Date.Parse(filtervalue(cnt1)))
                End Select
            Next
            log.Debug(msgsetRequest.ToXMLString)
            ' DoRequests sends the whole request set through the open session and returns the
            ' matching response set.
            msgsetResponse = QBSessionMgr.DoRequests(msgsetRequest)
            ' With no response list the caller gets Nothing rather than an empty table, so callers
            ' must handle both results.
            If msgsetResponse.ResponseList Is Nothing Then Return Nothing
            log.Debug(msgsetResponse.ToXMLString)
            responseList = msgsetResponse.ResponseList
            ' Only one request was appended, so the first response belongs to the bill query.
            response = responseList.GetAt(0)
            'check status to ensure processing without error or warning condition.
            If response.StatusCode = 0 Or response.StatusCode = 500 Then    'Status = 0 request processed
                Dim tID As String
                Dim amountdue As Decimal
                Dim duedate As Date
                Dim refnumber As String
                Dim pAcct As String
                Dim vendor As String
                Dim txdate As Date
                Dim memo As String
                ' Detail is assigned to a typed list without a cast; with Option Strict Off this
                ' conversion is late-bound and is checked at run time.
                result = response.Detail
                Dim countretlist As Integer
                Dim aBill As CommonStructs.BillTransaction = Nothing
                ' A successful status with no Detail yields the empty table.
                If result Is Nothing Then Return BillTable

                For countretlist = 0 To result.Count - 1
                    Dim billret As QBFC13Lib.IBillRet = result.GetAt(countretlist)
                    ' TxnID, VendorRef, APAccountRef and TxnDate are read without null checks.
                    ' Memo, RefNumber, DueDate and AmountDue may be absent, so they get defaults.
                    tID = billret.TxnID.GetValue
                    vendor = billret.VendorRef.FullName.GetValue
                    pAcct = billret.APAccountRef.FullName.GetValue
                    txdate = billret.TxnDate.GetValue
                    If Not billret.Memo Is Nothing Then
                        memo = billret.Memo.GetValue
                    Else
                        memo = ""
                    End If
                    If Not billret.RefNumber Is Nothing Then
                        refnumber = billret.RefNumber.GetValue
                    Else
                        refnumber = ""
                    End If
                    If Not billret.DueDate Is Nothing Then
                        duedate = billret.DueDate.GetValue
                    Else
                        ' Date.MinValue marks a bill that has no due date, so the row's date
                        ' column still receives a value.
                        duedate = Date.MinValue
                    End If
                    ' amountdue is reset to zero after each row, so a bill without AmountDue
                    ' records 0 rather than the previous bill's amount.
                    If Not billret.AmountDue Is Nothing Then
                        amountdue = CDec(billret.AmountDue.GetValue)
                    End If
                    ' A single expense line supplies its account and optional class. Two or more
                    ' lines are reported as "-split-" with no class; for example, a bill with a
                    ' Rent line and a Utilities line gets ExpAcct "-split-".
                    If Not billret.ExpenseLineRetList Is Nothing Then
                        If billret.ExpenseLineRetList.Count > 1 Then
                            ExpAcct = "-split-"
                        Else
                            ExpAcct = billret.ExpenseLineRetList.GetAt(0).AccountRef.FullName.GetValue
                            If Not billret.ExpenseLineRetList.GetAt(0).ClassRef Is Nothing Then
                                GLClass = billret.ExpenseLineRetList.GetAt(0).ClassRef.FullName.GetValue
                            End If
                        End If
                    End If
                    ' Arguments are positional and must follow the parameter order of AddBillsRow.
                    ' The values read above fill their slots, the fixed text "QBImport" fills one
                    ' slot, and the remaining slots get empty strings or False.
                    BillTable.AddBillsRow(tID, refnumber, amountdue, "", memo, vendor, "", "", GLClass,
                                          False, "", pAcct, ExpAcct, "QBImport", "", txdate, duedate, "", "", "", "", "")
                    ExpAcct = ""
                    GLClass = ""
                    amountdue = 0.0
                Next
            End If
            Return BillTable
        Catch ex As Exception
            ' The error is logged here and then rethrown, so callers still receive the exception
            ' and can report it themselves.
            log.Error("Error get filtered Bills. ", ex)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Return a list of Vendor Credits transactions based on matching the filter and filtervalue args.
    '''     Filter args may be: Payee, RefNumber, TxnId
    ''' </summary>
    ''' <param name="filter"></param>
    ''' <param name="filtervalue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Function GetVendorCredits(ByVal filter As String, ByVal filtervalue As String) As VelvoTix.CommonClasses.CommonTables.BillsDataTable
        log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bill Retrieval")
            Dim vendorcreditTable As New VelvoTix.CommonClasses.CommonTables.BillsDataTable
            Dim msgsetRequest As QBFC13Lib.IMsgSetRequest
            Dim msgsetResponse As QBFC13Lib.IMsgSetResponse
            Dim billQueryRq As QBFC13Lib.IVendorCreditQuery
            Dim responseList As QBFC13Lib.IResponseList
            Dim response As QBFC13Lib.IResponse
            Dim resultlist As QBFC13Lib.IVendorCreditRetList

            msgsetRequest = GetLatestMsgSetRequest()
            msgsetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            billQueryRq = msgsetRequest.AppendVendorCreditQueryRq()
            ' Only one filter applies per call. Names are compared case-sensitively, so "payee"
            ' matches nothing, and any unrecognised name sends the query with no criteria.
            If filter.Equals("Payee") Then
                billQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalue)
            ElseIf filter.Equals("RefNumber") Then
                billQueryRq.ORTxnQuery.RefNumberList.Add(filtervalue)
            ElseIf filter.Equals("TxnId") Then
                ' TxnId looks up specific credits by transaction ID rather than by vendor or
                ' reference number.
                billQueryRq.ORTxnQuery.TxnIDList.Add(filtervalue)
            End If
            log.Debug(msgsetRequest.ToXMLString)
            msgsetResponse = QBSessionMgr.DoRequests(msgsetRequest)
            If msgsetResponse.ResponseList Is Nothing Then Return Nothing
            log.Debug(msgsetResponse.ToXMLString)
            responseList = msgsetResponse.ResponseList
            response = responseList.GetAt(0)
            'check status to ensure processing without error or warning condition.
            If response.StatusCode = 0 Then    'Status = 0 request processed
                Dim tID As String
                Dim amountdue As Decimal
                Dim duedate As Date
                Dim refnumber As String
                Dim pAcct As String
                Dim vendor As String
                Dim txdate As Date
                Dim memo As String
                resultlist = response.Detail
                Dim countretlist As Integer
                Dim aBill As CommonStructs.BillTransaction = Nothing
                ' Unlike GetBills, an absent Detail here returns Nothing instead of an empty
                ' table.
                If resultlist Is Nothing Then Return Nothing

                For countretlist = 0 To resultlist.Count - 1
                    Dim vendorcreditret As QBFC13Lib.IVendorCreditRet = resultlist.GetAt(countretlist)
                    tID = vendorcreditret.TxnID.GetValue
                    vendor = vendorcreditret.VendorRef.FullName.GetValue
                    pAcct = vendorcreditret.APAccountRef.FullName.GetValue
                    txdate = vendorcreditret.TxnDate.GetValue
                    If vendorcreditret.Memo Is Nothing Then
                        memo = ""
                    Else
                        memo = (vendorcreditret.Memo.GetValue)
                    End If
                    If Not vendorcreditret.RefNumber Is Nothing Then
                        refnumber = vendorcreditret.RefNumber.GetValue
                    Else
                        refnumber = ""
                    End If
                    ' CreditAmount fills the slot that GetBills uses for the amount due, so
                    ' credits and bills share one table shape.
                    amountdue = vendorcreditret.CreditAmount.GetValue
                    ' The memo is kept here, while the class, expense account and "QBImport" slots
                    ' that GetBills fills are left empty.
                    vendorcreditTable.AddBillsRow(tID, refnumber, amountdue, "", memo, vendor, "", "", "",
                                          False, "", pAcct, "", "", "", txdate, "", "", "", "", "", "")
                Next

            End If
            log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
            Return vendorcreditTable
        Catch ex As Exception
            ' The filter and value are written into the log so that a failing lookup can be
            ' matched to its input.
            log.Error("Error get filtered Vendor Credits. filter: " & filter & "filtervalue: " & filtervalue, ex)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Return a list of Vendor Credits transactions based on matching the filter and filtervalue args.
    '''     Filter args may be: Payee, RefNumber, StartDate, EndDate
    ''' </summary>
    ''' <param name="filter"></param>
    ''' <param name="filtervalue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overloads Function GetVendorCredits(ByVal filter() As String, ByVal filtervalue() As String) As VelvoTix.CommonClasses.CommonTables.BillsDataTable
        log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bill Retrieval")
            Dim vendorcreditTable As New VelvoTix.CommonClasses.CommonTables.BillsDataTable
            Dim msgsetRequest As QBFC13Lib.IMsgSetRequest
            Dim msgsetResponse As QBFC13Lib.IMsgSetResponse
            Dim billQueryRq As QBFC13Lib.IVendorCreditQuery
            Dim responseList As QBFC13Lib.IResponseList
            Dim response As QBFC13Lib.IResponse
            Dim resultlist As QBFC13Lib.IVendorCreditRetList

            msgsetRequest = GetLatestMsgSetRequest()
            msgsetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            billQueryRq = msgsetRequest.AppendVendorCreditQueryRq()
            ' filter(i) pairs with filtervalue(i) as in GetBills, but the names here are matched
            ' case-sensitively, so "startdate" would be ignored.
            For cnt1 As Integer = 0 To filter.Length - 1
                Select Case filter(cnt1)
                    Case "Payee"
                        billQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalue(cnt1))
                    Case "RefNumber"
                        billQueryRq.ORTxnQuery.RefNumberList.Add(filtervalue(cnt1))
                    Case "StartDate"
                        ' StartDate and EndDate together bound the transaction date range; either
                        ' one can be given alone for an open-ended range.
                        billQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(Date.Parse(filtervalue(cnt1)))
                    Case "EndDate"
                        billQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(Date.Parse(filtervalue(cnt1)))
                End Select
            Next
            log.Debug(msgsetRequest.ToXMLString)
            msgsetResponse = QBSessionMgr.DoRequests(msgsetRequest)
            If msgsetResponse.ResponseList Is Nothing Then Return Nothing
            log.Debug(msgsetResponse.ToXMLString)
            responseList = msgsetResponse.ResponseList
            response = responseList.GetAt(0)
            'check status to ensure processing without error or warning condition.
            If response.StatusCode = 0 Then    'Status = 0 request processed
                Dim tID As String
                Dim amountdue As Decimal
                Dim refnumber As String
                Dim pAcct As String
                Dim vendor As String
                Dim txdate As Date
                resultlist = response.Detail
                Dim countretlist As Integer
                Dim aBill As CommonStructs.BillTransaction = Nothing
                ' An absent Detail returns Nothing, so callers of this overload must handle both
                ' Nothing and a table.
                If resultlist Is Nothing Then Return Nothing

                For countretlist = 0 To resultlist.Count - 1
                    Dim loRet As QBFC13Lib.IVendorCreditRet = resultlist.GetAt(countretlist)
                    tID = loRet.TxnID.GetValue
                    vendor = loRet.VendorRef.FullName.GetValue
                    pAcct = loRet.APAccountRef.FullName.GetValue
                    txdate = loRet.TxnDate.GetValue
                    If Not loRet.RefNumber Is Nothing Then
                        refnumber = loRet.RefNumber.GetValue
                    Else
                        refnumber = ""
                    End If
                    ' Memo is not read in this overload, so its slot stays empty, and the slot
                    ' GetBills uses for the due date receives the current time.
                    amountdue = loRet.CreditAmount.GetValue
                    vendorcreditTable.AddBillsRow(tID, refnumber, amountdue, "", "", vendor, "", "", "",
                                          False, "", pAcct, "", "", "", txdate, System.DateTime.Now, "", "", "", "", "")
                Next

            End If
            log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
            Return vendorcreditTable
        Catch ex As Exception
            log.Error("Error Vendor Credits ", ex)
            Throw ex
        End Try
    End Function
#End Region

#Region "Journal Entry Functions"
    ''' <summary>
    ''' Returns a list of Quickbooks Journal entries according to the filters provided.
    ''' </summary>
    ''' <param name="filter"></param>
    ''' <param name="filtervalue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetJournalEntries(ByVal filter As String, ByVal filtervalue As String) As VelvoTix.CommonClasses.CommonTables.JournalEntryDataTable
        log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bill Retrieval")
            Dim JournalTable As New VelvoTix.CommonClasses.CommonTables.JournalEntryDataTable
            Dim msgsetRequest As QBFC13Lib.IMsgSetRequest
            Dim msgsetResponse As QBFC13Lib.IMsgSetResponse
            Dim journalQueryRq As QBFC13Lib.IJournalEntryQuery
            Dim responseList As QBFC13Lib.IResponseList
            Dim response As QBFC13Lib.IResponse
            Dim result As QBFC13Lib.IJournalEntryRetList

            msgsetRequest = GetLatestMsgSetRequest()
            msgsetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            ' IncludeLineItems is not set on this query, and only header fields are read from the
            ' results below.
            journalQueryRq = msgsetRequest.AppendJournalEntryQueryRq()
            ' Only Payee and RefNumber are honoured, compared case-sensitively; any other filter
            ' name sends the query with no criteria.
            If filter.Equals("Payee") Then
                journalQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalue)
            ElseIf filter.Equals("RefNumber") Then
                journalQueryRq.ORTxnQuery.RefNumberList.Add(filtervalue)
            End If
            log.Debug(msgsetRequest.ToXMLString)
            msgsetResponse = QBSessionMgr.DoRequests(msgsetRequest)
            If msgsetResponse.ResponseList Is Nothing Then Return Nothing
            log.Debug(msgsetResponse.ToXMLString)
            responseList = msgsetResponse.ResponseList
            response = responseList.GetAt(0)
            'check status to ensure processing without error or warning condition.
            If response.StatusCode = 0 Then    'Status = 0 request processed
                Dim tID As String
                Dim refnumber As String
                Dim pAcct As String
                Dim txdate As Date
                result = response.Detail
                Dim countretlist As Integer
                ' An absent Detail returns the empty table, as GetBills does.
                If result Is Nothing Then Return JournalTable

                For countretlist = 0 To result.Count - 1
                    Dim journalret As QBFC13Lib.IJournalEntryRet = result.GetAt(countretlist)
                    tID = journalret.TxnID.GetValue
                    txdate = journalret.TxnDate.GetValue
                    If Not journalret.RefNumber Is Nothing Then
                        refnumber = journalret.RefNumber.GetValue
                    Else
                        refnumber = ""
                    End If
                    ' The loop index goes into the first column, so rows are numbered 0, 1, 2 in
                    ' response order. Only the transaction ID, date and reference number come from
                    ' QuickBooks; the other slots get fixed empty strings, False and 0.0.
                    JournalTable.AddJournalEntryRow(countretlist, tID, "", txdate, refnumber,
                                          "", False, 0.0)
                Next
            End If
            log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
            Return JournalTable
        Catch ex As Exception
            log.Error("Error get filtered journal entries. filter: " & filter & "filtervalue: " & filtervalue, ex)
            Throw ex
        End Try
    End Function
#End Region

#Region "Bills"
    ''' <summary>
    ''' Sends one BillAdd built from the row and records the outcome on the row itself. Success
    ''' gives Status "Imported" and an empty message. A failing status gives "Error" with the
    ''' response message, and since no Return runs on that path the function ends with False, the
    ''' default for Boolean.
    ''' </summary>
    Public Overrides Function AddBill(ByRef iBill As VelvoTix.CommonClasses.CommonTables.BillsRow, ByVal iIncludeVAT As Boolean) As Boolean
        log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                ' The request is filled in place by the single-list BuildBillAddRq overload before
                ' anything is sent.
                BuildBillAddRq(requestMsgSet, iBill, iIncludeVAT)
                log.Debug(requestMsgSet.ToXMLString)
                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                ' A missing response set or response list returns False without changing Status or
                ' StatusMsg.
                If responseMsgSet Is Nothing Then Return False
                log.Debug(responseMsgSet.ToXMLString)
                Dim responseList As QBFC13Lib.IResponseList = responseMsgSet.ResponseList
                If responseList Is Nothing Then Return False
                ' Status 0 is the only success here; any warning or error code marks the row as
                ' failed and copies QuickBooks' message into StatusMsg.
                If Not responseList.GetAt(0).StatusCode = 0 Then
                    iBill.Status = "Error"
                    iBill.StatusMsg = responseList.GetAt(0).StatusMessage
                Else
                    iBill.Status = "Imported"
                    iBill.StatusMsg = ""
                    Return True
                End If
            Else
                ' Without a session a ConnectionFailure is thrown; it is caught below, logged and
                ' rethrown to the caller.
                Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error(Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Createa a BillsAdd - BillAdd add request for an entire Bill
    ''' </summary>
    ''' <param name="requestMsgSet"></param>
    ''' <param name="iBill"></param>
    ''' <remarks></remarks>
    Private Sub BuildBillAddRq(ByRef requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal iBill As VelvoTix.CommonClasses.CommonTables.BillsRow, ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        ' If no request set is given, the method returns without appending a BillAdd.
        If requestMsgSet Is Nothing Then Return
        Dim billAddRq As QBFC13Lib.IBillAdd = requestMsgSet.AppendBillAddRq()
        ' Set value for VendorRef element
        billAddRq.VendorRef.FullName.SetValue(iBill.Vendor)
        ' Optional header fields are set only when their text is non-empty and are otherwise left
        ' out of the request. Date texts go through CDate, which follows the current culture.
        If Not String.IsNullOrEmpty(iBill.DateDue) Then billAddRq.DueDate.SetValue(CDate(iBill.DateDue))
        If Not String.IsNullOrEmpty(iBill.DateAdd) Then billAddRq.TxnDate.SetValue(CDate(iBill.DateAdd))
        If Not String.IsNullOrEmpty(iBill.Memo) Then billAddRq.Memo.SetValue(iBill.Memo)
        If Not String.IsNullOrEmpty(iBill.RefNo) Then billAddRq.RefNumber.SetValue(iBill.RefNo)
        ' IsTaxIncluded is only ever set to True; when iIncludeVAT is False the element is left
        ' out.
        If iIncludeVAT Then billAddRq.IsTaxIncluded.SetValue(True)
        If Not String.IsNullOrEmpty(iBill.SalesTaxRef) Then
            billAddRq.SalesTaxCodeRef.FullName.SetValue(iBill.SalesTaxRef)
        End If
        If Not String.IsNullOrEmpty(iBill.Terms) Then
            billAddRq.TermsRef.FullName.SetValue(iBill.Terms)
        End If
        Dim expenselinead As QBFC13Lib.IExpenseLineAdd
        ' An ExpenseList of zero or one character counts as having no itemised list, so one
        ' expense line is built from the bill's own account, amount, class and customer. Longer
        ' text is read as XML expense lines.
        If iBill.ExpenseList.ToString.Length <= 1 Then
            expenselinead = billAddRq.ExpenseLineAddList.Append
            expenselinead.AccountRef.FullName.SetValue(iBill.ExpAccount)
            ' The amount is passed to the QBFC amount element as a Double.
            If Not IsDBNull(iBill.Amount) Then expenselinead.Amount.SetValue(Convert.ToDouble(iBill.Amount))
            If Not IsDBNull(iBill.BillClass) And Not String.IsNullOrEmpty(iBill.BillClass) Then
                expenselinead.ClassRef.FullName.SetValue(iBill.BillClass)
            End If
            If Not String.IsNullOrEmpty(iBill.CustomerJob) Then
                expenselinead.CustomerRef.FullName.SetValue(iBill.CustomerJob)
                ' Billable must be exactly "True" or "False"; any other text, such as "true", sets
                ' no billable status. Billable status is set only when a customer is given.
                If Not String.IsNullOrEmpty(iBill.Billable) And iBill.Billable = "True" Then
                    expenselinead.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                ElseIf Not String.IsNullOrEmpty(iBill.Billable) And iBill.Billable = "False" Then
                    expenselinead.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                End If
            End If
        Else
            ' The XML is loaded into a DataSet and only its first table is used, one row per
            ' expense line. The Account, Customer, Memo, TranClass and Amount columns must exist
            ' or Item throws; Billable is checked with Columns.Contains first and may be missing.
            Dim aDS As New DataSet
            Dim aSR As New IO.StringReader(iBill.ExpenseList)
            aDS.ReadXml(aSR)
            Dim LineCnt As Integer
            For LineCnt = 0 To aDS.Tables(0).Rows.Count - 1
                expenselinead = billAddRq.ExpenseLineAddList.Append
                ' XmlConvert.DecodeName turns _xHHHH_ escapes back into characters; for example,
                ' "Office_x0020_Supplies" becomes "Office Supplies".
                expenselinead.AccountRef.FullName.SetValue(XmlConvert.DecodeName(aDS.Tables(0).Rows(LineCnt).Item("Account")))
                ' DataRow.Item returns DBNull rather than Nothing for an empty cell.
                ' DBNull.ToString is empty, so the length test is what skips blank customers.
                If Not aDS.Tables(0).Rows(LineCnt).Item("Customer") Is Nothing Then
                    If aDS.Tables(0).Rows(LineCnt).Item("Customer").ToString.Length > 0 Then
                        expenselinead.CustomerRef.FullName.SetValue(XmlConvert.DecodeName(aDS.Tables(0).Rows(LineCnt).Item("Customer")))
                        If aDS.Tables(0).Columns.Contains("Billable") Then
                            ' In this path a line can only be marked billable; a value other than
                            ' "True" leaves the status unset rather than setting not billable.
                            If aDS.Tables(0).Rows(LineCnt).Item("Billable").ToString = "True" Then
                                expenselinead.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                            End If
                        End If
                    End If
                End If
                If Not aDS.Tables(0).Rows(LineCnt).Item("Memo") Is Nothing Then
                    If aDS.Tables(0).Rows(LineCnt).Item("Memo").ToString.Length > 0 Then
                        expenselinead.Memo.SetValue(XmlConvert.DecodeName(aDS.Tables(0).Rows(LineCnt).Item("Memo")))
                    End If
                End If
                If Not aDS.Tables(0).Rows(LineCnt).Item("TranClass") Is Nothing Then
                    If aDS.Tables(0).Rows(LineCnt).Item("TranClass").ToString.Length > 0 Then
                        expenselinead.ClassRef.FullName.SetValue(XmlConvert.DecodeName(aDS.Tables(0).Rows(LineCnt).Item("TranClass")))
                    End If
                End If
                ' Amounts are sent as positive values: "-125.50" is decoded, converted to -125.50
                ' and then flipped to 125.50.
                Dim aAmount As Decimal = CDec(XmlConvert.DecodeName(aDS.Tables(0).Rows(LineCnt).Item("Amount")))
                If aAmount < 0 Then aAmount = aAmount * -1
                expenselinead.Amount.SetValue(Convert.ToDouble(aAmount))
            Next LineCnt
        End If
        log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Follows the same flow as the other AddBill overload, but the expense lines come from a typed
    ''' table and are built by the matching BuildBillAddRq overload. A failing status likewise ends
    ''' with the default False.
    ''' </summary>
    Public Overrides Function AddBill(ByRef iBill As VelvoTix.CommonClasses.CommonTables.BillsRow,
                                      ByVal expenselines As VelvoTix.CommonClasses.CommonTables.ExpenseLineDataTable,
                                      ByVal iIncludeVAT As Boolean) As Boolean
        log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                BuildBillAddRq(requestMsgSet, iBill, expenselines, iIncludeVAT)
                log.Debug(requestMsgSet.ToXMLString)
                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                If responseMsgSet Is Nothing Then Return False
                log.Debug(responseMsgSet.ToXMLString)
                Dim responseList As QBFC13Lib.IResponseList = responseMsgSet.ResponseList
                If responseList Is Nothing Then Return False
                If Not responseList.GetAt(0).StatusCode = 0 Then
                    iBill.Status = "Error"
                    iBill.StatusMsg = responseList.GetAt(0).StatusMessage
                Else
                    iBill.Status = "Imported"
                    iBill.StatusMsg = ""
                    Return True
                End If
            Else
                Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error(Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Ensire IIf add request for an entire Bill
    '''     Supports multiple expense lines
    ''' </summary>
    ''' <param name="requestMsgSet"></param>
    ''' <param name="billrow"></param>
    ''' <param name="expenselines"></param>
    ''' <param name="iIncludeVAT"></param>
    ''' <remarks></remarks>
    Private Sub BuildBillAddRq(ByRef requestMsgSet As QBFC13Lib.IMsgSetRequest,
                               ByVal billrow As VelvoTix.CommonClasses.CommonTables.BillsRow,
                               ByVal expenselines As VelvoTix.CommonClasses.CommonTables.ExpenseLineDataTable,
                               ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & Reflection.MethodBase.GetCurrentMethod().Name)
        ' If no request set is given, the method returns without appending a BillAdd.
        If requestMsgSet Is Nothing Then Return
        Dim billAddRq As QBFC13Lib.IBillAdd = requestMsgSet.AppendBillAddRq()
        ' Set value for VendorRef element
        billAddRq.VendorRef.FullName.SetValue(billrow.Vendor)
        'Set value for APACcountRef element
        If billrow.APAccount.ToString.Length > 0 Then
            ' Unlike the single-list overload, this one also sets the AP account when the row
            ' supplies one.
            billAddRq.APAccountRef.FullName.SetValue(billrow.APAccount)
        End If
        ' Header fields are tested with ToString.Length, so an empty string leaves the element
        ' out; DateDue and DateAdd are converted with CDate.
        If billrow.DateDue.ToString.Length > 0 Then
            billAddRq.DueDate.SetValue(CDate(billrow.DateDue))
        End If
        If billrow.DateAdd.ToString.Length > 0 Then
            billAddRq.TxnDate.SetValue(CDate(billrow.DateAdd))
        End If
        If billrow.Memo.ToString.Length > 0 Then
            billAddRq.Memo.SetValue(billrow.Memo)
        End If
        If billrow.RefNo.ToString.Length > 0 Then
            billAddRq.RefNumber.SetValue(billrow.RefNo)
        End If
        If iIncludeVAT Then billAddRq.IsTaxIncluded.SetValue(True)
        If billrow.SalesTaxRef.ToString.Length > 0 Then
            billAddRq.SalesTaxCodeRef.FullName.SetValue(billrow.SalesTaxRef)
        End If
        If billrow.Terms.ToString.Length > 0 Then
            billAddRq.TermsRef.FullName.SetValue(billrow.Terms)
        End If
        ' Each row of expenselines becomes one expense line, in table order; an empty table sends
        ' a bill with no expense lines.
        For LineCnt As Integer = 0 To expenselines.Count - 1
            Dim expenselinead As QBFC13Lib.IExpenseLineAdd = billAddRq.ExpenseLineAddList.Append()
            expenselinead.AccountRef.FullName.SetValue(expenselines(LineCnt).AccountRef)
            If Not String.IsNullOrEmpty(expenselines(LineCnt).CustomerRef) Then
                expenselinead.CustomerRef.FullName.SetValue(expenselines(LineCnt).CustomerRef)
                ' When the line has a customer, Billable True marks it billable and False marks it
                ' not billable; lines without a customer get no billable status.
                If expenselines(LineCnt).Billable Then
                    expenselinead.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                ElseIf Not String.IsNullOrEmpty(expenselines(LineCnt).CustomerRef) Then
                    expenselinead.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                End If
            End If
            If Not String.IsNullOrEmpty(expenselines(LineCnt).Memo) Then expenselinead.Memo.SetValue(expenselines(LineCnt).Memo)
            If Not String.IsNullOrEmpty(expenselines(LineCnt).ClassRef) Then
                expenselinead.ClassRef.FullName.SetValue(expenselines(LineCnt).ClassRef)
            End If
            ' The amount keeps the sign it was given, unlike the XML path of the other overload,
            ' which turns negatives positive.
            expenselinead.Amount.SetValue(Convert.ToDouble(expenselines(LineCnt).Amount))
        Next LineCnt
        log.Debug("Exit:" & Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Sends a vendor credit add built by BuildVendorCreditAddRq and records the outcome on the row
    ''' as AddBill does. It returns False explicitly on a failing status, writes no log, and has no
    ''' Try, so exceptions pass straight to the caller.
    ''' </summary>
    Public Overrides Function AddVendorCredit(ByRef iBill As VelvoTix.CommonClasses.CommonTables.BillsRow,
                                               ByVal expenselines As VelvoTix.CommonClasses.CommonTables.ExpenseLineDataTable,
                                               ByVal iIncludeVAT As Boolean) As Boolean
        If Not QBSessionMgr Is Nothing Then
            Dim lcRQMsg As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            lcRQMsg.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            BuildVendorCreditAddRq(lcRQMsg, iBill, expenselines, iIncludeVAT)
            Dim lcRPMsg As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(lcRQMsg)
            ' A missing response set or response list returns False and leaves Status and
            ' StatusMsg unchanged.
            If lcRPMsg Is Nothing Then Return False
            Dim llResp As QBFC13Lib.IResponseList = lcRPMsg.ResponseList
            If llResp Is Nothing Then Return False
            If Not llResp.GetAt(0).StatusCode = 0 Then
                iBill.Status = "Error"
                iBill.StatusMsg = llResp.GetAt(0).StatusMessage
                Return False
            Else
                iBill.Status = "Imported"
                iBill.StatusMsg = ""
                Return True
            End If
        Else
            ' Without a session a ConnectionFailure goes straight to the caller without being
            ' logged.
            Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        End If
    End Function
#End Region
End Class
