#Region "Imports"

Imports System.Collections.Generic
Imports System.Data
Imports System.Data.DataRowExtensions
Imports AcctingBaseClass
Imports QBFC13Lib
Imports VelvoTix.CommonClasses.CommonTables
Imports VelvoTix.CommonClasses.CommonStructs
Imports QBFC13Lib.ENItemSalesTaxInclude

#End Region
Partial Public Class QBProvider
    Inherits AcctSoftBaseClass
#Region "Member Variables"

#End Region
#Region "Public Methods"

    ''' <summary>
    ''' Adds check rows to the table passed in and returns that same table.
    ''' </summary>
    Public Overrides Function GetChecks(ByRef bankTranList As BankTransactionsDataTable, _
                                             ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date) As BankTransactionsDataTable
        ' Logs the method name on entry; GetCurrentMethod is evaluated at run time, so the text
        ' follows the method even if it is renamed.
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim i As Integer
            ' No request is built or sent without a session manager; the Else branch raises the
            ' exception that the Catch below logs and rethrows.
            If Not QBSessionMgr Is Nothing Then

                ' The message set is filled, sent and read within this call; nothing in this
                ' method keeps it after returning.
                Dim inputMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                ' roeContinue lets the rest of a message set run after a failed request. Each set
                ' here holds one query, so response 0 is the only one to read.
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' BuildCheckQueryRq receives the account name and both dates and adds the check
                ' query to inputMsgSet; it has to run before DoRequests, which sends whatever the
                ' set holds at that moment.
                BuildCheckQueryRq(inputMsgSet, iAcctName, iStartDate, iEndDate)

                ' DoRequests sends the set to QuickBooks and returns only once the response set is
                ' available, so the parsing below works on a complete result.
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(inputMsgSet)
                ' The full response XML is written at debug level before any status check, so
                ' failed and empty queries can still be inspected in the log.
                log.Debug(responseMsgSet.ToXMLString())
                ' Only one request was added to the set, so its single response sits at index 0.
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                ' A non-zero status adds no rows and logs nothing beyond the response XML. The
                ' table is returned unchanged.
                If response.StatusCode = 0 Then
                    ' Detail is tested before it is used, so a successful response with no result
                    ' list adds no rows and does not throw.
                    If (response.Detail IsNot Nothing) Then
                        ' The response type is checked before Detail is treated as a check list; a
                        ' response of any other type is ignored and the table is returned as it
                        ' is.
                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtCheckQueryRs Then
                            ' Detail comes back as a plain object and is assigned to ICheckRetList
                            ' here, so this line depends on the type check just above.
                            Dim tmpRet As ICheckRetList = response.Detail
                            ' With Count equal to 0 the loop body does not run, so an empty result
                            ' leaves the caller's table unchanged.
                            For i = 0 To tmpRet.Count - 1
                                ' NewBankTransactionsRow builds a row with the table's schema, but
                                ' the row is not in the table until AddBankTransactionsRow is
                                ' called. Online rows that fail the account test below are simply
                                ' dropped.
                                Dim tran As BankTransactionsRow = bankTranList.NewBankTransactionsRow
                                ' ParseCheckRet fills the row from one check record; the edition
                                ' test below decides whether its sign and TranType are kept.
                                ParseCheckRet(tmpRet.GetAt(i), tran)
                                ' Online rows keep the sign and TranType set by ParseCheckRet, and
                                ' only rows for the requested account are added. Desktop rows are
                                ' all added after a sign flip and labelling.
                                If (QBVersion.Equals("QuickBooks Online Edition")) Then
                                    ' String.Equals is case-sensitive here, unlike GetTransfers,
                                    ' so the account name must match the QuickBooks name exactly,
                                    ' including case.
                                    If tran.BankAcct.Equals(iAcctName) Then
                                        bankTranList.AddBankTransactionsRow(tran)
                                    End If
                                Else
                                    ' A zero amount after the sign flip is labelled Void. Any
                                    ' other amount is labelled Check.
                                    tran.Amount = tran.Amount * -1
                                    ' The amount is converted to Double only for the zero test, so
                                    ' 0.00 and -0.00 both count as zero and become Void.
                                    If Convert.ToDouble(tran.Amount) = 0 Then
                                        tran.TranType = "Void"
                                    Else
                                        tran.TranType = "Check"
                                    End If
                                    ' Desktop rows skip the account filter that Online rows get,
                                    ' so every check in the response is added.
                                    bankTranList.AddBankTransactionsRow(tran)
                                End If
                            Next
                        End If
                    End If
                End If
                ' The same table object the caller passed in is returned, with the new rows
                ' appended after any rows it already held.
                Return bankTranList
            Else
                ' The message text is what the caller sees after the Catch rethrows it.
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If

        Catch ex As Exception
            ' Any failure, including a missing session, is logged and then passed on to the
            ' caller.
            log.Error("Error setting transaction clearing status. ", ex)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Collects checks, bill payments by check and by credit card, and credit card charges into one
    ''' new table, in that order. Each type is a separate request: a non-zero status skips only that
    ''' type, but an exception ends the method and is passed on to the caller after logging.
    ''' </summary>
    Public Overrides Function GetPayments(ByVal startDate As Date, ByVal endDate As Date) As BankTransactionsDataTable
        ' Writes a fixed entry message; unlike the other methods, this one does not log its method
        ' name.
        log.Debug("Enter Get Payments")
        Try
            Dim inputMsgSet As IMsgSetRequest
            Dim i As Integer
            Dim responseMsgSet As IMsgSetResponse
            Dim response As IResponse

            ' A new table is created on each call, so the result holds only the rows from the four
            ' queries below, in the order they run.
            Dim tranTable As BankTransactionsDataTable = New BankTransactionsDataTable
            ' Without a session manager none of the four queries runs and the exception below is
            ' raised instead.
            If Not QBSessionMgr Is Nothing Then

                '----------------- Get Checks ------------------------------------
                inputMsgSet = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' Only a date filter is set, with no account filter, so checks from every account
                ' in the range are returned.
                Dim checkQuery As ICheckQuery = inputMsgSet.AppendCheckQueryRq
                ' From and To dates are both set on the same TxnDateFilter, so the range covers
                ' the transaction date only.
                checkQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startDate)
                checkQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(endDate)
                ' Only header fields are read, so line items and linked transactions are not
                ' requested.
                checkQuery.IncludeLineItems.SetValue(False)
                checkQuery.IncludeLinkedTxns.SetValue(False)
                log.Info("GetPayments-Getting Checks")
                ' Each transaction type is fetched in its own round trip. A type that fails with a
                ' non-zero status leaves the rows already added from earlier types in the table.
                responseMsgSet = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                ' The set holds only the check query, so its response is at index 0.
                response = responseMsgSet.ResponseList.GetAt(0)

                If response.StatusCode = 0 Then

                    If (response.Detail IsNot Nothing) Then

                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtCheckQueryRs Then
                            Dim tmpChecks As ICheckRetList = response.Detail
                            Dim tran As BankTransactionsRow
                            ' The count is logged before parsing, so the log shows how many
                            ' records QuickBooks returned even if parsing later fails.
                            log.Info(String.Format("GetPayments-Getting Checks returned: {0}", tmpChecks.Count))
                            For i = 0 To tmpChecks.Count - 1
                                tran = tranTable.NewBankTransactionsRow
                                ParseCheckRet(tmpChecks.GetAt(i), tran)
                                ' The sign is flipped after ParseCheckRet. The zero test and the
                                ' label below then read the flipped value.
                                tran.Amount = tran.Amount * -1
                                If Convert.ToDouble(tran.Amount) = 0 Then
                                    tran.TranType = "Void"
                                Else
                                    ' In this table, checks are labelled Issued, bill payments by
                                    ' check are labelled Bill Payment, and card bill payments are
                                    ' labelled Bill Payment-CC. A zero amount is labelled Void in
                                    ' all three.
                                    tran.TranType = "Issued"
                                End If
                                ' Rows from all four types share tranTable, so TranType is the
                                ' only field that tells them apart.
                                tranTable.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If

                '----------------- Get BillPayCheck ------------------------------------
                inputMsgSet = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' This query gets a fresh message set, so the check query sent above is not sent
                ' again.
                Dim billPayCheckQuery As IBillPaymentCheckQuery = inputMsgSet.AppendBillPaymentCheckQueryRq
                billPayCheckQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startDate)
                billPayCheckQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(endDate)
                ' ParseBillPayCheckRet builds TranItems from the applied-to list rather than from
                ' line items, so line items are not requested.
                billPayCheckQuery.IncludeLineItems.SetValue(False)

                log.Info("GetPayments-Getting Bill Payments")
                responseMsgSet = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                response = responseMsgSet.ResponseList.GetAt(0)

                If response.StatusCode = 0 Then

                    If (response.Detail IsNot Nothing) Then

                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        ' The response type has to be the bill-payment-check type before Detail is
                        ' used as an IBillPaymentCheckRetList.
                        If responseType = ENResponseType.rtBillPaymentCheckQueryRs Then
                            Dim tmpBPChecks As IBillPaymentCheckRetList = response.Detail
                            log.Info(String.Format("GetPayments-BillPayment Checks returned: {0}", tmpBPChecks.Count))
                            Dim tran As BankTransactionsRow
                            For i = 0 To tmpBPChecks.Count - 1
                                tran = tranTable.NewBankTransactionsRow
                                ' When GetBillDetails is set, ParseBillPayCheckRet calls GetBills
                                ' once for each applied bill, so each record here can trigger
                                ' further QuickBooks requests.
                                ParseBillPayCheckRet(tmpBPChecks.GetAt(i), tran)
                                ' ParseBillPayCheckRet stores the amount negated, so this flip
                                ' makes it positive again.
                                tran.Amount = tran.Amount * -1
                                If Convert.ToDouble(tran.Amount) = 0 Then
                                    tran.TranType = "Void"
                                Else
                                    tran.TranType = "Bill Payment"
                                End If
                                tranTable.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If
                '----------------- Get BillPayCard ------------------------------------
                inputMsgSet = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' Bill payments made by credit card use their own query type and response type,
                ' separate from bill payments made by check.
                Dim billPayCardQuery As IBillPaymentCreditCardQuery = inputMsgSet.AppendBillPaymentCreditCardQueryRq
                billPayCardQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startDate)
                billPayCardQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(endDate)
                billPayCardQuery.IncludeLineItems.SetValue(False)

                log.Info("GetPayments-Getting Bill Payment Credit Cards")
                responseMsgSet = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                response = responseMsgSet.ResponseList.GetAt(0)

                If response.StatusCode = 0 Then

                    If (response.Detail IsNot Nothing) Then

                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtBillPaymentCreditCardQueryRs Then
                            Dim tmpBPCards As IBillPaymentCreditCardRetList = response.Detail
                            log.Info(String.Format("GetPayments-Getting CC BilPayments returned: {0}", tmpBPCards.Count))
                            Dim tran As BankTransactionsRow
                            For i = 0 To tmpBPCards.Count - 1
                                tran = tranTable.NewBankTransactionsRow
                                ' ParseBillPayCreditCardRet fills the row from one card bill
                                ' payment; the sign and label are then set here in the same way as
                                ' for the other two payment types.
                                ParseBillPayCreditCardRet(tmpBPCards.GetAt(i), tran)
                                tran.Amount = tran.Amount * -1
                                If Convert.ToDouble(tran.Amount) = 0 Then
                                    tran.TranType = "Void"
                                Else
                                    tran.TranType = "Bill Payment-CC"
                                End If
                                tranTable.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If

                '----------------- Get Credit Card Charges ------------------------------------
                inputMsgSet = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' Credit card charges are the last query, so their rows come after all payment
                ' rows in the returned table.
                Dim ccChargeQuery As ICreditCardChargeQuery = inputMsgSet.AppendCreditCardChargeQueryRq
                ccChargeQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startDate)
                ccChargeQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(endDate)
                ccChargeQuery.IncludeLineItems.SetValue(False)
                ' Only this query writes its request XML to the log before sending, which lets the
                ' charge filter be compared with its response.
                log.Debug(inputMsgSet.ToXMLString)
                log.Info("GetPayments-Getting CC Charges")
                responseMsgSet = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                response = responseMsgSet.ResponseList.GetAt(0)

                If response.StatusCode = 0 Then

                    If (response.Detail IsNot Nothing) Then

                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        ' Only a credit-card-charge response is treated as a charge list; any
                        ' other type adds nothing.
                        If responseType = ENResponseType.rtCreditCardChargeQueryRs Then
                            Dim tmpCharges As ICreditCardChargeRetList = response.Detail
                            log.Info(String.Format("GetPayments-Getting CC Charges returned: {0}", tmpCharges.Count))
                            Dim tran As BankTransactionsRow
                            For i = 0 To tmpCharges.Count - 1
                                tran = tranTable.NewBankTransactionsRow
                                ParseCCChargeRet(tmpCharges.GetAt(i), tran)
                                ' Charges are only negated. TranType stays as ParseCCChargeRet set
                                ' it, and a zero charge is not relabelled Void.
                                tran.Amount = -tran.Amount
                                tranTable.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If
                ' Types whose query returned a non-zero status simply have no rows here; the
                ' caller cannot tell a failed type from an empty one.
                Return tranTable
            Else
                ' This exception goes through the Catch below, which logs it and rethrows it.
                Throw New Exception("Connection to QB required for retrieval of payments")
            End If

        Catch ex As Exception
            log.Error("Error Get Payments", ex)
            ' A bare Throw passes the same exception on with its original stack trace.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetPayments, card bill payments here are labelled Issued. Failures are logged and the
    ''' table is left with whatever rows were added so far.
    ''' </summary>
    Public Overrides Sub GetBillPayCreditCard(ByRef bankTranList As BankTransactionsDataTable,
                                             ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date)
        ' Logs the method name on entry; the matching exit log runs only when no exception is
        ' raised.
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim i As Integer
            ' A missing session raises the exception below, which the Catch here only logs, so the
            ' caller sees no rows and no error.
            If Not QBSessionMgr Is Nothing Then

                Dim inputMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' BuildBillPayCreditCardQueryRq receives the account name and both dates and adds
                ' the card bill payment query to the set before it is sent.
                BuildBillPayCreditCardQueryRq(inputMsgSet, iAcctName, iStartDate, iEndDate)

                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                ' The set carries one query, so response 0 is the only response read.
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If (response.Detail IsNot Nothing) Then
                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtBillPaymentCreditCardQueryRs Then
                            Dim tmpRet As IBillPaymentCreditCardRetList = response.Detail
                            For i = 0 To tmpRet.Count - 1
                                ' Rows are created from the caller's table so that they fit its
                                ' schema before they are added.
                                Dim tran As BankTransactionsRow = bankTranList.NewBankTransactionsRow
                                ParseBillPayCreditCardRet(tmpRet.GetAt(i), tran)

                                ' The flipped value is the one tested for zero and stored in the
                                ' table.
                                tran.Amount = tran.Amount * -1

                                If Convert.ToDouble(tran.Amount) = 0 Then
                                    tran.TranType = "Void"
                                Else
                                    tran.TranType = "Issued"
                                End If

                                ' Rows are added one by one, so an exception partway through
                                ' leaves the earlier rows in the caller's table.
                                bankTranList.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
            ' Reached only on success; a failure skips this line and goes to the Catch.
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller cannot tell a failure from
            ' an empty result.
            log.Error("Error setting transaction clearing status. ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' ByVal still passes the table reference, so added rows are visible to the caller.
    ''' </summary>
    Public Overrides Sub GetTransfers(ByVal bankTranList As BankTransactionsDataTable, _
                                                 ByVal iAcctName As String, ByVal startDate As Date, _
                                                 ByVal endDate As Date)
        ' Logs the method name on entry; the exit log below runs only on success.
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim i As Integer

            ' Without a session manager, the exception below is logged by the Catch and the table
            ' is left unchanged.
            If Not QBSessionMgr Is Nothing Then
                Dim inputMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' The transfer query sets its dates through ORTransferTxnQuery.TransferTxnFilter,
                ' a different path from the TxnFilter used for checks and bill payments.
                Dim tranQuery As ITransferQuery = inputMsgSet.AppendTransferQueryRq
                tranQuery.ORTransferTxnQuery.TransferTxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startDate)
                tranQuery.ORTransferTxnQuery.TransferTxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(endDate)

                ' The query has only a date filter, so transfers for every account come back and
                ' the account test below does the filtering.
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If (response.Detail IsNot Nothing) Then
                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtTransferQueryRs Then
                            Dim tmpRet As ITransferRetList = response.Detail
                            ' The log shows how many transfers QuickBooks returned before the
                            ' account filter, not how many rows are added.
                            log.Info(String.Format("Retrieved Transferss. QB Count {0} ", tmpRet.Count.ToString))
                            For i = 0 To tmpRet.Count - 1
                                Dim tran As BankTransactionsRow = bankTranList.NewBankTransactionsRow
                                ' Each transfer is read once into transferRet, and every field
                                ' below comes from that record.
                                Dim transferRet As ITransferRet = tmpRet.GetAt(i)
                                ' Transfers are negated as outflows from the from-account. The
                                ' amount is parsed from its string form.
                                tran.Amount = -Decimal.Parse(transferRet.Amount.GetAsString)
                                ' The from-account becomes BankAcct, which the account test below
                                ' compares against the requested account.
                                tran.BankAcct = transferRet.TransferFromAccountRef.FullName.GetValue
                                ' The to-account is kept in Account as the other side of the
                                ' transfer.
                                tran.Account = transferRet.TransferToAccountRef.FullName.GetValue
                                tran.TranDate = transferRet.TxnDate.GetValue
                                ' TxnID holds the transaction number, and AcctSoftID holds the
                                ' QuickBooks TxnID.
                                tran.TxnID = transferRet.TxnNumber.GetValue.ToString
                                tran.AcctSoftID = transferRet.TxnID.GetValue
                                ' Every transfer row is labelled Transfer; there is no zero-amount
                                ' Void label as for checks.
                                tran.TranType = "Transfer"
                                ' Only transfers out of the requested account are kept, compared
                                ' case-insensitively. Transfers into it are skipped.
                                If tran.BankAcct.ToLower.Equals(iAcctName.ToLower) Then
                                    ' A matching row is added right away, so rows added before a
                                    ' later failure stay in the table.
                                    bankTranList.AddBankTransactionsRow(tran)
                                End If
                            Next
                        End If
                    End If
                End If
            Else
                ' This exception is caught below and only logged, so callers get no rows instead
                ' of an error.
                Throw New Exception("Connection to QB required for retrieval of transfer transactions retrieval")
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' The failure is logged and not passed on; any rows already added stay in the table.
            log.Error("Error Getting Transfers. ", ex)
        End Try
    End Sub


#End Region '"Public Methods"
#Region "Private Methods"
    ''' <summary>
    ''' Fills tran from one bill payment check and appends one TranItems record per bill the payment
    ''' was applied to.
    ''' </summary>
    Private Sub ParseBillPayCheckRet(ByVal iCheckRet As IBillPaymentCheckRet, ByRef tran As BankTransactionsRow)
        log.Debug("Exit" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim InvoiceNbr As String
        Dim discription As String
        Dim beforeCredit As Decimal
        Try
            Dim vBillTran As New BankTransaction
            vBillTran.ClearBankTran()
            vBillTran.TRNID = iCheckRet.TxnID.GetValue

            If Not iCheckRet.APAccountRef.FullName Is Nothing Then
                ' BankAcct here is the accounts payable account name, not the bank account.
                ' Callers that filter by bank account overwrite it.
                tran.BankAcct = iCheckRet.APAccountRef.FullName.GetValue
            End If
            ' Each caller in this class replaces this label with Void or a label for its own
            ' result.
            tran.TranType = "Check"
            If Not iCheckRet.PayeeEntityRef Is Nothing Then
                ' Payee is set only when the payee reference exists; otherwise the row keeps its
                ' default value.
                tran.Payee = iCheckRet.PayeeEntityRef.FullName.GetValue
            End If
            If Not iCheckRet.Amount Is Nothing Then
                ' Stored negative here. Every caller multiplies by -1 again, so a 250.00 payment
                ' ends up as +250.00 in the table.
                tran.Amount = -iCheckRet.Amount.GetValue
            End If
            If Not iCheckRet.Memo Is Nothing Then
                ' Memo and RefNo are copied only when QuickBooks returned them, so missing values
                ' leave the row's defaults in place.
                tran.Memo = iCheckRet.Memo.GetValue
            End If
            If Not iCheckRet.RefNumber Is Nothing Then
                tran.RefNo = iCheckRet.RefNumber.GetValue
            End If

            ' TranItems is built only when the payment has an applied-to list; without one the
            ' field is not touched.
            If (iCheckRet.AppliedToTxnRetList IsNot Nothing) Then
                InvoiceNbr = String.Empty
                Dim billTbl As New BillsDataTable
                log.Debug(String.Format("Getting {0} bills For check", iCheckRet.AppliedToTxnRetList.Count))
                ' One pass per applied bill, in the order QuickBooks returned them, and each pass
                ' appends exactly one record to TranItems.
                For j As Integer = 0 To iCheckRet.AppliedToTxnRetList.Count - 1
                    ' totalamnt is reset on each pass, so a bill with no TotalAmount adds 0 to the
                    ' derived amount below.
                    Dim totalamnt As Decimal = 0
                    ' billmemo starts empty on each pass and is filled only by a single matching
                    ' bill from the lookup.
                    Dim billmemo As String = ""

                    Dim txnId As String
                    ' Or, not OrElse, so TxnID.GetValue is evaluated even when RefNumber is
                    ' present.
                    If iCheckRet.AppliedToTxnRetList.GetAt(j).RefNumber IsNot Nothing Or iCheckRet.AppliedToTxnRetList.GetAt(j).TxnID.GetValue IsNot Nothing Then
                        txnId = iCheckRet.AppliedToTxnRetList.GetAt(j).TxnID.GetValue
                        ' GetBillDetails controls whether a bill lookup runs at all; when it is
                        ' False, no extra request is made and billmemo stays empty.
                        If GetBillDetails Then
                            Try
                                ' GetBills is called with the column name TxnId and the applied
                                ' transaction id, adding one more request for each applied bill.
                                billTbl = GetBills("TxnId", txnId)
                                Dim billDv As New DataView(billTbl)
                                ' Only a single matching bill is used. Zero or several matches
                                ' clear the memo, description and pre-credit amount rather than
                                ' picking one.
                                billDv.RowFilter = String.Format("TxnId Like '{0}'", iCheckRet.AppliedToTxnRetList.GetAt(j).TxnID.GetValue.ToString)
                                ' The RowFilter pattern contains no wildcard, so Like works as an
                                ' exact text match on the id here.
                                If billDv.Count = 1 Then
                                    billmemo = billDv(0)("Memo").ToString
                                    discription = billDv(0)("Description").ToString
                                    ' An empty bill Amount counts as 0 before credit rather than
                                    ' failing the parse.
                                    If String.IsNullOrEmpty(billDv(0)("Amount").ToString) Then
                                        beforeCredit = 0
                                    Else
                                        ' A non-empty Amount that cannot be parsed throws; the
                                        ' Catch below then clears the memo, description and
                                        ' pre-credit amount.
                                        beforeCredit = Decimal.Parse(billDv(0)("Amount").ToString)
                                    End If

                                    If (Not (String.IsNullOrWhiteSpace(discription))) Then
                                        If (discription.Contains("TotalAmount")) Then
                                            ' 12 is the length of "TotalAmount:", so the value
                                            ' starts right after the colon and runs to the next
                                            ' "~". For example, "...~TotalAmount:150.00~..."
                                            ' yields "150.00", which is stored negated as -150.00.
                                            Dim totlamt As String = discription.Substring(discription.IndexOf("TotalAmount:") + 12)
                                            ' IndexOf("~") returns -1 when no "~" follows the
                                            ' value, and Substring then throws; the Catch below
                                            ' clears the fields, and totalamnt keeps its 0.
                                            totlamt = totlamt.Substring(0, totlamt.IndexOf("~"))
                                            ' A TotalAmount of 150.00 is stored here as -150.00.
                                            totalamnt = Decimal.Negate(Decimal.Parse(totlamt))
                                        End If
                                    End If

                                Else
                                    billmemo = ""
                                    discription = ""
                                    beforeCredit = 0
                                End If

                            Catch ex As Exception
                                ' A failed lookup or parse does not fail the payment; the record
                                ' is still written with an empty memo and description and a
                                ' pre-credit amount of 0.
                                billmemo = ""
                                discription = ""
                                beforeCredit = 0
                            End Try

                        End If
                    Else
                        billmemo = ""
                        InvoiceNbr = ""
                        discription = ""
                    End If

                    Dim appliedtoInvoice As String
                    Dim date1 As String
                    Dim amountstr As String
                    Dim discountstr As String
                    Dim RefNum As String
                    If iCheckRet.AppliedToTxnRetList.GetAt(j).RefNumber IsNot Nothing Then
                        appliedtoInvoice = iCheckRet.AppliedToTxnRetList.GetAt(j).RefNumber.GetValue()
                    Else
                        appliedtoInvoice = ""
                    End If

                    If iCheckRet.AppliedToTxnRetList.GetAt(j).TxnDate IsNot Nothing Then
                        ' ToShortDateString uses the current culture's short date format, so the
                        ' Date field's text depends on the machine's settings.
                        date1 = iCheckRet.AppliedToTxnRetList.GetAt(j).TxnDate.GetValue().ToShortDateString()
                    Else
                        date1 = ""
                    End If
                    If iCheckRet.AppliedToTxnRetList.GetAt(j).Amount IsNot Nothing Then
                        ' Amount is kept as text because it is written into the record as it is
                        ' and also parsed below.
                        amountstr = iCheckRet.AppliedToTxnRetList.GetAt(j).Amount.GetValue().ToString()
                    Else
                        amountstr = ""
                    End If

                    If iCheckRet.AppliedToTxnRetList.GetAt(j).DiscountAmount IsNot Nothing Then
                        ' A missing discount leaves the Discount field empty in the record rather
                        ' than writing 0.
                        discountstr = iCheckRet.AppliedToTxnRetList.GetAt(j).DiscountAmount.GetValue().ToString()
                    Else
                        discountstr = ""
                    End If
                    If iCheckRet.AppliedToTxnRetList.GetAt(j).RefNumber IsNot Nothing Then
                        ' RefNum is what goes into the InvoiceNbr field of the record.
                        RefNum = iCheckRet.AppliedToTxnRetList.GetAt(j).RefNumber.GetValue().ToString()
                    Else
                        RefNum = ""
                    End If

                    Dim orginalamnt As Decimal
                    ' The applied amount plus the negated bill TotalAmount. For example, Amount 80
                    ' with TotalAmount:150.00 gives 80 + (-150.00) = -70.00. When no TotalAmount
                    ' was read, this equals the applied amount.
                    orginalamnt = Decimal.Add(Decimal.Parse(amountstr), totalamnt)
                    ' Each applied bill adds one record of "~"-separated fields, then "|", then
                    ' the bill description, then "|". Readers of TranItems split records on "|" and fields
                    ' on "~", so neither character may appear inside a field value.
                    tran.TranItems = tran.TranItems & "Date:" & date1 & "~InvoiceNbr:" & RefNum & "~AmountWithOutCredit:" & orginalamnt.ToString & "~Amount:" & amountstr & "~Type:BillPayment~TotalAmount: " & beforeCredit.ToString & "~Discount:" & discountstr & "~Memo:" & billmemo & "|" & discription & "|"

                Next
                ' The trimmed character is the trailing "|", so two applied bills give
                ' record1|description1|record2|description2.
                If tran.TranItems.Length > 0 Then
                    ' Drops the final character of the accumulated text once all applied bills
                    ' have been appended.
                    tran.TranItems = tran.TranItems.Substring(0, tran.TranItems.Length - 1)
                End If
            End If

            ' TxnDate is read without a null check, so a payment without a date throws here and
            ' the outer Catch rethrows the error.
            tran.TranDate = iCheckRet.TxnDate.GetValue
            tran.TxnID = iCheckRet.TxnID.GetValue
            ' Here TxnID and AcctSoftID both hold the QuickBooks TxnID, unlike GetTransfers, where
            ' TxnID holds the transaction number.
            tran.AcctSoftID = iCheckRet.TxnID.GetValue
            ' Marks the row as coming from QuickBooks.
            tran.Status = "QB"
            log.Debug("Exit" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' Throw ex restarts the exception's stack trace at this method.
            log.Error("Error reading check information ", ex)
            ' Errors are logged and rethrown, so the caller's catch ends the whole fetch instead
            ' of adding a partial row.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Date-range query for one account. Zero amounts become Void and all others become Issued.
    ''' </summary>
    Public Overrides Sub GetBillPayChecks(ByRef bankTranList As BankTransactionsDataTable, ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date)
        ' Logs the method name on entry; the exit log below runs only on success.
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim i As Integer
            If Not QBSessionMgr Is Nothing Then

                Dim inputMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' This BuildBillPayCheckQueryRq overload receives the account name and both dates
                ' and adds the bill payment check query to the set.
                BuildBillPayCheckQueryRq(inputMsgSet, iAcctName, iStartDate, iEndDate)

                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If (response.Detail IsNot Nothing) Then
                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtBillPaymentCheckQueryRs Then
                            Dim tmpRet As IBillPaymentCheckRetList = response.Detail
                            ' The count is logged before parsing, so the log shows how many
                            ' payments were returned even if a later record fails.
                            log.Info(String.Format("Retrieved Bill Payment Checks. QB Count {0} ", tmpRet.Count.ToString))
                            For i = 0 To tmpRet.Count - 1
                                Dim tran As BankTransactionsRow = bankTranList.NewBankTransactionsRow
                                ParseBillPayCheckRet(tmpRet.GetAt(i), tran)

                                ' The flip turns the negative amount from ParseBillPayCheckRet
                                ' back into a positive one before the zero test.
                                tran.Amount = tran.Amount * -1
                                ' Replaces the AP account name set by ParseBillPayCheckRet, so
                                ' every row carries the account that was queried.
                                tran.BankAcct = iAcctName

                                If Convert.ToDouble(tran.Amount) = 0 Then
                                    tran.TranType = "Void"
                                Else
                                    tran.TranType = "Issued"
                                End If

                                ' Each row is added as soon as it is labelled, so rows before a
                                ' failing record stay in the caller's table.
                                bankTranList.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' The failure is logged and not rethrown, including an exception rethrown by
            ' ParseBillPayCheckRet.
            log.Error("Error Getting Bill Payment Checks. ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up bill payment checks by check number for one account. Unlike the date-range
    ''' overload, BankAcct stays as ParseBillPayCheckRet set it.
    ''' </summary>
    Public Overrides Sub GetBillPayChecks(ByRef bankTranList As BankTransactionsDataTable,
                                          ByVal iAcctName As String,
                                          ByVal checkNumber As String
                                          )
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim i As Integer
            If Not QBSessionMgr Is Nothing Then
                Dim inputMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' This BuildBillPayCheckQueryRq overload receives the account name and the check
                ' number instead of a date range.
                BuildBillPayCheckQueryRq(inputMsgSet, iAcctName, checkNumber)

                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If (response.Detail IsNot Nothing) Then
                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtBillPaymentCheckQueryRs Then
                            Dim tmpRet As IBillPaymentCheckRetList = response.Detail
                            For i = 0 To tmpRet.Count - 1
                                Dim tran As BankTransactionsRow = bankTranList.NewBankTransactionsRow
                                ParseBillPayCheckRet(tmpRet.GetAt(i), tran)
                                ' The flip undoes the negation from ParseBillPayCheckRet, so the
                                ' stored amount is positive unless the payment is zero.
                                tran.Amount = tran.Amount * -1
                                If Convert.ToDouble(tran.Amount) = 0 Then
                                    tran.TranType = "Void"
                                Else
                                    tran.TranType = "Issued"
                                End If

                                ' Every returned match is added, so several payments with the same
                                ' check number give several rows.
                                bankTranList.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' The failure is logged and not rethrown; the caller's table keeps any rows added
            ' before it.
            log.Error("Error setting transaction clearing status. ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up bill payment checks by QuickBooks transaction ids. Rows keep the AP account name as
    ''' BankAcct.
    ''' </summary>
    Public Overrides Sub GetBillPaymentChecks(ByRef bankTranList As BankTransactionsDataTable,
                                              ByVal txnidList As List(Of String))
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim i As Integer
            If Not QBSessionMgr Is Nothing Then
                Dim inputMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' This overload receives the whole list of transaction ids, so all of them go out
                ' in one query and one response.
                BuildBillPayCheckQueryRq(inputMsgSet, txnidList)

                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If (response.Detail IsNot Nothing) Then
                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtBillPaymentCheckQueryRs Then
                            Dim tmpRet As IBillPaymentCheckRetList = response.Detail
                            ' One row is added per returned payment, in the order QuickBooks
                            ' returned them, which may differ from txnidList.
                            For i = 0 To tmpRet.Count - 1
                                Dim tran As BankTransactionsRow = bankTranList.NewBankTransactionsRow
                                ParseBillPayCheckRet(tmpRet.GetAt(i), tran)
                                tran.Amount = tran.Amount * -1
                                If Convert.ToDouble(tran.Amount) = 0 Then
                                    tran.TranType = "Void"
                                Else
                                    tran.TranType = "Issued"
                                End If

                                bankTranList.AddBankTransactionsRow(tran)
                            Next
                        End If
                    End If
                End If
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' The failure is logged and not rethrown, so a failed lookup looks the same as one
            ' with no matches.
            log.Error("Error setting transaction clearing status. ", ex)
        End Try
    End Sub

    ' Gets the edit sequence and first expense line id of a check by its transaction id
    Private Sub GetCheck(ByVal acctsoftid As String, ByRef sequenceid As String, ByRef txnlineid As String)
        ' Logs the method name on entry; the exit log runs only when no exception is raised.
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim inputMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                inputMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                Dim checkQuery As ICheckQuery = inputMsgSet.AppendCheckQueryRq
                ' The query is limited to the single transaction id passed in.
                checkQuery.ORTxnQuery.TxnIDList.Add(acctsoftid)
                ' Line items are needed here because the first expense line id is read from them.
                checkQuery.IncludeLineItems.SetValue(True)
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(inputMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If (response.Detail IsNot Nothing) Then
                        Dim responseType As ENResponseType = CType(response.Type.GetValue, ENResponseType)
                        If responseType = ENResponseType.rtCheckQueryRs Then
                            Dim tmpRet As ICheckRetList = response.Detail
                            ' Only the first returned check and its first expense line are read.
                            ' On a non-zero status or any error, sequenceid and txnlineid are left
                            ' as passed in.
                            sequenceid = tmpRet.GetAt(0).EditSequence.GetValue
                            ' sequenceid is assigned before the line id is read. A check with no
                            ' expense lines therefore returns its edit sequence while txnlineid
                            ' keeps its input value, and the resulting error is only logged.
                            txnlineid = tmpRet.GetAt(0).ExpenseLineRetList.GetAt(0).TxnLineID.GetValue
                        End If
                    End If
                End If
            Else
                ' This exception is caught below and only logged, so both ByRef values come back
                ' unchanged when there is no session.
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' Errors are not passed on, so callers must check sequenceid and txnlineid themselves
            ' to know whether the lookup worked.
            log.Error("Error setting transaction clearing status. ", ex)
        End Try
    End Sub

#End Region '"Private Methods"
End Class
