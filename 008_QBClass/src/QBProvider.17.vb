' Builds, sends and reads QBFC 13 message sets for QuickBooks: credit card credits, journal
' entries, cleared-status changes, bill payment and check queries, active item lists, and new
' customers and non-inventory items. Each public override checks QBSessionMgr before sending and
' throws when there is no session. It then takes a message set from GetLatestMsgSetRequest, sets
' it to continue on error, fills it with a Build...Rq helper, sends it with DoRequests and reads
' the first response. The credit card credit and journal entry builders clear the set before
' appending; the query, cleared-status and item builders append, so their requests can be batched.
' Results go back through ByRef rows or the Status and Msg columns of a DataRowView.
Option Strict Off
Option Explicit On

Imports VelvoTix
Imports VelvoTix.CommonClasses
Imports AcctingBaseClass
Imports System.Reflection
Imports System.IO
Imports log4net
Imports System.Drawing
Imports System.Windows.Forms


Partial Public Class QBProvider
    Inherits AcctSoftBaseClass


    ''' <summary>
    ''' Sends one credit card credit for the given row and returns nothing. The outcome is left to
    ''' ParseRspStatus, which gets the response together with the same row.
    ''' </summary>
    Private Sub AddCCCredit(ByRef iBankTran As CommonTables.BankTransactionsRow, ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Not QBSessionMgr Is Nothing Then
            Dim lMsgSetRq As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue tells QuickBooks to keep processing later requests in the set after one
            ' fails. Errors then come back as status codes in the response list instead of
            ' stopping the whole set.
            lMsgSetRq.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            'please note.. this adds using credit card data
            BuildCCCreditAddRq(lMsgSetRq, iBankTran, iIncludeVAT)
            ' The request and response XML are logged at debug level before and after the round
            ' trip. This makes a failed credit traceable from the log alone.
            log.Debug(lMsgSetRq.ToXMLString())
            Dim lMsgSetRs As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(lMsgSetRq)
            log.Debug(lMsgSetRs.ToXMLString())
            ParseRspStatus(lMsgSetRs, iBankTran)
        Else
            ' With no session manager nothing is built or sent. The caller gets ConnectionFailure
            ' instead.
            Throw New AcctSoftCommon.ConnectionFailure
        End If
        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Fills the message set with a single CreditCardCreditAdd for the row. Header fields come
    ''' straight from the row. The lines come from one of three sources: a single expense line
    ''' against Account, a single item line against ItemRef, or one expense line per row of the XML
    ''' held in TranItems.
    ''' </summary>
    Private Sub BuildCCCreditAddRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, _
        ByRef iBankTran As CommonTables.BankTransactionsRow, ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)


        Dim lCreditCCards As QBFC13Lib.ICreditCardCreditAdd
        Dim lExpLine As QBFC13Lib.IExpenseLineAdd

        ' A missing message set makes this a silent no-op. The caller then sends whatever the set
        ' already holds.
        If requestMsgSet Is Nothing Then Exit Sub
        ' Clearing first guarantees the set carries only this credit. It drops anything a previous
        ' builder appended to the reused message set.
        requestMsgSet.ClearRequests()

        ' Every later field is written onto this one request object. The set therefore holds a
        ' single credit with one or more lines.
        lCreditCCards = requestMsgSet.AppendCreditCardCreditAddRq()

        'Set field value for AccountRef
        lCreditCCards.AccountRef.FullName.SetValue(iBankTran.BankAcct)

        'Set field value for PayeeEntityRef
        If iBankTran.Payee <> Nothing Then
            ' In VB, a string compared with Nothing by <> treats Nothing as an empty string. Both
            ' a null and an empty Payee skip this reference.
            lCreditCCards.PayeeEntityRef.FullName.SetValue(iBankTran.Payee)
        End If
        
        'Set field value for TxnDate
        lCreditCCards.TxnDate.SetValue(iBankTran.TranDate)

        'Set field value for Memo
        lCreditCCards.Memo.SetValue(iBankTran.Memo)
        ' RefNo arrives here already cut to at most 11 characters by InsertCreditCardTransaction.
        lCreditCCards.RefNumber.SetValue(iBankTran.RefNo)

        ' First case: no TranItems XML and a non-empty Account give one expense line. VB And does
        ' not short-circuit, so Account.ToString is evaluated even when TranItems has content.
        If String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.Account.ToString.Length > 0 Then
            ' The header Memo is repeated on the line, so the single line carries the same memo as
            ' the credit.
            lExpLine = lCreditCCards.ExpenseLineAddList.Append()

            'Set field value for AccountRef
            lExpLine.AccountRef.FullName.SetValue(iBankTran.Account)

            'Set field value for Memo
            lExpLine.Memo.SetValue(iBankTran.Memo)

            ' Class is optional and is sent only when the row has one.
            If Not String.IsNullOrEmpty(iBankTran.TranClass) Then
                lExpLine.ClassRef.FullName.SetValue(iBankTran.TranClass)
            End If

            ' Billable status is only meaningful with a customer. It is set only inside this
            ' block, so a line without a customer never gets one.
            If Not String.IsNullOrEmpty(iBankTran.CustomerJob) Then
                lExpLine.CustomerRef.FullName.SetValue(iBankTran.CustomerJob)

                ' When QBVersion contains the text "QuickBooks Online Edition", billable status is
                ' left off the expense line. The customer reference is still sent.
                If Not QBVersion.Contains("QuickBooks Online Edition") Then
                    If iBankTran.Billable Then
                        lExpLine.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                    Else
                        lExpLine.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                    End If
                End If

            End If

            ' The amount is always sent as a positive value. For example, Amount -25.50 becomes
            ' 25.50 and 25.50 stays 25.50. The multiply by 1 leaves the sign alone; the test below
            ' removes it.
            Dim lAmt As Decimal = iBankTran.Amount
            lAmt = lAmt * 1
            If lAmt < 0 Then
                lAmt = -lAmt
            End If
            lExpLine.Amount.SetValue(CType(lAmt, Double))

        ElseIf String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.ItemRef.ToString.Length > 0 Then
            Dim lORItemLine As QBFC13Lib.IORItemLineAdd
            lORItemLine = lCreditCCards.ORItemLineAddList.Append()

            ' The item is matched by full name, so ItemRef must equal an item's full name in the
            ' company file.
            lORItemLine.ItemLineAdd.ItemRef.FullName.SetValue(iBankTran.ItemRef)

            If Not String.IsNullOrEmpty(iBankTran.TranClass) Then
                lORItemLine.ItemLineAdd.ClassRef.FullName.SetValue(iBankTran.TranClass)
            End If

            ' Unlike the expense branch, billable status here is set whenever a customer is
            ' present, with no check of QBVersion.
            If Not String.IsNullOrEmpty(iBankTran.CustomerJob) Then
                lORItemLine.ItemLineAdd.CustomerRef.FullName.SetValue(iBankTran.CustomerJob)
                If iBankTran.Billable Then
                    lORItemLine.ItemLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                Else
                    lORItemLine.ItemLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                End If
            End If

            ' Negating and then taking the absolute value still yields a positive amount. Both
            ' -25.50 and 25.50 end up as 25.50.
            Dim lAmt As Decimal = iBankTran.Amount
            lAmt = lAmt * -1
            If lAmt < 0 Then
                lAmt = -lAmt
            End If
            lORItemLine.ItemLineAdd.Amount.SetValue(CType(lAmt, Double))
        Else
            ' Third case: reached when TranItems has content, or when neither Account nor ItemRef
            ' has text. The XML is loaded into a DataSet, and only its first table is read. Each
            ' of its rows becomes one expense line.
            Dim lDs As New DataSet
            Dim lSr As StringReader
            lSr = New StringReader(iBankTran.TranItems)
            lDs.ReadXml(lSr)

            Dim i As Integer
            Dim lName As String
            ' The row count decides the number of lines: three rows in the first table give three
            ' ExpenseLineAdd entries on the one credit.
            For i = 0 To lDs.Tables(0).Rows.Count - 1
                lExpLine = lCreditCCards.ExpenseLineAddList.Append

                ' Values in the XML are stored with XmlConvert name encoding, and DecodeName
                ' reverses it. For example, "Office_x0020_Supplies" becomes "Office Supplies". The
                ' columns Account, CustomerJob, Billable, Memo, TranClass and Amount must all
                ' exist in the table, or Item throws.
                lName = System.Xml.XmlConvert.DecodeName(lDs.Tables(0).Rows(i).Item("Account"))
                lExpLine.AccountRef.FullName.SetValue(lName)

                ' DataRow.Item returns DBNull rather than Nothing for an empty cell. The inner
                ' IsNullOrEmpty test on ToString, which gives "" for DBNull, is what actually
                ' skips blank customers.
                If Not lDs.Tables(0).Rows(i).Item("CustomerJob") Is Nothing Then
                    If Not String.IsNullOrEmpty(lDs.Tables(0).Rows(i).Item("CustomerJob").ToString) Then
                        lName = System.Xml.XmlConvert.DecodeName(lDs.Tables(0).Rows(i).Item("CustomerJob"))
                        lExpLine.CustomerRef.FullName.SetValue(lName)

                        If Not QBVersion.Contains("QuickBooks Online Edition") Then
                            If Not lDs.Tables(0).Rows(i).Item("Billable") Is Nothing Then
                                ' The comparison is an exact text match. A cell holding "True"
                                ' marks the line billable, while "true", "1" or any other text
                                ' marks it not billable.
                                If lDs.Tables(0).Rows(i).Item("Billable").ToString.Equals("True") Then
                                    lExpLine.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                                Else
                                    lExpLine.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                                End If

                            End If
                        End If

                    End If

                End If

                ' Memo and TranClass per line are optional. The same DBNull-then-empty test
                ' decides whether each is sent.
                If Not lDs.Tables(0).Rows(i).Item("Memo") Is Nothing Then
                    If Not String.IsNullOrEmpty(lDs.Tables(0).Rows(i).Item("Memo").ToString) Then
                        lName = System.Xml.XmlConvert.DecodeName(lDs.Tables(0).Rows(i).Item("Memo"))
                        lExpLine.Memo.SetValue(lName)
                    End If
                End If

                If Not lDs.Tables(0).Rows(i).Item("TranClass") Is Nothing Then
                    If Not String.IsNullOrEmpty(lDs.Tables(0).Rows(i).Item("TranClass").ToString) Then
                        lName = System.Xml.XmlConvert.DecodeName(lDs.Tables(0).Rows(i).Item("TranClass"))
                        lExpLine.ClassRef.FullName.SetValue(lName)
                    End If
                End If

                ' The Amount cell is name-decoded and then converted with CDec. A value that is
                ' not numeric text throws here and abandons the whole request. The sign is dropped
                ' as in the other branches.
                Dim lAmt As Decimal = CDec(System.Xml.XmlConvert.DecodeName(lDs.Tables(0).Rows(i).Item("Amount")))
                lAmt = lAmt * 1
                If lAmt < 0 Then
                    lAmt = -lAmt
                End If
                lExpLine.Amount.SetValue(CType(lAmt, Double))

            Next
        End If

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Entry point for credit card transactions. It trims RefNo and then dispatches on TranType to
    ''' the charge, credit or bill-payment routine. Any exception is logged with the method name and
    ''' rethrown to the caller.
    ''' </summary>
    Public Overrides Sub InsertCreditCardTransaction(ByRef iBankTran As CommonTables.BankTransactionsRow, _
    ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            ' The session is checked before the row is touched, so a missing connection leaves
            ' RefNo unchanged.
            If QBSessionMgr Is Nothing Then
                Throw New AcctSoftCommon.ConnectionFailure
            End If

            ' Only the rightmost 11 characters of RefNo are kept. Because the row is passed ByRef
            ' and is a DataRow, the shortened value is written back to the caller's data. For
            ' example, "REF123456789012" (15 characters) becomes "23456789012".
            If Not (iBankTran.RefNo Is Nothing) Then
                If iBankTran.RefNo.Length > 11 Then
                    iBankTran.RefNo = iBankTran.RefNo.Substring(iBankTran.RefNo.Length - 11, 11)
                End If
            End If

            ' TranType must be exactly "CC", "CC Credit" or "Bill Payment". The VAT flag is passed
            ' to the charge and credit routines but not to the bill-payment routine.
            Select Case iBankTran.TranType
                Case "CC"
                    AddCCCharge(iBankTran, iIncludeVAT)
                Case "CC Credit"
                    AddCCCredit(iBankTran, iIncludeVAT)
                Case "Bill Payment"
                    AddCCBillPayment(iBankTran)
                Case Else
                    ' Any other TranType, including an empty one, raises
                    ' InvalidBankTransactionException, which the Catch below logs and rethrows.
                    Throw New AcctSoftCommon.InvalidBankTransactionException("Invalid Transaction Type")
            End Select

            log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Catch ex As Exception
            log.Error(MethodInfo.GetCurrentMethod.Name, ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Reads only the first response in the list and writes the outcome into the row view.
    ''' StatusCode 0 sets Status to "Imported". Anything else sets Status to "Error" and copies
    ''' QuickBooks's message into Msg.
    ''' </summary>
    Private Sub ParsePmtDepositAddRs(ByVal responseMsgSet As QBFC13Lib.IMsgSetResponse, _
                                    ByRef lBankTran As DataRowView)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)


        ' A missing response set or response list leaves the row untouched, so its Status keeps
        ' whatever it held before.
        If responseMsgSet Is Nothing Then Exit Sub
        Dim responseList As QBFC13Lib.IResponseList
        responseList = responseMsgSet.ResponseList
        If responseList Is Nothing Then Exit Sub
        If responseList.GetAt(0).StatusCode = 0 Then
            lBankTran.Item("Status") = "Imported"
        Else
            lBankTran.Item("Status") = "Error"
            lBankTran.Item("Msg") = responseList.GetAt(0).StatusMessage
        End If

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Appends a ClearedStatusMod for one transaction ID without clearing the set. Callers can
    ''' therefore put several status changes into one message set before sending.
    ''' </summary>
    Public Sub BuildClearedStatusModRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, _
        ByVal iTranID As String, ByVal iClearStat As QBFC13Lib.ENClearedStatus)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim clearedStatusMod As QBFC13Lib.IClearedStatusMod
        If requestMsgSet Is Nothing Then Exit Sub
        clearedStatusMod = requestMsgSet.AppendClearedStatusModRq()

        'Set field value for TxnID
        clearedStatusMod.TxnID.SetValue(iTranID)
        'Set field value for ClearedStatus
        clearedStatusMod.ClearedStatus.SetValue(iClearStat)

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Same first-response pattern as the deposit parser. On failure, though, the QuickBooks status
    ''' message itself goes into the Status column, and Msg is not used.
    ''' </summary>
    Private Sub ParseClearedStatusModRs(ByVal responseMsgSet As QBFC13Lib.IMsgSetResponse, _
                                       ByRef lBankTran As DataRowView)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        If responseMsgSet Is Nothing Then Exit Sub
        Dim responseList As QBFC13Lib.IResponseList
        responseList = responseMsgSet.ResponseList
        If responseList Is Nothing Then Exit Sub
        If responseList.GetAt(0).StatusCode = 0 Then
            lBankTran.Item("Status") = "Marked As Cleared"
        Else
            lBankTran.Item("Status") = responseList.GetAt(0).StatusMessage
        End If

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

