' Reads customer credit memos, received payments and invoices from QuickBooks through QBFC 13 and
' copies them into the application's typed data tables. Each method follows the same path: it
' checks that QBSessionMgr is set, gets a request set from GetLatestMsgSetRequest, appends one
' query and turns paired filter names and values into query filters. It then logs the request XML,
' sends it through QBSessionMgr.DoRequests, reads the first response and copies each returned
' record into a row. Failures are logged and rethrown to the caller.
Imports System.Reflection
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonConstants
Imports VelvoTix.CommonClasses.CommonStructs
Imports VelvoTix.CommonClasses.CommonTables
Imports VelvoTix.CommonClasses.CommonEnums
Imports AcctingBaseClass
Imports AcctingBaseClass.AcctSoftBaseClass
Imports Microsoft.Win32
Imports log4net


Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass

    ''' <summary>
    ''' Returns credit memos as InvoiceDataTable rows whose original amount is the negated memo
    ''' total. filters and filtervalues are read in step by index, so filtervalues needs at least as
    ''' many entries as filters. Returns Nothing when the response has no list or no detail, and an
    ''' empty table when the query status is nonzero.
    ''' </summary>
    Public Overrides Function GetCustomerCredits(filters As String(), filtervalues As String()) As CommonTables.InvoiceDataTable
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            Dim QBMsgSetRequest As QBFC13Lib.IMsgSetRequest
            Dim response As QBFC13Lib.IMsgSetResponse
            Dim creditQ As QBFC13Lib.ICreditMemoQuery
            Dim Res As QBFC13Lib.IResponse
            Dim CustCreditsDT As CommonTables.InvoiceDataTable
            Dim NewCreditRow As CommonTables.InvoiceRow

            ' The session manager must already be open; this exception is thrown inside the Try,
            ' so it is logged and rethrown like any other failure.
            If QBSessionMgr Is Nothing Then Throw New System.Exception("Connection to QB required for QB Bill Retrieval")
            CustCreditsDT = New CommonTables.InvoiceDataTable

            ' Only one query is appended to this request set, which is why the reply is later read
            ' from index 0 of the response list.
            QBMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue makes QuickBooks keep processing after an error, so a failed query comes
            ' back as a nonzero status code in its response rather than stopping the set.
            QBMsgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            creditQ = QBMsgSetRequest.AppendCreditMemoQueryRq()
            ' Only header fields are copied, so line items are not requested; the element list
            ' below limits each returned memo to the fields read in the loop, so any field read
            ' later must also be added here.
            creditQ.IncludeLineItems.SetValue(False)
            creditQ.IncludeRetElementList.Add("CustomerRef")
            creditQ.IncludeRetElementList.Add("ClassRef")
            creditQ.IncludeRetElementList.Add("ARAccountRef")
            creditQ.IncludeRetElementList.Add("TxnDate")
            creditQ.IncludeRetElementList.Add("Memo")
            creditQ.IncludeRetElementList.Add("TotalAmount")
            creditQ.IncludeRetElementList.Add("DueDate")
            creditQ.IncludeRetElementList.Add("ShipMethodRef")
            creditQ.IncludeRetElementList.Add("TxnID")
            creditQ.IncludeRetElementList.Add("RefNumber")
            creditQ.IncludeRetElementList.Add("PONumber")

            ' Filter names are matched case-insensitively through ToLower and unknown names are
            ' ignored. A repeated date key overwrites the earlier value, while name and reference
            ' keys accumulate in their lists.
            For icnt As Integer = 0 To filters.Length - 1
                Select Case filters(icnt).ToLower
                    Case "startdate"
                        ' DateTime.Parse uses the current culture, and an unparsable value throws
                        ' and ends the call through the catch block.
                        Dim FromDate As DateTime = DateTime.Parse(filtervalues(icnt))
                        creditQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(FromDate)
                    ' Both spellings set the same upper bound on transaction date.
                    Case "enddte", "enddate"
                        Dim ToDate As DateTime = DateTime.Parse(filtervalues(icnt))
                        creditQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(ToDate)
                    Case "customer"
                        creditQ.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalues(icnt))
                    Case "customernames"
                        ' Several names arrive as one tilde-separated value, e.g. "Acme~Beta" adds
                        ' two names; empty segments are added too, so an empty value adds one
                        ' empty name.
                        Dim names As String() = filtervalues(icnt).Split("~"c)
                        For Each name As String In names
                            creditQ.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(name)
                        Next
                    Case "entity"
                        creditQ.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalues(icnt))
                    Case "account"
                        creditQ.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(filtervalues(icnt))
                    Case "refno"
                        creditQ.ORTxnQuery.RefNumberList.Add(filtervalues(icnt))
                    Case "paymentnbrs"
                        ' Each tilde-separated entry goes into RefNumberList, the same list
                        ' "refno" adds to.
                        Dim payments As String() = filtervalues(icnt).Split("~"c)
                        For Each pay As String In payments
                            creditQ.ORTxnQuery.RefNumberList.Add(pay)
                        Next
                End Select
            Next
            ' The request XML is logged before sending so debug output shows each request next to
            ' its response.
            log.Debug(QBMsgSetRequest.ToXMLString())

            response = QBSessionMgr.DoRequests(QBMsgSetRequest)
            ' With no response list the method returns Nothing rather than an empty table, so
            ' callers must handle both.
            If response.ResponseList Is Nothing Then Return Nothing
            log.Debug(response.ToXMLString())

            Res = response.ResponseList.GetAt(0)
            ' Status 0 is success; any other status skips the loop and returns the still-empty
            ' table.
            If (Res.StatusCode = 0) Then
                Dim customercredits As QBFC13Lib.ICreditMemoRetList = Res.Detail
                If customercredits Is Nothing Then Return Nothing
                For creditcnt As Integer = 0 To customercredits.Count - 1
                    Dim custcredit As QBFC13Lib.ICreditMemoRet = customercredits.GetAt(creditcnt)
                    NewCreditRow = CustCreditsDT.NewInvoiceRow
                    ' TxnID and ARAccountRef are read without null checks, so they are assumed
                    ' present on every returned memo.
                    NewCreditRow.TxnID = custcredit.TxnID.GetValue
                    NewCreditRow.ARAccount = custcredit.ARAccountRef.FullName.GetValue()
                    ' Converting through the short date string and back drops the time portion,
                    ' leaving only the date.
                    NewCreditRow.TxnDate = CDate(custcredit.TxnDate.GetValue.ToShortDateString)
                    If custcredit.PONumber IsNot Nothing Then
                        NewCreditRow.PONumber = custcredit.PONumber.GetValue
                    Else
                        NewCreditRow.PONumber = ""
                    End If
                    If Not custcredit.CustomerRef Is Nothing Then
                        NewCreditRow.CustomerRef = custcredit.CustomerRef.FullName.GetValue
                        NewCreditRow.Customer = custcredit.CustomerRef.FullName.GetValue
                    Else
                        NewCreditRow.CustomerRef = ""
                    End If
                    If Not custcredit.ClassRef Is Nothing Then
                        NewCreditRow.ClassRef = custcredit.ClassRef.FullName.GetValue
                    Else
                        NewCreditRow.ClassRef = ""
                    End If
                    If custcredit.RefNumber IsNot Nothing Then
                        NewCreditRow.RefNumber = custcredit.RefNumber.GetValue
                    Else
                        NewCreditRow.RefNumber = ""
                    End If
                    If Not custcredit.DueDate Is Nothing Then
                        NewCreditRow.DueDate = custcredit.DueDate.GetValue
                    Else
                        ' A memo with no due date gets the current date and time instead of
                        ' staying empty.
                        NewCreditRow.DueDate = DateTime.Now
                    End If
                    If Not custcredit.ClassRef Is Nothing Then
                        NewCreditRow.ClassRef = custcredit.ClassRef.FullName.GetValue
                    Else
                        NewCreditRow.ClassRef = ""
                    End If
                    If custcredit.Memo IsNot Nothing Then
                        NewCreditRow.Memo = custcredit.Memo.GetValue
                    Else
                        NewCreditRow.Memo = ""
                    End If
                    If Not custcredit.ShipMethodRef Is Nothing Then
                        NewCreditRow.ShipMethod = custcredit.ShipMethodRef.FullName.GetValue
                    Else
                        NewCreditRow.ShipMethod = ""
                    End If
                    NewCreditRow.DueAmt = Decimal.Zero
                    ' Worked example: TotalAmount 25.00 gives OrigAmt -25.00; with DueAmt 0,
                    ' AppliedAmt becomes 0 - (-25.00), stored as the text "25.00".
                    NewCreditRow.OrigAmt = Decimal.Negate(Decimal.Parse(custcredit.TotalAmount.GetValue.ToString))
                    NewCreditRow.AppliedAmt = (NewCreditRow.DueAmt - NewCreditRow.OrigAmt).ToString

                    CustCreditsDT.AddInvoiceRow(NewCreditRow)
                Next
            End If
            ' Reached only when no exception occurred; the early returns above also skip this exit
            ' log.
            log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

            Return CustCreditsDT

        Catch ex As Exception
            log.Error("Error get filtered Customer Credits.", ex)
            Throw ex
        End Try

    End Function


    ''' <summary>
    ''' Returns received payments as BankTransactionsDataTable rows of type "PMT", using the same
    ''' paired filter arrays as the other getters. It returns Nothing when there is no response list
    ''' or no detail. Unlike the credit query, the response status code is not checked.
    ''' </summary>
    Public Overrides Function GetPayments(filters As String(), filtervalues As String()) As CommonTables.BankTransactionsDataTable
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim QBMsgSetRequest As QBFC13Lib.IMsgSetRequest
        Dim response As QBFC13Lib.IMsgSetResponse
        Dim Res As QBFC13Lib.IResponse
        Dim BankTransDT As CommonTables.BankTransactionsDataTable = New CommonTables.BankTransactionsDataTable()

        Dim receivepaymentQ As QBFC13Lib.IReceivePaymentQuery

        Try
            If QBSessionMgr Is Nothing Then Throw New System.Exception("Connection to QB required for QB Bill Retrieval")

            QBMsgSetRequest = GetLatestMsgSetRequest()
            QBMsgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            ' The element list limits each payment to the fields read below, including
            ' EditSequence and the applied-to transactions.
            receivepaymentQ = QBMsgSetRequest.AppendReceivePaymentQueryRq()
            receivepaymentQ.IncludeLineItems.SetValue(False)
            receivepaymentQ.IncludeRetElementList.Add("CustomerRef")
            receivepaymentQ.IncludeRetElementList.Add("TxnDate")
            receivepaymentQ.IncludeRetElementList.Add("TxnID")
            receivepaymentQ.IncludeRetElementList.Add("TotalAmount")
            receivepaymentQ.IncludeRetElementList.Add("DepositToAccountRef")
            receivepaymentQ.IncludeRetElementList.Add("RefNumber")
            receivepaymentQ.IncludeRetElementList.Add("EditSequence")
            receivepaymentQ.IncludeRetElementList.Add("AppliedToTxnRet")

            For icnt As Integer = 0 To filters.Length - 1
                Select Case filters(icnt).ToLower
                    Case "startdate"
                        Dim FromDate As DateTime = DateTime.Parse(filtervalues(icnt))
                        receivepaymentQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(FromDate)
                    Case "enddate"
                        Dim ToDate As DateTime = DateTime.Parse(filtervalues(icnt))
                        receivepaymentQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(ToDate)
                        receivepaymentQ.ORTxnQuery.Type.GetValue()
                    Case "entity"
                        receivepaymentQ.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalues(icnt))
                    Case "account"
                        receivepaymentQ.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(filtervalues(icnt))
                    Case "refno"
                        receivepaymentQ.ORTxnQuery.RefNumberList.Add(filtervalues(icnt))
                    Case "paymentnbrs"
                        ' The length guard means an empty value adds no reference numbers;
                        ' otherwise each tilde-separated entry is added.
                        If filtervalues(icnt).Length > 0 Then
                            Dim invoicenbrs As String() = filtervalues(icnt).Split("~"c)
                            For Each invoicenbr As String In invoicenbrs
                                receivepaymentQ.ORTxnQuery.RefNumberList.Add(invoicenbr)
                            Next
                        End If
                    ' "refnos" fills the same RefNumberList in the same way as "paymentnbrs".
                    Case "refnos"
                        If filtervalues(icnt).Length > 0 Then
                            Dim invoicenbrs As String() = filtervalues(icnt).Split("~"c)
                            For Each invoicenbr As String In invoicenbrs
                                receivepaymentQ.ORTxnQuery.RefNumberList.Add(invoicenbr)
                            Next
                        End If
                    Case "customernames"
                        If filtervalues(icnt).Length > 0 Then
                            ' The dictionary drops repeated names, e.g. "A~B~A" adds A and B once
                            ' each; keys are compared case-sensitively, so "A~a" adds both.
                            Dim custnames As New Dictionary(Of String, String)
                            Dim names As String() = filtervalues(icnt).Split("~"c)
                            For Each name As String In names
                                If Not custnames.ContainsKey(name) Then
                                    custnames.Add(name, name)
                                    receivepaymentQ.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(name)
                                End If
                            Next
                        End If
                End Select
            Next

            log.Debug(QBMsgSetRequest.ToXMLString())

            response = QBSessionMgr.DoRequests(QBMsgSetRequest)
            If response.ResponseList Is Nothing Then Return Nothing

            log.Debug(response.ToXMLString())

            Res = response.ResponseList.GetAt(0)
            ' No status check is made here; the Nothing test below is the only guard before the
            ' detail is read.
            Dim customerpayments As QBFC13Lib.IReceivePaymentRetList = Res.Detail

            Dim paymentlineitem As New PaymentItem
            Dim custname As String
            Dim totalamount As Decimal
            Dim txnid As String
            Dim txndate As String
            ' Every row from this method carries this fixed transaction type.
            Dim txn_type As String = "PMT"
            Dim depositaccount As String
            Dim refnumber As String
            Dim EditNumber As String
            Dim appliedTxnID As String
            If customerpayments Is Nothing Then Return Nothing
            For custpaycnt As Integer = 0 To customerpayments.Count - 1
                Dim custpayment As QBFC13Lib.IReceivePaymentRet = customerpayments.GetAt(custpaycnt)

                ' CustomerRef, DepositToAccountRef and EditSequence are read without null checks;
                ' a payment lacking any of them raises an exception that ends the whole call.
                custname = custpayment.CustomerRef.FullName.GetValue
                totalamount = custpayment.TotalAmount.GetValue
                txnid = custpayment.TxnID.GetValue
                ' The date is kept as a short date string and turned back into a date with CDate
                ' when the row is added, so the time portion is lost.
                txndate = custpayment.TxnDate.GetValue.ToShortDateString
                depositaccount = custpayment.DepositToAccountRef.FullName.GetValue
                EditNumber = custpayment.EditSequence.GetValue

                ' Reset for each payment so an ID from the previous payment is not carried over;
                ' only the first applied-to transaction is kept, e.g. a payment applied to three
                ' invoices records only the first invoice's TxnID.
                appliedTxnID = String.Empty
                If custpayment.AppliedToTxnRetList IsNot Nothing Then
                    If custpayment.AppliedToTxnRetList.Count > 0 Then
                        appliedTxnID = custpayment.AppliedToTxnRetList.GetAt(0).TxnID.GetValue()
                    End If
                End If

                If custpayment.RefNumber IsNot Nothing Then
                    refnumber = custpayment.RefNumber.GetValue
                Else
                    refnumber = ""
                End If

                ' Arguments follow the table's column order; txnid is passed twice, EditNumber and
                ' appliedTxnID fill their columns, and every column not fetched gets an empty
                ' string, False or 1.
                BankTransDT.AddBankTransactionsRow(CDate(txndate), txn_type, totalamount, txnid, custname, refnumber, depositaccount, False, "",
                "", "", txnid, "", "", "",
                appliedTxnID, "", "", "", False, False, False, "", "", "", "", "", "", "",
                "", "", EditNumber, "", 1, "")
            Next
            ' Logged only when no exception occurred and neither early return was taken.
            log.Debug("Exit: " & System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return BankTransDT

        Catch Ex As Exception
            ' The error is logged here and then rethrown, so the caller still sees the failure.
            log.Error("Error get account for accounttype: ", Ex)
            Throw Ex
        End Try
    End Function

    ''' <summary>
    ''' Returns invoices as InvoiceDataTable rows marked "SUCCESS" with the Invoice type. Unlike
    ''' GetCustomerCredits, a missing response list or detail yields an empty table rather than
    ''' Nothing, and the filter keys differ ("refnumber", "nonpaid", "invoicenbrs").
    ''' </summary>
    Public Overrides Function GetInvoices(filters() As String, filtervalues() As String) As CommonTables.InvoiceDataTable
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            Dim QBMsgSetRequest As QBFC13Lib.IMsgSetRequest
            Dim response As QBFC13Lib.IMsgSetResponse
            Dim Res As QBFC13Lib.IResponse
            Dim invoicesDT = New CommonTables.InvoiceDataTable()
            Dim invoiceQ As QBFC13Lib.IInvoiceQuery
            Dim invoices As QBFC13Lib.IInvoiceRetList

            If QBSessionMgr Is Nothing Then Throw New System.Exception("Connection to QB required for QB Bill Retrieval")

            QBMsgSetRequest = GetLatestMsgSetRequest()
            QBMsgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            invoiceQ = QBMsgSetRequest.AppendInvoiceQueryRq()
            invoiceQ.IncludeLineItems.SetValue(False)
            ' Neither line items nor linked transactions are requested, since only the header
            ' fields listed below are copied.
            invoiceQ.IncludeLinkedTxns.SetValue(False)

            invoiceQ.IncludeRetElementList.Add("CustomerRef")
            invoiceQ.IncludeRetElementList.Add("ClassRef")
            invoiceQ.IncludeRetElementList.Add("ARAccountRef")
            invoiceQ.IncludeRetElementList.Add("TxnDate")
            invoiceQ.IncludeRetElementList.Add("PONumber")
            invoiceQ.IncludeRetElementList.Add("Memo")
            invoiceQ.IncludeRetElementList.Add("IsPaid")
            invoiceQ.IncludeRetElementList.Add("BalanceRemaining")
            invoiceQ.IncludeRetElementList.Add("DueDate")
            invoiceQ.IncludeRetElementList.Add("AppliedAmount")
            invoiceQ.IncludeRetElementList.Add("ShipMethodRef")
            invoiceQ.IncludeRetElementList.Add("TxnID")
            invoiceQ.IncludeRetElementList.Add("RefNumber")

            For i As Integer = 0 To filters.Length - 1
                ' "customer" sets FullNameWithChildren, which matches the named customer together
                ' with its sub-customers and jobs; a later "customer" key replaces the earlier
                ' one, while "customernames" appends to FullNameList.
                If filters(i).ToLower.Equals("customer") Then
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(filtervalues(i))
                ElseIf filters(i).ToLower.Equals("refnumber") Then
                    ' Contains matching means a value such as "100" also matches reference numbers
                    ' like "1001" or "A100".
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(QBFC13Lib.ENMatchCriterion.mcContains)
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(filtervalues(i))
                ElseIf filters(i).ToLower.Equals("nonpaid") Then
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(QBFC13Lib.ENPaidStatus.psNotPaidOnly)
                ElseIf filters(i).ToLower.Equals("startdate") Then
                    ' CType converts the string using the current culture; a string that is not a
                    ' date raises InvalidCastException and ends the call through the catch block.
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(CType(filtervalues(i), DateTime))
                ElseIf filters(i).ToLower.Equals("enddate") Then
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(CType(filtervalues(i), DateTime))
                ElseIf filters(i).ToLower.Equals("invoicenbrs") Then
                    Dim invoicenbrs As String() = filtervalues(i).Split("~"c)
                    For Each invoicenbr As String In invoicenbrs
                        invoiceQ.ORInvoiceQuery.RefNumberList.Add(invoicenbr)
                    Next
                ElseIf filters(i).ToLower.Equals("customernames") Then
                    Dim names As String() = filtervalues(i).Split("~"c)
                    For Each name As String In names
                        invoiceQ.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameList.Add(name)
                    Next
                End If
            Next
            log.Debug(QBMsgSetRequest.ToXMLString())

            response = QBSessionMgr.DoRequests(QBMsgSetRequest)
            If response.ResponseList Is Nothing Then Return invoicesDT

            log.Debug(response.ToXMLString())

            ' One query was sent, so its reply is at index 0; the status code is not checked
            ' before Detail is read.
            Res = response.ResponseList.GetAt(0)
            invoices = Res.Detail
            If invoices Is Nothing Then Return invoicesDT

            For cnt As Integer = 0 To invoices.Count - 1
                Dim invinfo As QBFC13Lib.IInvoiceRet = invoices.GetAt(cnt)
                Dim newrow = invoicesDT.NewInvoiceRow

                newrow.TxnID = invinfo.TxnID.GetValue
                ' ARAccountRef, TxnDate, BalanceRemaining and AppliedAmount are read without null
                ' checks, so they are assumed present on every invoice.
                newrow.ARAccount = invinfo.ARAccountRef.FullName.GetValue()
                ' The date is stored as returned, time included, unlike the short-date conversion
                ' used for credits.
                newrow.TxnDate = invinfo.TxnDate.GetValue()

                ' Optional fields are assigned only when present; otherwise the column keeps its
                ' default.
                If invinfo.PONumber IsNot Nothing Then newrow.PONumber = invinfo.PONumber.GetValue
                If invinfo.CustomerRef IsNot Nothing Then newrow.CustomerRef = invinfo.CustomerRef.FullName.GetValue
                If invinfo.ClassRef IsNot Nothing Then newrow.ClassRef = invinfo.ClassRef.FullName.GetValue
                If invinfo.RefNumber IsNot Nothing Then newrow.RefNumber = invinfo.RefNumber.GetValue
                If invinfo.DueDate IsNot Nothing Then newrow.DueDate = invinfo.DueDate.GetValue()
                Dim balance As Decimal = invinfo.BalanceRemaining.GetValue()
                ' AppliedAmt is stored as text and parsed back to compute OrigAmt; e.g.
                ' BalanceRemaining 60 and AppliedAmount -40 give OrigAmt 60 - (-40) = 100, and
                ' with nothing applied OrigAmt equals the balance.
                newrow.AppliedAmt = CStr(invinfo.AppliedAmount.GetValue)
                newrow.OrigAmt = balance - Decimal.Parse(newrow.AppliedAmt)
                If invinfo.Memo IsNot Nothing Then newrow.Memo = invinfo.Memo.GetValue
                If invinfo.ShipMethodRef IsNot Nothing Then newrow.ShipMethod = invinfo.ShipMethodRef.FullName.GetValue
                ' These fixed values mark every returned row as a successful invoice that is
                ' neither to be emailed nor printed.
                newrow.Status = "SUCCESS"
                newrow.TranType = InvoiceTypes.Invoice.ToString()
                newrow.ToBeEmailed = False
                newrow.ToBePrinted = False
                invoicesDT.AddInvoiceRow(newrow)
            Next
            Return invoicesDT
        Catch ex As Exception
            log.Error("Error getting invoices", ex)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Appends unpaid invoices to the caller's BankTransactionsDataTable as "Customer Payment"
    ''' rows, each carrying a pipe-separated TranItems string built from line items, sales tax and
    ''' shipping. invoices must be an existing table; rows are added to it and nothing is returned,
    ''' so the early exits leave it unchanged.
    ''' </summary>
    Public Overrides Sub GetInvoicesAsReceivePayments(ByRef invoices As CommonTables.BankTransactionsDataTable, filters() As String, filtervalues() As String)

        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            Dim QBMsgSetRequest As QBFC13Lib.IMsgSetRequest
            Dim response As QBFC13Lib.IMsgSetResponse
            Dim Res As QBFC13Lib.IResponse
            Dim invoiceQ As QBFC13Lib.IInvoiceQuery
            Dim invoicesret As QBFC13Lib.IInvoiceRetList

            If QBSessionMgr Is Nothing Then Throw New System.Exception("Connection to QB required for QB Bill Retrieval")

            QBMsgSetRequest = GetLatestMsgSetRequest()
            QBMsgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            invoiceQ = QBMsgSetRequest.AppendInvoiceQueryRq()
            ' Set before the filters are read, so every call is limited to unpaid invoices
            ' whatever the filters say; the "nonpaid" key only repeats this.
            invoiceQ.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(QBFC13Lib.ENPaidStatus.psNotPaidOnly)
            ' Line items are needed because TranItems is built from them; with no element list,
            ' full invoice records are returned.
            invoiceQ.IncludeLineItems.SetValue(True)

            For i As Integer = 0 To filters.Length - 1
                If filters(i).ToLower.Equals("customer") Then
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(filtervalues(i))
                ElseIf filters(i).ToLower.Equals("nonpaid") Then
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(QBFC13Lib.ENPaidStatus.psNotPaidOnly)
                ElseIf filters(i).ToLower.Equals("startdate") Then
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(CType(filtervalues(i), DateTime))
                ElseIf filters(i).ToLower.Equals("enddate") Then
                    invoiceQ.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(CType(filtervalues(i), DateTime))
                ElseIf filters(i).ToLower.Equals("customernames") Then
                    Dim names As String() = filtervalues(i).Split("~"c)
                    For Each name As String In names
                        invoiceQ.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameList.Add(name)
                    Next
                End If
            Next
            log.Debug(QBMsgSetRequest.ToXMLString())

            response = QBSessionMgr.DoRequests(QBMsgSetRequest)
            ' Returning here leaves the table unchanged and skips the exit log.
            If response.ResponseList Is Nothing Then Return

            log.Debug(response.ToXMLString())

            Res = response.ResponseList.GetAt(0)

            invoicesret = Res.Detail
            If invoicesret Is Nothing Then Exit Sub
            For cnt As Integer = 0 To invoicesret.Count - 1
                Dim invinfo As QBFC13Lib.IInvoiceRet = invoicesret.GetAt(cnt)
                Dim newrow As BankTransactionsRow = invoices.NewBankTransactionsRow()
                newrow.TxnID = invinfo.TxnID.GetValue
                ' AcctSoftID mirrors the QuickBooks TxnID.
                newrow.AcctSoftID = newrow.TxnID
                newrow.TranDate = invinfo.TxnDate.GetValue
                ' The PO number is carried in Message, with an empty string when there is none.
                If invinfo.PONumber IsNot Nothing Then newrow.Message = invinfo.PONumber.GetValue Else newrow.Message = ""
                If invinfo.CustomerRef IsNot Nothing Then newrow.Payee = invinfo.CustomerRef.FullName.GetValue
                If invinfo.RefNumber IsNot Nothing Then newrow.RefNo = invinfo.RefNumber.GetValue
                ' A due date replaces the transaction date set above, and every Date segment
                ' appended to TranItems reads TranDate after this point.
                If invinfo.DueDate IsNot Nothing Then newrow.TranDate = invinfo.DueDate.GetValue()
                Dim balance As Decimal = invinfo.BalanceRemaining.GetValue()
                Dim appliedAmount As Decimal = invinfo.AppliedAmount.GetValue()
                Dim remainingBalance As Decimal
                remainingBalance = balance - appliedAmount
                ' Amount holds the remaining balance, not the original invoice total.
                newrow.Amount = balance
                ' Only entries that carry an InvoiceLineRet add a segment; group lines add
                ' nothing.
                If invinfo.ORInvoiceLineRetList IsNot Nothing Then
                    'rebuild memo
                    Dim linedesc As String
                    ' These are declared outside the loop, but each is reassigned in both branches
                    ' on every pass and linedesc is reset at the top, so nothing carries from one
                    ' line to the next.
                    Dim lineamount As String = String.Empty
                    Dim lineMemo As String = String.Empty
                    Dim lineTxnDate As String = String.Empty
                    For lineitem As Integer = 0 To invinfo.ORInvoiceLineRetList.Count - 1
                        linedesc = String.Empty
                        If invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet IsNot Nothing Then
                            If invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet.Desc IsNot Nothing Then
                                linedesc = "- " & invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet.Desc.GetValue
                            End If
                            If invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet.Amount IsNot Nothing Then
                                lineamount = "~Amount:" & invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet.Amount.GetAsString
                            Else
                                lineamount = ""
                            End If

                            If invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet.ItemRef IsNot Nothing Then
                                lineMemo = "~Memo:" & invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet.ItemRef.FullName.GetValue
                            Else
                                lineMemo = ""
                            End If

                            If invinfo.ORInvoiceLineRetList.GetAt(lineitem).InvoiceLineRet.ItemRef IsNot Nothing Then
                                ' Uses TranDate, which holds the due date when one exists and the
                                ' transaction date otherwise.
                                lineTxnDate = "~Date:" & newrow.TranDate.ToShortDateString
                            Else
                                lineTxnDate = ""
                            End If
                            'build up tranitem string
                            newrow.TranItems = newrow.TranItems & "Type:" & "LineItem" & lineMemo & linedesc & lineamount & lineTxnDate & "|"
                        End If
                    Next
                End If
                ' Sales tax and shipping each add one more segment after the line items, in the
                ' same format with fixed memo text.
                If invinfo.SalesTaxTotal IsNot Nothing Then
                    'build up tranitem string
                    newrow.TranItems = newrow.TranItems & "Type:" & "LineItem" & "~Memo:" & "Sales Tax" & "~Amount:" & invinfo.SalesTaxTotal.GetAsString & "~Date:" & newrow.TranDate.ToShortDateString & "|"
                End If
                If invinfo.ShippingLineRet IsNot Nothing Then
                    'build up tranitem string
                    newrow.TranItems = newrow.TranItems + "Type:" + "LineItem" + "~Memo:" + "Shipping" + "~Amount:" + invinfo.ShippingLineRet.ORSalesTaxLineRet.Amount.GetAsString + "~Date:" + newrow.TranDate.ToShortDateString + "|"
                End If
                ' Drops the final "|" so segments are separated by single pipes with no trailing
                ' separator.
                If newrow.TranItems.Length > 0 Then newrow.TranItems = newrow.TranItems.Substring(0, newrow.TranItems.Length - 1)

                If invinfo.Memo IsNot Nothing Then newrow.Memo = invinfo.Memo.GetValue
                ' Every row from this method gets the same fixed type, regardless of invoice
                ' contents.
                newrow.TranType = "Customer Payment"
                invoices.AddBankTransactionsRow(newrow)
            Next
        Catch ex As Exception
            log.Error("Error getting invoices", ex)
            Throw ex
        End Try

        ' Reached only when no exception occurred; the early Return and Exit Sub above skip it.
        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

    End Sub


End Class
