' Reads and writes QuickBooks bank and credit card transactions through QBFC13 message sets.
' Callers work with CommonTables.BankTransactionsRow records. InsertBankTransaction normalises the
' reference number and hands the row to an add routine chosen by transaction type.
' GetCreditCardTransactions builds charge and credit queries, sends them through
' QBSessionMgr.DoRequests, and maps each returned record into a row with the Parse routines. When
' QBVersion names the Online Edition, queries carry no account filter or line items and rows are
' filtered by account name after parsing; other versions use a general detail report query
' instead. Every request path needs an open QBSessionMgr and raises an exception without one.
Imports AcctingBaseClass
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Imports VelvoTix.CommonClasses.CommonFunctions
Imports System.Xml
Imports System.IO

Partial Public Class QBProvider
    Inherits AcctSoftBaseClass

#Region "Bank Account Functionality"
    ''' <summary>
    ''' The row is passed ByRef and RefNo is rewritten in place, so the caller keeps the normalised
    ''' value. For example, " 000123456789012 " trims to "000123456789012", loses its leading zeros
    ''' to become "123456789012" (12 characters), and keeps only its last 11: "23456789012". A RefNo
    ''' made only of zeros ends up as an empty string. iIncludeVAT is forwarded only on the check
    ''' path.
    ''' </summary>
    Public Overrides Sub InsertBankTransaction(ByRef iBankTran As CommonTables.BankTransactionsRow, iIncludeVAT As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' This check comes before RefNo is touched, so a call without a session leaves the row
            ' unchanged.
            If QBSessionMgr Is Nothing Then Throw New AcctSoftCommon.ConnectionFailure

            'NOTE: check#/ref# length limited to 11 characters.
            If iBankTran.RefNo IsNot Nothing Then
                'trim check num, if string is just zeros this could return empty!
                iBankTran.RefNo = iBankTran.RefNo.Trim()
                'if non-zeros, will drop digits if zeroes exist in front, so more then just trim needed
                iBankTran.RefNo = iBankTran.RefNo.TrimStart(CChar("0"))
                'trimming length if error simply because of length. shortened from the left.
                If iBankTran.RefNo.Length > 11 Then iBankTran.RefNo = iBankTran.RefNo.Substring(iBankTran.RefNo.Length - 11, 11)
            End If
            ' Matching is exact and case-sensitive. "Check" and "Cheque" both go to AddCheck.
            ' Visual Basic Select Case does not fall through, so "Paycheck", "Payment Rec",
            ' "Sales_Receipt" and "Sales_Tax" are accepted but do nothing, and "Payment Rec" does
            ' not reach ReceivePayment.
            Select Case iBankTran.TranType
                Case "Check"
                    AddCheck(iBankTran, iIncludeVAT)
                Case "Cheque"
                    AddCheck(iBankTran, iIncludeVAT)
                Case "Deposit"
                    ' This is a full-string comparison with the edition name, so any other
                    ' QBVersion value, including every desktop version, takes AddDeposit.
                    If Not QBVersion.Equals("QuickBooks Online Edition") Then
                        AddDeposit(iBankTran)
                    Else
                        'add qboe code
                        AddQBOEDeposit(iBankTran)
                    End If
                Case "Bill Payment"
                    ' currently set for UI V2 code 3.x
                    AddBillPayment(iBankTran)
                Case "Paycheck"
                Case "Payment Rec"
                Case "Payment"
                    ReceivePayment(iBankTran)
                Case "Sales_Receipt"
                Case "Sales_Tax"
                Case Else
                    ' An unknown type is raised here and passes through the Catch below, which
                    ' logs it and rethrows it.
                    Throw New AcctSoftCommon.InvalidBankTransactionException("Invalid Transaction Type")
            End Select
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            ' The exception is logged and then rethrown, so callers still see every failure,
            ' including a connection failure and an invalid type.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds one ReceivePaymentAdd request. ClearRequests runs first so the message set carries
    ''' only this request. The payment is either auto-applied or applied to the transactions listed
    ''' in the TranItems XML. The row's Decimal Amount becomes a Double because QBFC amount fields
    ''' take Double.
    ''' </summary>
    Private Sub BuildPmtDepositAddRq(ByRef requestMsgSet As QBFC13Lib.IMsgSetRequest, iBankTran As CommonTables.BankTransactionsRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            requestMsgSet.ClearRequests()
            Dim iRPAdd As QBFC13Lib.IReceivePaymentAdd = requestMsgSet.AppendReceivePaymentAddRq
            ' Optional references are set only when the row has a value, so no empty full names
            ' are written into the request.
            If Not String.IsNullOrEmpty(iBankTran.Payee) Then iRPAdd.CustomerRef.FullName.SetValue(iBankTran.Payee)
            iRPAdd.TxnDate.SetValue(iBankTran.TranDate)
            iRPAdd.TotalAmount.SetValue(Convert.ToDouble(iBankTran.Amount))
            iRPAdd.Memo.SetValue(iBankTran.Memo)
            iRPAdd.RefNumber.SetValue(iBankTran.RefNo)

            If Not String.IsNullOrEmpty(iBankTran.BankAcct) Then iRPAdd.DepositToAccountRef.FullName.SetValue(iBankTran.BankAcct)
            If Not String.IsNullOrEmpty(iBankTran.Name) Then iRPAdd.PaymentMethodRef.FullName.SetValue(iBankTran.Name)
            If Not String.IsNullOrEmpty(iBankTran.Account) Then iRPAdd.ARAccountRef.FullName.SetValue(iBankTran.Account)

            ' Without TranItems, AutoApply alone decides whether QuickBooks spreads the payment
            ' over open invoices or leaves it unapplied.
            If String.IsNullOrEmpty(iBankTran.TranItems) Then
                If iBankTran.AutoApply Then
                    iRPAdd.ORApplyPayment.IsAutoApply.SetValue(True)
                Else
                    iRPAdd.ORApplyPayment.IsAutoApply.SetValue(False)
                End If
                If Not String.IsNullOrEmpty(iBankTran.Account) Then iRPAdd.ARAccountRef.FullName.SetValue(iBankTran.Account)
            Else
                Dim iAppliedToTxnAdd As QBFC13Lib.IAppliedToTxnAdd
                Dim xmlTranDS As New DataSet
                ' TranItems must be XML that DataSet.ReadXml can load. Each row of the first table
                ' needs TXNID and AMT columns, or reading Item throws. For example, two rows
                ' (TXNID A, AMT 50) and (TXNID B, AMT 25) produce two applied-to entries paying 50
                ' and 25.
                Dim sr As New StringReader(iBankTran.TranItems)
                xmlTranDS.ReadXml(sr)
                Dim iRow As Integer
                Dim sVal As String
                For iRow = 0 To xmlTranDS.Tables(0).Rows.Count - 1
                    iAppliedToTxnAdd = iRPAdd.ORApplyPayment.AppliedToTxnAddList.Append
                    sVal = CStr(xmlTranDS.Tables(0).Rows(iRow).Item("TXNID"))
                    iAppliedToTxnAdd.TxnID.SetValue(sVal)

                    Dim dAmt As Double = CDbl(xmlTranDS.Tables(0).Rows(iRow).Item("AMT"))
                    iAppliedToTxnAdd.PaymentAmount.SetValue(dAmt)
                Next
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new table on every call. On the Online Edition it appends credits, then charges,
    ''' then checks to the same table, so rows appear in that order. Other versions fill the table
    ''' from one general detail report query.
    ''' </summary>
    Public Overrides Function GetCreditCardTransactions(iAcctName As String, iStartDate As Date, iEndDate As Date) As CommonTables.BankTransactionsDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim BankTrans As New CommonTables.BankTransactionsDataTable
        If IsQBOE() Then
            GetCCCredits(BankTrans, iAcctName, iStartDate, iEndDate)
            GetCCCharges(BankTrans, iAcctName, iStartDate, iEndDate)
            'bank rec codes - for getting list of unreconciled transactions
            GetChecks(BankTrans, iAcctName, iStartDate, iEndDate)
        Else
            DoCCGeneralDetailReportQueryRq(BankTrans, iAcctName, iStartDate, iEndDate)
        End If
        Return BankTrans
    End Function

    ''' <summary>
    ''' Fills CCTrans from a credit card charge query. Only a response with StatusCode 0 and a
    ''' charge list adds rows. Any other status or response type leaves the table unchanged without
    ''' raising, so an empty result and a rejected query look the same to the caller.
    ''' </summary>
    Private Sub GetCCCharges(ByRef CCTrans As CommonTables.BankTransactionsDataTable, iAcctName As String, iStartDate As Date, iEndDate As Date)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If QBSessionMgr IsNot Nothing Then
                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                BuildCCChargeQueryRq(requestMsgSet, iAcctName, iStartDate, iEndDate)
                log.Debug(requestMsgSet.ToXMLString())
                Dim response As QBFC13Lib.IResponse
                Dim i As Integer
                Dim BankTransRow As CommonTables.BankTransactionsRow
                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString())

                ' Only one request was appended, so its response is at index 0.
                response = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If response.Detail IsNot Nothing Then
                        ' Checking the response type first guards the CType cast below.
                        Select Case response.Type.GetValue
                            Case QBFC13Lib.ENResponseType.rtCreditCardChargeRetList
                                Dim CCChargeRetList As QBFC13Lib.ICreditCardChargeRetList = CType(response.Detail, QBFC13Lib.ICreditCardChargeRetList)
                                For i = 0 To CCChargeRetList.Count - 1
                                    BankTransRow = CCTrans.NewBankTransactionsRow
                                    ParseCCChargeRet(CCChargeRetList.GetAt(i), BankTransRow)
                                    ' Online queries carry no account filter, so rows are filtered
                                    ' here. The account name must match exactly.
                                    If QBVersion.Equals("QuickBooks Online Edition") Then
                                        If BankTransRow.BankAcct.Equals(iAcctName) Then
                                            CCTrans.AddBankTransactionsRow(BankTransRow)
                                        End If
                                    Else
                                        ' Desktop results are already limited to iAcctName by the
                                        ' account filter that BuildCCChargeQueryRq adds.
                                        CCTrans.AddBankTransactionsRow(BankTransRow)
                                    End If
                                Next
                        End Select
                    End If
                End If
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error getting cc charges: ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors GetCCCharges for credit card credits. It uses the same status and type checks, the
    ''' same Online Edition filtering by account name, and appends to the same table.
    ''' </summary>
    Private Function GetCCCredits(ByRef CCTrans As CommonTables.BankTransactionsDataTable, iAcctName As String, iStartDate As Date, iEndDate As Date) As ArrayList
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If QBSessionMgr IsNot Nothing Then
                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                BuildCCCreditQueryRq(requestMsgSet, iAcctName, iStartDate, iEndDate)
                log.Debug(requestMsgSet.ToXMLString())
                Dim response As QBFC13Lib.IResponse
                Dim i As Integer
                Dim BankTransRow As CommonTables.BankTransactionsRow
                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString())

                response = responseMsgSet.ResponseList.GetAt(0)
                If response.StatusCode = 0 Then
                    If response.Detail IsNot Nothing Then
                        Select Case response.Type.GetValue
                            Case QBFC13Lib.ENResponseType.rtCreditCardCreditRetList
                                Dim CCCreditRetList As QBFC13Lib.ICreditCardCreditRetList = CType(response.Detail, QBFC13Lib.ICreditCardCreditRetList)
                                For i = 0 To CCCreditRetList.Count - 1
                                    BankTransRow = CCTrans.NewBankTransactionsRow
                                    ParseCCCreditRet(CCCreditRetList.GetAt(i), BankTransRow)
                                    If QBVersion.Equals("QuickBooks Online Edition") Then
                                        If BankTransRow.BankAcct.Equals(iAcctName) Then
                                            CCTrans.AddBankTransactionsRow(BankTransRow)
                                        End If
                                    Else
                                        CCTrans.AddBankTransactionsRow(BankTransRow)
                                    End If
                                Next
                        End Select
                    End If
                End If
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error getting cc charges: ", ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Appends a charge query to whatever the message set already holds. Unlike the add builders,
    ''' it does not clear the set first. A Nothing message set is ignored silently. Both date bounds
    ''' are set, so the query covers transaction dates from lStartDate through lEndDate.
    ''' </summary>
    Private Sub BuildCCChargeQueryRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal lBank As String, ByVal lStartDate As Date, ByVal lEndDate As Date)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If requestMsgSet Is Nothing Then Exit Sub

        Dim CCChargeQuery As QBFC13Lib.ICreditCardChargeQuery = requestMsgSet.AppendCreditCardChargeQueryRq()

        CCChargeQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(lStartDate)
        CCChargeQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(lEndDate)
        If Not QBVersion.Contains("QuickBooks Online Edition") Then
            'include line items only for Desktop QB, trouble for QBOE if included in XML.
            'goes through to qb thousands of records if the include of line items in on
            CCChargeQuery.IncludeLineItems.SetValue(True)
            ' Desktop queries are narrowed to the one account by full name. On the Online Edition
            ' this filter is left out, and callers compare BankAcct after parsing instead.
            CCChargeQuery.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(lBank)
        End If

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Same shape as BuildCCChargeQueryRq, but for credit card credits. On desktop it also includes
    ''' line items and filters by account.
    ''' </summary>
    Private Sub BuildCCCreditQueryRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByVal lBank As String, ByVal lStartDate As Date, ByVal lEndDate As Date)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If requestMsgSet Is Nothing Then Exit Sub

        Dim CCCreditQuery As QBFC13Lib.ICreditCardCreditQuery = requestMsgSet.AppendCreditCardCreditQueryRq()

        ' add various filters to the request to refine the returned data
        CCCreditQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(lStartDate)
        CCCreditQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(lEndDate)
        If Not QBVersion.Contains("QuickBooks Online Edition") Then
            CCCreditQuery.IncludeLineItems.SetValue(True)
            CCCreditQuery.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(lBank)
        End If

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Maps one charge record into the row. Charges are stored as negative amounts, so a charge of
    ''' 125.50 becomes -125.50. Exactly one expense line supplies Account, TranClass and
    ''' CustomerJob. Any other count, including zero, sets Account to "--Split--". If the expense
    ''' list is absent, Account is left as it was. Item lines are not read.
    ''' </summary>
    Public Sub ParseCCChargeRet(ByVal iCCCharrgeRet As QBFC13Lib.ICreditCardChargeRet, ByRef bankTrans As CommonTables.BankTransactionsRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If iCCCharrgeRet.AccountRef.FullName IsNot Nothing Then bankTrans.BankAcct = iCCCharrgeRet.AccountRef.FullName.GetValue()
        bankTrans.TranType = "CC"

        If iCCCharrgeRet.PayeeEntityRef IsNot Nothing Then bankTrans.Payee = iCCCharrgeRet.PayeeEntityRef.FullName.GetValue()
        If iCCCharrgeRet.Amount IsNot Nothing Then bankTrans.Amount = CDec(-1 * iCCCharrgeRet.Amount.GetValue())
        If iCCCharrgeRet.Memo IsNot Nothing Then bankTrans.Memo = iCCCharrgeRet.Memo.GetValue()
        If iCCCharrgeRet.RefNumber IsNot Nothing Then bankTrans.RefNo = iCCCharrgeRet.RefNumber.GetValue()
        If iCCCharrgeRet.ExpenseLineRetList IsNot Nothing Then
            If iCCCharrgeRet.ExpenseLineRetList.Count = 1 Then
                If iCCCharrgeRet.ExpenseLineRetList.GetAt(0).AccountRef IsNot Nothing Then bankTrans.Account = iCCCharrgeRet.ExpenseLineRetList.GetAt(0).AccountRef.FullName.GetValue() Else bankTrans.Account = ""
                If iCCCharrgeRet.ExpenseLineRetList.GetAt(0).ClassRef IsNot Nothing Then bankTrans.TranClass = iCCCharrgeRet.ExpenseLineRetList.GetAt(0).ClassRef.FullName.GetValue()
                If iCCCharrgeRet.ExpenseLineRetList.GetAt(0).CustomerRef IsNot Nothing Then
                    bankTrans.CustomerJob = iCCCharrgeRet.ExpenseLineRetList.GetAt(0).CustomerRef.FullName.GetValue()
                    If iCCCharrgeRet.ExpenseLineRetList.GetAt(0).BillableStatus IsNot Nothing Then
                        ' Any status other than not billable marks the row billable. Billable is
                        ' never set to False here, so otherwise it keeps its existing value.
                        If iCCCharrgeRet.ExpenseLineRetList.GetAt(0).BillableStatus.GetValue <> QBFC13Lib.ENBillableStatus.bsNotBillable Then
                            bankTrans.Billable = True
                        End If
                    End If
                End If
            Else
                bankTrans.Account = "--Split--"
            End If
        End If

        ' The QuickBooks TxnID goes into both TxnID and AcctSoftID, and Status is set to "QB".
        bankTrans.TranDate = iCCCharrgeRet.TxnDate.GetValue()
        bankTrans.TxnID = iCCCharrgeRet.TxnID.GetValue()
        bankTrans.AcctSoftID = iCCCharrgeRet.TxnID.GetValue()
        bankTrans.Status = "QB"

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Maps one credit record the same way as ParseCCChargeRet, but keeps the amount positive, so
    ''' credits and charges carry opposite signs in the table. TranType "CC Credit" tells them
    ''' apart.
    ''' </summary>
    Public Sub ParseCCCreditRet(ByVal iCCCreditRet As QBFC13Lib.ICreditCardCreditRet, ByRef bankTrans As CommonTables.BankTransactionsRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If iCCCreditRet.AccountRef.FullName IsNot Nothing Then bankTrans.BankAcct = iCCCreditRet.AccountRef.FullName.GetValue()
        bankTrans.TranType = "CC Credit"

        If iCCCreditRet.PayeeEntityRef IsNot Nothing Then bankTrans.Payee = iCCCreditRet.PayeeEntityRef.FullName.GetValue()
        If iCCCreditRet.Amount IsNot Nothing Then bankTrans.Amount = CDec(iCCCreditRet.Amount.GetValue())
        If iCCCreditRet.Memo IsNot Nothing Then bankTrans.Memo = iCCCreditRet.Memo.GetValue()
        If iCCCreditRet.RefNumber IsNot Nothing Then bankTrans.RefNo = iCCCreditRet.RefNumber.GetValue()
        If iCCCreditRet.ExpenseLineRetList IsNot Nothing Then
            If iCCCreditRet.ExpenseLineRetList.Count = 1 Then
                If iCCCreditRet.ExpenseLineRetList.GetAt(0).AccountRef IsNot Nothing Then bankTrans.Account = iCCCreditRet.ExpenseLineRetList.GetAt(0).AccountRef.FullName.GetValue() Else bankTrans.Account = ""
                If iCCCreditRet.ExpenseLineRetList.GetAt(0).ClassRef IsNot Nothing Then bankTrans.TranClass = iCCCreditRet.ExpenseLineRetList.GetAt(0).ClassRef.FullName.GetValue()
                If iCCCreditRet.ExpenseLineRetList.GetAt(0).CustomerRef IsNot Nothing Then
                    bankTrans.CustomerJob = iCCCreditRet.ExpenseLineRetList.GetAt(0).CustomerRef.FullName.GetValue()
                    If iCCCreditRet.ExpenseLineRetList.GetAt(0).BillableStatus IsNot Nothing Then
                        ' Unlike the charge parser, this also skips a BillableStatus that is
                        ' present but empty.
                        If Not iCCCreditRet.ExpenseLineRetList.GetAt(0).BillableStatus.IsEmpty Then
                            If iCCCreditRet.ExpenseLineRetList.GetAt(0).BillableStatus.GetValue <> QBFC13Lib.ENBillableStatus.bsNotBillable Then
                                bankTrans.Billable = True
                            End If
                        End If
                    End If
                End If
            Else
                bankTrans.Account = "--Split--"
            End If
        End If

        bankTrans.TranDate = iCCCreditRet.TxnDate.GetValue()
        bankTrans.TxnID = iCCCreditRet.TxnID.GetValue()
        bankTrans.AcctSoftID = iCCCreditRet.TxnID.GetValue()
        bankTrans.Status = "QB"

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Builds a charge add request from the row and sends it. The response and the same ByRef row
    ''' then go to ParseRspStatus.
    ''' </summary>
    Private Sub AddCCCharge(ByRef iBankTran As CommonTables.BankTransactionsRow, iIncludeVAT As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If QBSessionMgr IsNot Nothing Then
                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                BuildCCChargeAddRq(requestMsgSet, iBankTran, iIncludeVAT)
                log.Debug(requestMsgSet.ToXMLString())
                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString())
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error adding a cc charge: ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clears the message set and appends one credit card charge. Lines come from one of three
    ''' branches. An empty TranItems with a non-empty Account gives one expense line. An empty
    ''' TranItems with a non-empty ItemRef gives one item line. Otherwise each TranItems XML row
    ''' becomes a line. Because And evaluates both sides, Account.ToString runs even when TranItems
    ''' is present.
    ''' </summary>
    Private Sub BuildCCChargeAddRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByRef iBankTran As CommonTables.BankTransactionsRow, iIncludeVAT As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If requestMsgSet Is Nothing Then Exit Sub
        requestMsgSet.ClearRequests()
        'We can add the charge by setting the properties of a
        'CreditCardChargeAdd object that we append to the request set.
        Dim iCChargeAdd As QBFC13Lib.ICreditCardChargeAdd = requestMsgSet.AppendCreditCardChargeAddRq
        iCChargeAdd.AccountRef.FullName.SetValue(iBankTran.BankAcct)
        If iBankTran.Payee <> Nothing Then iCChargeAdd.PayeeEntityRef.FullName.SetValue(iBankTran.Payee)
        iCChargeAdd.TxnDate.SetValue(iBankTran.TranDate)
        iCChargeAdd.Memo.SetValue(iBankTran.Memo)
        iCChargeAdd.RefNumber.SetValue(iBankTran.RefNo)

        Dim iExpenseLineAdd As QBFC13Lib.IExpenseLineAdd
        Dim iORItem As QBFC13Lib.IORItemLineAdd

        If String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.Account.ToString.Length > 0 Then
            iExpenseLineAdd = iCChargeAdd.ExpenseLineAddList.Append
            iExpenseLineAdd.AccountRef.FullName.SetValue(iBankTran.Account)
            iExpenseLineAdd.Memo.SetValue(iBankTran.Memo)
            If Not String.IsNullOrEmpty(iBankTran.TranClass) Then iExpenseLineAdd.ClassRef.FullName.SetValue(iBankTran.TranClass)
            If Not String.IsNullOrEmpty(iBankTran.CustomerJob) Then
                iExpenseLineAdd.CustomerRef.FullName.SetValue(iBankTran.CustomerJob)
                ' On the Online Edition the billable status is left unset for the single expense
                ' line.
                If Not QBVersion.Contains("QuickBooks Online Edition") Then
                    If iBankTran.Billable Then
                        iExpenseLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                    Else
                        iExpenseLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                    End If
                End If
            End If
            ' Negating and then taking the absolute value always sends the magnitude. -42.10
            ' becomes 42.10, and 42.10 becomes -42.10 and then 42.10. This means the stored sign
            ' of a charge row never reaches the request.
            Dim dAmount As Decimal = iBankTran.Amount
            dAmount = dAmount * -1D
            If dAmount < 0D Then dAmount = -dAmount
            iExpenseLineAdd.Amount.SetValue(Convert.ToDouble(dAmount))
        ElseIf String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.ItemRef.ToString.Length > 0 Then
            'In its simplest case, adding a single line item with ItemLineAdd
            iORItem = iCChargeAdd.ORItemLineAddList.Append
            iORItem.ItemLineAdd.ItemRef.FullName.SetValue(iBankTran.ItemRef)
            If Not String.IsNullOrEmpty(iBankTran.TranClass) Then iORItem.ItemLineAdd.ClassRef.FullName.SetValue(iBankTran.TranClass)
            If Not String.IsNullOrEmpty(iBankTran.CustomerJob) Then
                iORItem.ItemLineAdd.CustomerRef.FullName.SetValue(iBankTran.CustomerJob)
                ' This item-line branch sets the billable status on every edition, unlike the
                ' expense-line branch above.
                If iBankTran.Billable Then
                    iORItem.ItemLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                Else
                    iORItem.ItemLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                End If
            End If
            Dim dAmount As Decimal = iBankTran.Amount
            dAmount = dAmount * -1D
            If dAmount < 0D Then dAmount = -dAmount
            iORItem.ItemLineAdd.Amount.SetValue(Convert.ToDouble(dAmount))
        Else
            ' Values in TranItems are XML-encoded names. XmlConvert.DecodeName turns _xHHHH_
            ' escapes back into characters, so "Office_x0020_Supplies" becomes "Office Supplies".
            ' Every column that a row reads must exist in the first table, or reading Item throws.
            Dim xmlTranDS As New DataSet
            Dim iRow As Integer
            Dim sVal As String
            Dim sr As New StringReader(iBankTran.TranItems)
            xmlTranDS.ReadXml(sr)
            For iRow = 0 To xmlTranDS.Tables(0).Rows.Count - 1
                ' DataRow.Item returns DBNull rather than Nothing for an empty cell, so the
                ' Nothing tests here pass whenever the column exists. The string checks do the
                ' real filtering. A row whose Account is empty takes the ItemRef branch.
                If xmlTranDS.Tables(0).Rows(iRow).Item("Account") IsNot Nothing Then
                    If Not String.IsNullOrEmpty(xmlTranDS.Tables(0).Rows(iRow).Item("Account").ToString) Then

                        iExpenseLineAdd = iCChargeAdd.ExpenseLineAddList.Append
                        sVal = XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("Account")))
                        iExpenseLineAdd.AccountRef.FullName.SetValue(sVal)

                        'Set field value for CustomerJob
                        If xmlTranDS.Tables(0).Rows(iRow).Item("CustomerJob") IsNot Nothing Then
                            If Not String.IsNullOrEmpty(xmlTranDS.Tables(0).Rows(iRow).Item("CustomerJob").ToString) Then
                                sVal = XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("CustomerJob")))
                                iExpenseLineAdd.CustomerRef.FullName.SetValue(sVal)
                                If Not QBVersion.Contains("QuickBooks Online Edition") Then
                                    If xmlTranDS.Tables(0).Rows(iRow).Item("Billable") IsNot Nothing Then
                                        ' Only the exact text "True" marks a line billable. Any
                                        ' other value, including "true" or an empty cell, sets the
                                        ' line to not billable.
                                        If xmlTranDS.Tables(0).Rows(iRow).Item("Billable").ToString.Equals("True") Then
                                            iExpenseLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                                        Else
                                            iExpenseLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        'Set field value for Memo
                        If xmlTranDS.Tables(0).Rows(iRow).Item("Memo") IsNot Nothing Then
                            If Not String.IsNullOrEmpty(xmlTranDS.Tables(0).Rows(iRow).Item("Memo").ToString) Then
                                sVal = XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("Memo")))
                                iExpenseLineAdd.Memo.SetValue(sVal)
                            End If
                        End If

                        'Set field value for TranClass
                        If xmlTranDS.Tables(0).Rows(iRow).Item("TranClass") IsNot Nothing Then
                            If Not String.IsNullOrEmpty(xmlTranDS.Tables(0).Rows(iRow).Item("TranClass").ToString) Then
                                sVal = XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("TranClass")))
                                iExpenseLineAdd.ClassRef.FullName.SetValue(sVal)
                            End If
                        End If

                        ' CDec parses using the current culture. Multiplying by 1 keeps the sign,
                        ' and the absolute value is sent, so "-15.00" and "15.00" both post 15.
                        Dim dAmount As Decimal = CDec(XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("Amount"))))
                        dAmount = dAmount * 1D
                        If dAmount < 0D Then dAmount = -dAmount
                        iExpenseLineAdd.Amount.SetValue(Convert.ToDouble(dAmount))

                    ElseIf xmlTranDS.Tables(0).Rows(iRow).Item("ItemRef") IsNot Nothing Then

                        ' Item lines from XML set the billable status on every edition, while XML
                        ' expense lines skip it on the Online Edition.
                        iORItem = iCChargeAdd.ORItemLineAddList.Append
                        iORItem.ItemLineAdd.ItemRef.FullName.SetValue(XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("ItemRef"))))

                        'Set field value for CustomerJob
                        If xmlTranDS.Tables(0).Rows(iRow).Item("CustomerJob") IsNot Nothing Then
                            If Not String.IsNullOrEmpty(xmlTranDS.Tables(0).Rows(iRow).Item("CustomerJob").ToString) Then
                                sVal = XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("CustomerJob")))
                                iORItem.ItemLineAdd.CustomerRef.FullName.SetValue(sVal)
                                If xmlTranDS.Tables(0).Rows(iRow).Item("Billable") IsNot Nothing Then
                                    If xmlTranDS.Tables(0).Rows(iRow).Item("Billable").ToString.Equals("True") Then
                                        iORItem.ItemLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                                    Else
                                        iORItem.ItemLineAdd.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                                    End If
                                End If
                            End If
                        End If

                        Dim dAmount As Decimal

                        'Set field value for Memo
                        If xmlTranDS.Tables(0).Rows(iRow).Item("Memo") IsNot Nothing Then
                            If Not String.IsNullOrEmpty(xmlTranDS.Tables(0).Rows(iRow).Item("Memo").ToString) Then
                                sVal = XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("Memo")))
                                iORItem.ItemLineAdd.Memo.SetValue(sVal)
                            End If
                        End If

                        'Set field value for TranClass
                        If xmlTranDS.Tables(0).Rows(iRow).Item("TranClass") IsNot Nothing Then
                            If Not String.IsNullOrEmpty(xmlTranDS.Tables(0).Rows(iRow).Item("TranClass").ToString) Then
                                sVal = XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("TranClass")))
                                iORItem.ItemLineAdd.ClassRef.FullName.SetValue(sVal)
                            End If
                        End If

                        dAmount = CDec(XmlConvert.DecodeName(CStr(xmlTranDS.Tables(0).Rows(iRow).Item("Amount"))))
                        dAmount = dAmount * 1D
                        If dAmount < 0D Then dAmount = -dAmount
                        iORItem.ItemLineAdd.Amount.SetValue(Convert.ToDouble(dAmount))

                    End If
                End If
            Next
        End If
        ' IsTaxIncluded is set only when VAT is included. Otherwise the field is left unset and
        ' QuickBooks applies its own default.
        If iIncludeVAT Then iCChargeAdd.IsTaxIncluded.SetValue(iIncludeVAT)
    End Sub
#End Region

End Class