#Region "Inquires"

    ''' <summary>
    ''' Appends a bill-payment-by-credit-card query limited to one account's full name and an
    ''' inclusive date range. Line items are included. It does not clear the set, so it can be
    ''' combined with the other queries below.
    ''' </summary>
    Private Sub BuildBillPayCreditCardQueryRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal lBank As String, ByVal lStartDate As DateTime, ByVal lEndDate As DateTime)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)


        Dim billPaymentCreditCardQuery As QBFC13Lib.IBillPaymentCreditCardQuery

        If requestMsgSet Is Nothing Then Exit Sub
        billPaymentCreditCardQuery = requestMsgSet.AppendBillPaymentCreditCardQueryRq()

        'Set field value for TxnDateFilter
        billPaymentCreditCardQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(lStartDate)
        billPaymentCreditCardQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(lEndDate)
        billPaymentCreditCardQuery.IncludeLineItems.SetValue(True)

        'Set field value for AccountFilter
        billPaymentCreditCardQuery.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(lBank)

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' Same shape as the credit card query, but for bill payments made by check. It filters by date
    ''' range and by the account named in lBank, with line items included.
    ''' </summary>
    Private Sub BuildBillPayCheckQueryRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal lBank As String, ByVal lStartDate As DateTime, ByVal lEndDate As DateTime)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)


        Dim lBillPayCheckQ As QBFC13Lib.IBillPaymentCheckQuery

        If requestMsgSet Is Nothing Then Exit Sub
        lBillPayCheckQ = requestMsgSet.AppendBillPaymentCheckQueryRq()

        'Set field value for TxnDateFilter
        lBillPayCheckQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(lStartDate)
        lBillPayCheckQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(lEndDate)


        lBillPayCheckQ.IncludeLineItems.SetValue(True)


        'Set field value for AccountFilter
        lBillPayCheckQ.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(lBank)

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Looks up bill-payment checks by reference number only, with no date or account filter. Line
    ''' items are excluded, so the response carries headers only.
    ''' </summary>
    Private Sub BuildBillPayCheckQueryRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal lBank As String, _
                ByVal checkNumber As String)

        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim lBillPayCheckQ As QBFC13Lib.IBillPaymentCheckQuery

        If requestMsgSet Is Nothing Then Exit Sub
        lBillPayCheckQ = requestMsgSet.AppendBillPaymentCheckQueryRq()

        lBillPayCheckQ.ORTxnQuery.RefNumberList.Add(checkNumber)

        lBillPayCheckQ.IncludeLineItems.SetValue(False)

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' Looks up bill-payment checks by transaction ID, with line items. Each string in txnList
    ''' becomes one TxnID filter entry. An empty list adds no IDs.
    ''' </summary>
    Private Sub BuildBillPayCheckQueryRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal txnList As List(Of String))
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim lBillPayCheckQ As QBFC13Lib.IBillPaymentCheckQuery

        If requestMsgSet Is Nothing Then Exit Sub
        lBillPayCheckQ = requestMsgSet.AppendBillPaymentCheckQueryRq()

        For Each lItem As String In txnList
            lBillPayCheckQ.ORTxnQuery.TxnIDList.Add(lItem)
        Next

        lBillPayCheckQ.IncludeLineItems.SetValue(True)

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub
    ''' <summary>
    ''' Appends a check query for one account and inclusive date range, with line items. Like the
    ''' other query builders, it adds to the set rather than replacing its contents.
    ''' </summary>
    Private Sub BuildCheckQueryRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal lBank As String, ByVal lStartDate As DateTime, ByVal lEndDate As DateTime)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)


        Dim lCheckQ As QBFC13Lib.ICheckQuery

        If requestMsgSet Is Nothing Then Exit Sub
        lCheckQ = requestMsgSet.AppendCheckQueryRq()

        lCheckQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(lStartDate)
        lCheckQ.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(lEndDate)

        lCheckQ.IncludeLineItems.SetValue(True)


        'Set field value for AccountFilter
        lCheckQ.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(lBank)

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

#End Region


    ''' <summary>
    ''' adds a journal entry to QB with the specified credit and debit accounts and amounts
    ''' </summary>
    Public Overrides Sub AddJournalEntry(ByRef journalentry As CommonTables.JournalEntryRow, ByVal journallines As CommonTables.JournalLineDataTable)
        ' Succeeds silently or throws. Errors include a missing session, no response list, and a
        ' non-zero status on the first response, whose message becomes the exception text. All of
        ' them are logged before being rethrown.
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim lMsgSetRq As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                lMsgSetRq.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                BuildJournalEntryAddRq(lMsgSetRq, journalentry, journallines)
                log.Debug(lMsgSetRq.ToXMLString())
                Dim lMsgSetRs As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(lMsgSetRq)
                log.Debug(lMsgSetRs.ToXMLString())
                Dim responseList As QBFC13Lib.IResponseList
                responseList = lMsgSetRs.ResponseList
                If responseList Is Nothing Then
                    Throw New Exception("QuickBooks returned no reponse")
                End If
                ' Only the first response is checked. BuildJournalEntryAddRq clears the set and
                ' appends a single request, so the first response is the journal entry's.
                If responseList.GetAt(0).StatusCode <> 0 Then
                    Throw New Exception(responseList.GetAt(0).StatusMessage)
                End If
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Catch ex As Exception
            log.Error("Error adding Journal Entry: ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Build QB request for adding a Journal Entry
    ''' </summary>
    Public Sub BuildJournalEntryAddRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByRef journalentry As CommonTables.JournalEntryRow, ByVal journallines As CommonTables.JournalLineDataTable)
        ' Clears the set, appends one JournalEntryAdd, and then adds one journal line per row of
        ' journallines, in table order. An empty table produces an entry with a date and optional
        ' reference but no lines.
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim lJournalEntryAdd As QBFC13Lib.IJournalEntryAdd
        Dim lORJournalLineAdd As QBFC13Lib.IORJournalLine

        If requestMsgSet Is Nothing Then Exit Sub
        requestMsgSet.ClearRequests()
        lJournalEntryAdd = requestMsgSet.AppendJournalEntryAddRq()
        'Set field value for RefNumber
        If Not String.IsNullOrEmpty(journalentry.RefNumber) Then
            lJournalEntryAdd.RefNumber.SetValue(journalentry.RefNumber)
        End If
        'Set field value for TxnDate
        lJournalEntryAdd.TxnDate.SetValue(journalentry.TxnDate)

        ' Each row becomes exactly one debit line or one credit line, never both. The choice rests
        ' on DebitAmount alone.
        For Each lJournalLine As CommonTables.JournalLineRow In journallines
            lORJournalLineAdd = lJournalEntryAdd.ORJournalLineList.Append()

            ' A non-zero DebitAmount makes a debit line and any CreditAmount on that row is
            ' ignored. For example, Debit 150 with Credit 40 gives a debit of 150. Debit 0 with
            ' Credit 150 gives a credit of 150.
            If Convert.ToDouble(lJournalLine.DebitAmount) <> 0 Then
                'Set field value for AccountRef
                lORJournalLineAdd.JournalDebitLine.AccountRef.FullName.SetValue(lJournalLine.AccountRef)
                'Set field value for Amount
                lORJournalLineAdd.JournalDebitLine.Amount.SetValue(Convert.ToDouble(lJournalLine.DebitAmount))
                'Set field value for Memo
                If Not String.IsNullOrEmpty(lJournalLine.Memo.Trim) Then
                    lORJournalLineAdd.JournalDebitLine.Memo.SetValue(lJournalLine.Memo)
                End If
                'Set field value for EntityRef
                If Not String.IsNullOrEmpty(lJournalLine.EntityRef.Trim) Then
                    lORJournalLineAdd.JournalDebitLine.EntityRef.FullName.SetValue(lJournalLine.EntityRef)
                End If
                'Set field value for ClassRef
                If Not String.IsNullOrEmpty(lJournalLine.ClassRef.Trim) Then
                    lORJournalLineAdd.JournalDebitLine.ClassRef.FullName.SetValue(lJournalLine.ClassRef)
                End If
                'Set field value for Customer Ref
                If Not String.IsNullOrEmpty(lJournalLine.CustomerRef.Trim) Then
                    ' CustomerRef is written into the same EntityRef field as EntityRef above.
                    ' When both are set, the customer name replaces the entity name. Billable
                    ' status is set only when Billable is true and is otherwise left off.
                    lORJournalLineAdd.JournalDebitLine.EntityRef.FullName.SetValue(lJournalLine.CustomerRef.Trim)
                    If lJournalLine.Billable Then
                        lORJournalLineAdd.JournalDebitLine.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                    End If
                End If
            Else
                'Set field value for AccountRef
                lORJournalLineAdd.JournalCreditLine.AccountRef.FullName.SetValue(lJournalLine.AccountRef.Trim)
                'Set field value for Amount
                lORJournalLineAdd.JournalCreditLine.Amount.SetValue(Convert.ToDouble(lJournalLine.CreditAmount))
                'Set field value for Memo
                If Not String.IsNullOrEmpty(lJournalLine.Memo.Trim) Then
                    lORJournalLineAdd.JournalCreditLine.Memo.SetValue(lJournalLine.Memo.Trim)
                End If
                'Set field value for EntityRef
                If Not String.IsNullOrEmpty(lJournalLine.EntityRef.Trim) Then
                    lORJournalLineAdd.JournalCreditLine.EntityRef.FullName.SetValue(lJournalLine.EntityRef)
                End If
                'Set field value for ClassRef
                If Not String.IsNullOrEmpty(lJournalLine.ClassRef.Trim) Then
                    lORJournalLineAdd.JournalCreditLine.ClassRef.FullName.SetValue(lJournalLine.ClassRef)
                End If
                'Set field value for Customer Ref
                If Not String.IsNullOrEmpty(lJournalLine.CustomerRef.Trim) Then
                    ' On the credit side, AccountRef and Memo are trimmed before sending, while
                    ' CustomerRef is sent as stored. The debit side trims CustomerRef but not
                    ' AccountRef or Memo.
                    lORJournalLineAdd.JournalCreditLine.EntityRef.FullName.SetValue(lJournalLine.CustomerRef)
                    If lJournalLine.Billable Then
                        lORJournalLineAdd.JournalCreditLine.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                    End If
                End If
            End If
        Next
        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Marks the row "Imported" when the first response has status 0. Otherwise it stores the
    ''' QuickBooks status message in Status.
    ''' </summary>
    Private Sub ParseJournalAddRs(ByVal responseMsgSet As QBFC13Lib.IMsgSetResponse, _
                                       ByRef lBankTran As DataRowView)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        If responseMsgSet Is Nothing Then Exit Sub
        Dim responseList As QBFC13Lib.IResponseList
        responseList = responseMsgSet.ResponseList
        If responseList Is Nothing Then Exit Sub
        If responseList.GetAt(0).StatusCode = 0 Then
            lBankTran.Item("Status") = "Imported"
        Else
            lBankTran.Item("Status") = responseList.GetAt(0).StatusMessage
        End If

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Returns the active items, querying QuickBooks only while _Items is still Nothing. Later
    ''' calls on the same instance get the cached table without contacting QuickBooks.
    ''' </summary>
    Public Overrides Function GetItems() As CommonTables.ComboDisplayDataTable
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            'Only requery for Items once.  Refresh when Class was created/recreated
            If _Items Is Nothing Then
                ' The session is needed only for the first successful fetch. Once the cache is
                ' filled, the method works without a connection.
                If QBSessionMgr Is Nothing Then
                    Throw New System.Exception("Connection to QB required for QB Get Items retrieval")
                End If

                Dim lMsgSetRq As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                lMsgSetRq.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

                Dim iMsgSetRs As QBFC13Lib.IMsgSetResponse
                Dim responsea As QBFC13Lib.IResponse

                Dim itemQ As QBFC13Lib.IItemQuery

                itemQ = lMsgSetRq.AppendItemQueryRq()
                itemQ.ORListQuery.ListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)

                log.Debug(lMsgSetRq.ToXMLString())
                iMsgSetRs = QBSessionMgr.DoRequests(lMsgSetRq)
                ' With no response list the method returns Nothing and leaves the cache empty, so
                ' the next call queries again.
                If iMsgSetRs.ResponseList Is Nothing Then
                    Return Nothing
                Else
                    log.Debug(iMsgSetRs.ToXMLString())
                    responsea = iMsgSetRs.ResponseList.GetAt(0)
                    log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
                    _Items = ParseItemResponse(responsea)
                End If
            End If
            Return _Items
        Catch ex As Exception
            log.Error(MethodInfo.GetCurrentMethod.Name, ex)
            Throw ex
        End Try

    End Function


    ''' <summary>
    ''' Sends the same active-item query as GetItems but never caches. Each call goes to QuickBooks
    ''' and returns the table that ReturnItemTable builds from the first response.
    ''' </summary>
    Public Overrides Function GetItemswithPrice() As CommonTables.ItemsDataTable
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            If QBSessionMgr Is Nothing Then
                Throw New System.Exception("Connection to QB required for QB Get Items retrieval")
            End If

            Dim lMsgSetRq As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            lMsgSetRq.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            Dim iMsgSetRs As QBFC13Lib.IMsgSetResponse
            Dim responsea As QBFC13Lib.IResponse

            Dim itemQ As QBFC13Lib.IItemQuery

            itemQ = lMsgSetRq.AppendItemQueryRq()
            itemQ.ORListQuery.ListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)

            log.Debug(lMsgSetRq.ToXMLString())
            iMsgSetRs = QBSessionMgr.DoRequests(lMsgSetRq)
            If iMsgSetRs.ResponseList Is Nothing Then
                Return Nothing
            Else
                log.Debug(iMsgSetRs.ToXMLString())
                responsea = iMsgSetRs.ResponseList.GetAt(0)
                log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
                Return ReturnItemTable(responsea)
            End If
        Catch ex As Exception
            log.Error(MethodInfo.GetCurrentMethod.Name, ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Adds a customer and returns True only when the first response has status 0. On success it
    ''' copies the new Sublevel and AccountNumber back into the ByRef row and then sets DisplayName
    ''' from them.
    ''' </summary>
    Public Overrides Function AddCustomer(ByRef iCustomer As CommonTables.CustomersRow) As Boolean
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Try

            If Not QBSessionMgr Is Nothing Then
                Dim lMsgSetRq As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                lMsgSetRq.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

                BuildCustomerAddRq(lMsgSetRq, iCustomer)
                log.Debug(lMsgSetRq)
                Dim lMsgSetRs As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(lMsgSetRq)
                ' A missing response set or a failing status returns False without changing the
                ' row. A missing session throws instead.
                If lMsgSetRs Is Nothing Then Return False
                log.Debug(lMsgSetRs)
                Dim responseList As QBFC13Lib.IResponseList
                responseList = lMsgSetRs.ResponseList
                If responseList.GetAt(0).StatusCode <> 0 Then Return False

                Dim lCustomerRet As QBFC13Lib.ICustomerRet = responseList.GetAt(0).Detail
                iCustomer.SubLevel = lCustomerRet.Sublevel.GetValue
                ' When AccountNumber is absent from the returned record, the row gets an empty
                ' string instead of a null.
                If lCustomerRet.AccountNumber Is Nothing Then
                    iCustomer.AccountNumber = ""
                Else
                    iCustomer.AccountNumber = lCustomerRet.AccountNumber.GetValue
                End If

                ' SubLevel must already hold the value returned by QuickBooks here, because it is
                ' passed to CreateDisplayName together with the name.
                iCustomer.DisplayName = CreateDisplayName(iCustomer.Name, iCustomer.SubLevel, "Customer")

                Return True
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If
        Catch ex As Exception
            log.Error(MethodInfo.GetCurrentMethod.Name, ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Adds an Item to QB that matches the passed argument item
    ''' </summary>
    ''' <param name="item">QB Item to add</param>
    ''' <returns>True - added, False - unable to add (see log)</returns>
    ''' <remarks>Throws if error occurs</remarks>
    Public Overrides Function AddItem(ByRef item As CommonTables.ItemsRow) As Boolean
        ' Adds a non-inventory item built from the row. On success it writes the item's account,
        ' SubLevel and FullName, as QuickBooks returned them, back into the ByRef row.
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Try

            If Not QBSessionMgr Is Nothing Then
                Dim lMsgSetRq As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                lMsgSetRq.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

                BuildNonInvetoryItemAddRq(lMsgSetRq, item)
                log.Debug(lMsgSetRq)
                Dim lMsgSetRs As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(lMsgSetRq)
                If lMsgSetRs Is Nothing Then Return False
                log.Debug(lMsgSetRs)
                Dim responseList As QBFC13Lib.IResponseList
                responseList = lMsgSetRs.ResponseList
                ' A non-zero status is logged with QuickBooks's message and reported as False
                ' rather than thrown.
                If responseList.GetAt(0).StatusCode <> 0 Then
                    log.Error("Error creating item: " & responseList.GetAt(0).StatusMessage)
                    Return False
                End If

                Dim lItemRet As QBFC13Lib.IItemNonInventoryRet = responseList.GetAt(0).Detail
                ' If the returned item has no account reference, the row's Account becomes an
                ' empty string.
                If lItemRet.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName Is Nothing Then
                    item.Account = ""
                Else
                    item.Account = lItemRet.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName.GetValue
                End If
                ' A missing Sublevel in the response is stored as 0. FullName is copied in both
                ' cases.
                If Not lItemRet.Sublevel Is Nothing Then
                    item.SubLevel = lItemRet.Sublevel.GetValue
                    item.FullName = lItemRet.FullName.GetValue
                Else
                    item.SubLevel = 0
                    item.FullName = lItemRet.FullName.GetValue
                End If

                Return True
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If
        Catch ex As Exception
            log.Error(MethodInfo.GetCurrentMethod.Name, ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Appends a non-inventory item request without clearing the set. The item's FullName is used
    ''' as its name, the price is fixed at 0, and the account is sent only when the row has one.
    ''' </summary>
    Private Sub BuildNonInvetoryItemAddRq(ByRef requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal item As CommonTables.ItemsRow)
        log.Debug("Enter:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim lItemNonInventoryAdd As QBFC13Lib.IItemNonInventoryAdd

        If requestMsgSet Is Nothing Then Exit Sub
        lItemNonInventoryAdd = requestMsgSet.AppendItemNonInventoryAddRq()

        'Set field value for Name
        lItemNonInventoryAdd.Name.SetValue(item.FullName)
        lItemNonInventoryAdd.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.SetValue(0)
        If Not String.IsNullOrEmpty(item.Account) Then
            lItemNonInventoryAdd.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName.SetValue(item.Account)
        End If

        log.Debug("Exit:" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

End Class
