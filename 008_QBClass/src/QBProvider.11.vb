' Builds QBFC request messages for QuickBooks, sends them, and writes the outcome back onto the
' caller's data rows, for credit memos, received payments (add and modify), sales orders, payments
' awaiting deposit and cleared status. Each public override checks that QBSessionMgr exists, gets
' a message set from GetLatestMsgSetRequest, sets it to continue on error, and has a private Build
' method append the request. It then logs the XML, calls DoRequests and reads only the first
' response in the list. The payment builders call ClearRequests before appending; the sales order
' and credit memo builders append to whatever the set already holds. Every public method logs any
' exception and rethrows it, including the ConnectionFailure it raises itself when there is no
' session.
Imports System.Data
Imports QBFC13Lib
Imports VelvoTix.CommonClasses.StringUtils
Imports VelvoTix.CommonClasses.CommonTables
Imports VelvoTix.CommonClasses.DateUtils
Imports AcctingBaseClass
Imports VelvoTix.CommonClasses.NumberUtils
Imports log4net

Partial Public Class QBProvider
    Inherits AcctSoftBaseClass

    ''' <summary>
    ''' Appends one CreditMemoAdd request built from an invoice row, its address table and its item
    ''' lines, and sends nothing itself. Nothing in this class sends it, so the caller must pass the
    ''' set to DoRequests and read the response.
    ''' </summary>
    Private Sub BuildCustCreditAddRq(ByRef requestMsgSet As IMsgSetRequest, ByRef invoice As InvoiceRow, ByVal addresses As VelvoTix.CommonClasses.CommonTables.AddressDataTable, ByVal items As ItemLineDataTable, ByVal iIncludeVAT As Boolean)

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' With no message set there is nothing to append to, so the method returns without logging
        ' its exit.
        If (requestMsgSet Is Nothing) Then
            Return
        End If

        Dim creditMemoAddRq As ICreditMemoAdd

        Dim orDepositLineAdd As IORCreditMemoLineAdd
        Dim amount As Decimal

        ' Create the initial top level add request
        creditMemoAddRq = requestMsgSet.AppendCreditMemoAddRq()

        ' The customer name is the only header field always sent; the others below are set only
        ' when their string form is non-empty, so an empty value is left out of the request rather
        ' than sent blank.
        creditMemoAddRq.CustomerRef.FullName.SetValue(invoice.CustomerRef)
        If invoice.ARAccount.ToString.Length > 0 Then creditMemoAddRq.ARAccountRef.FullName.SetValue(invoice.ARAccount)
        If invoice.TxnDate.ToString.Length > 0 Then creditMemoAddRq.TxnDate.SetValue(invoice.TxnDate)
        If invoice.Memo.ToString.Length > 0 Then creditMemoAddRq.Memo.SetValue(invoice.Memo)
        If invoice.PONumber.ToString.Length > 0 Then creditMemoAddRq.PONumber.SetValue(invoice.PONumber)
        If invoice.ClassRef.ToString.Length > 0 Then creditMemoAddRq.ClassRef.FullName.SetValue(invoice.ClassRef)
        If invoice.RefNumber.ToString.Length > 0 Then creditMemoAddRq.RefNumber.SetValue(invoice.RefNumber)

        ' IsTaxIncluded is only ever set to True; when the flag is False the element is omitted
        ' and QuickBooks applies its own default.
        If iIncludeVAT = True Then
            creditMemoAddRq.IsTaxIncluded.SetValue(True)

        End If

        If invoice.SalesTaxRef.ToString.Length > 0 Then
            creditMemoAddRq.SalesTaxCodeRef.FullName.SetValue(invoice.SalesTaxRef)
        End If
        Dim addrView As DataView

        ' The filter has no wildcards, so LIKE matches only rows whose AddrType equals the text,
        ' and only the first matching row is used for each address.
        addrView = New DataView(addresses)
        addrView.RowFilter = "AddrType like 'Shipping'"
        ' Ship Address
        If addrView.Count > 0 Then
            ' Addr1, City, State and PostalCode are sent even when empty, while Addr2, Addr3 and
            ' Country are sent only when they have text.
            creditMemoAddRq.ShipAddress.Addr1.SetValue(addrView(0)("Addr1").ToString)
            creditMemoAddRq.ShipAddress.City.SetValue(addrView(0)("City").ToString)
            creditMemoAddRq.ShipAddress.State.SetValue(addrView(0)("State").ToString)
            creditMemoAddRq.ShipAddress.PostalCode.SetValue(addrView(0)("PostalCode").ToString)

            If addrView(0)("Addr2").ToString.Length > 0 Then creditMemoAddRq.ShipAddress.Addr2.SetValue(addrView(0)("Addr2").ToString)
            If addrView(0)("Addr3").ToString.Length > 0 Then creditMemoAddRq.ShipAddress.Addr3.SetValue(addrView(0)("Addr3").ToString)

            If addrView(0)("Country").ToString.Length > 0 Then creditMemoAddRq.ShipAddress.Country.SetValue(addrView(0)("Country").ToString)

        End If


        ' The same view is reused by swapping its filter, which re-filters the whole address table
        ' for the billing row.
        addrView.RowFilter = "AddrType like 'Billing'"
        ' Bill Address
        If addrView.Count > 0 Then
            creditMemoAddRq.BillAddress.Addr1.SetValue(addrView(0)("Addr1").ToString)
            creditMemoAddRq.BillAddress.City.SetValue(addrView(0)("City").ToString)
            creditMemoAddRq.BillAddress.State.SetValue(addrView(0)("State").ToString)
            creditMemoAddRq.BillAddress.PostalCode.SetValue(addrView(0)("PostalCode").ToString)

            If addrView(0)("Addr2").ToString.Length > 0 Then creditMemoAddRq.BillAddress.Addr2.SetValue(addrView(0)("Addr2").ToString)
            If addrView(0)("Addr3").ToString.Length > 0 Then creditMemoAddRq.BillAddress.Addr3.SetValue(addrView(0)("Addr3").ToString)

            If addrView(0)("Country").ToString.Length > 0 Then creditMemoAddRq.BillAddress.Country.SetValue(addrView(0)("Country").ToString)

        End If
        Dim i As Int32
        ' Each item row becomes one credit memo line, in table order; an empty items table gives a
        ' credit memo with no lines.
        For i = 0 To items.Count - 1
            ' Add each item
            orDepositLineAdd = creditMemoAddRq.ORCreditMemoLineAddList.Append

            orDepositLineAdd.CreditMemoLineAdd.ItemRef.FullName.SetValue(items.Item(i).ItemRef)


            ' The sign is dropped so every line amount is positive, e.g. an item Amount of -25.50
            ' and one of 25.50 both send 25.50.
            If items.Item(i).Amount < 0 Then
                amount = -items.Item(i).Amount
            Else
                amount = items.Item(i).Amount
            End If

            ' The QBFC amount setter takes a Double, so the Decimal is converted here.
            orDepositLineAdd.CreditMemoLineAdd.Amount.SetValue(CDbl(amount))

            ' Account, tax code and description are optional and sent only when the item field is
            ' non-empty, letting QuickBooks use the item's own defaults otherwise.
            If Not String.IsNullOrEmpty(items.Item(i).AccountRef) Then orDepositLineAdd.CreditMemoLineAdd.OverrideItemAccountRef.FullName.SetValue(items.Item(i).AccountRef)
            If Not String.IsNullOrEmpty(items.Item(i).SalesTaxRef) Then orDepositLineAdd.CreditMemoLineAdd.SalesTaxCodeRef.FullName.SetValue(items.Item(i).SalesTaxRef)
            If Not String.IsNullOrEmpty(items.Item(i).Desc) Then orDepositLineAdd.CreditMemoLineAdd.Desc.SetValue(items.Item(i).Desc)
            ' A zero or negative quantity is left out, so the line carries only an amount.
            If items.Item(i).Quantity > 0 Then orDepositLineAdd.CreditMemoLineAdd.Quantity.SetValue(items.Item(i).Quantity)

        Next


        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Return


    End Sub


    ''' <summary>
    ''' Records a bank transaction as a customer payment in QuickBooks. Outcome handling is handed
    ''' to ParseRspStatus together with the same bank row, so any status it records lands on the
    ''' caller's row.
    ''' </summary>
    Public Overrides Sub ReceivePayment(ByRef iBankTran As BankTransactionsRow, ByVal iMemo As String, ByVal iAutoApply As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim rspMsgset As QBFC13Lib.IMsgSetResponse

        Try
            If Not QBSessionMgr Is Nothing Then


                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest

                requestMsgSet = GetLatestMsgSetRequest()
                ' roeContinue lets QuickBooks carry on with later requests in the set after one
                ' fails, instead of stopping at the first error.
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' When the bank row has an AcctSoftID, the whole amount is applied to that
                ' transaction. Otherwise the caller's flag or the row's own AutoApply flag decides.
                BuildReceivePaymentRq(requestMsgSet, iBankTran, iMemo, iAutoApply)
                log.Debug(requestMsgSet.ToXMLString)

                ' DoRequests is the only call that talks to QuickBooks; the request XML is logged
                ' just before and the response XML just after, to pair them in the log.
                rspMsgset = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(rspMsgset.ToXMLString)

                ParseRspStatus(rspMsgset, iBankTran)


            Else

                ' This exception is raised inside the Try, so it passes through the catch below
                ' and is logged as an error before reaching the caller.
                Throw New AcctSoftCommon.ConnectionFailure

            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Adds a received payment from a PaymentRow and writes the result into the same row: Status
    ''' becomes Imported or Error, and StatusMsg carries the QuickBooks message on failure.
    ''' </summary>
    Public Overrides Sub ReceivePayment(ByRef payment As PaymentRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim rspMsgset As QBFC13Lib.IMsgSetResponse

        Try
            If Not QBSessionMgr Is Nothing Then


                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest

                requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue


                BuildReceivePaymentRq(requestMsgSet, payment)
                log.Debug(requestMsgSet.ToXMLString)

                rspMsgset = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(rspMsgset.ToXMLString)
                ' Only the first response is read, which matches the single request left in the
                ' set by BuildReceivePaymentRq's ClearRequests. A status code of 0 means success.
                If rspMsgset.ResponseList.GetAt(0).StatusCode = 0 Then
                    payment.Status = "Imported"
                    Dim receivePaymentRet As IReceivePaymentRet
                    receivePaymentRet = rspMsgset.ResponseList.GetAt(0).Detail

                    ' AcctSoftID is overwritten with the new payment's TxnID. Before the call, the
                    ' same field named the transaction the payment was applied to, so a second
                    ' call with this row would apply to the payment's own ID.
                    payment.AcctSoftID = receivePaymentRet.TxnID.GetValue
                Else
                    ' On failure AcctSoftID is left unchanged and the QuickBooks message is stored
                    ' for display.
                    payment.Status = "Error"
                    payment.StatusMsg = rspMsgset.ResponseList.GetAt(0).StatusMessage
                End If

            Else

                Throw New AcctSoftCommon.ConnectionFailure

            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Modifies an existing received payment in QuickBooks, identified by the row's AcctSoftID and
    ''' EditSequence, and records Imported or Error on the row just as the add does.
    ''' </summary>
    Public Overrides Sub ModReceivePayment(ByRef payment As PaymentRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim rspMsgset As QBFC13Lib.IMsgSetResponse

        Try
            If Not QBSessionMgr Is Nothing Then


                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest

                requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' BuildModReceivePaymentRq clears the set first, so the single response read below
                ' belongs to this modify request.
                BuildModReceivePaymentRq(requestMsgSet, payment)
                log.Debug(requestMsgSet.ToXMLString)

                rspMsgset = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(rspMsgset.ToXMLString)
                ' A stale EditSequence makes QuickBooks reject the modify with a non-zero status,
                ' which ends up in StatusMsg rather than as an exception.
                If rspMsgset.ResponseList.GetAt(0).StatusCode = 0 Then
                    payment.Status = "Imported"
                    Dim receivePaymentRet As IReceivePaymentRet
                    receivePaymentRet = rspMsgset.ResponseList.GetAt(0).Detail
                    ' For a modify the returned TxnID is that of the payment just changed, so
                    ' AcctSoftID normally keeps its value.
                    payment.AcctSoftID = receivePaymentRet.TxnID.GetValue
                Else
                    payment.Status = "Error"
                    payment.StatusMsg = rspMsgset.ResponseList.GetAt(0).StatusMessage
                End If

            Else

                Throw New AcctSoftCommon.ConnectionFailure

            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds a ReceivePaymentAdd from a bank transaction: TranDate, RefNo and Amount give date,
    ''' reference and total, Payee names the customer and Name, when present, the payment method.
    ''' </summary>
    Private Sub BuildReceivePaymentRq(ByRef requestMsgSet As IMsgSetRequest, ByRef iBankTran As BankTransactionsRow, ByVal iMemo As String, ByVal iAutoApply As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Clearing first drops any requests left in the shared message set, so this add is the
        ' only request and response index 0 refers to it.
        requestMsgSet.ClearRequests()

        Dim receivePaymentAdd As IReceivePaymentAdd
        receivePaymentAdd = requestMsgSet.AppendReceivePaymentAddRq

        receivePaymentAdd.TxnDate.SetValue(iBankTran.TranDate)
        receivePaymentAdd.RefNumber.SetValue(iBankTran.RefNo)
        receivePaymentAdd.TotalAmount.SetValue(CDbl(iBankTran.Amount))
        receivePaymentAdd.Memo.SetValue(iMemo)
        receivePaymentAdd.CustomerRef.FullName.SetValue(iBankTran.Payee)
        If Not String.IsNullOrEmpty(iBankTran.Name) Then receivePaymentAdd.PaymentMethodRef.FullName.SetValue(iBankTran.Name)

        ' AcctSoftID is checked through its string form, so a null or empty value falls to the
        ' auto-apply branch.
        If Not String.IsNullOrEmpty(iBankTran.AcctSoftID.ToString) Then
            Dim appliedTo As IAppliedToTxnAdd
            appliedTo = receivePaymentAdd.ORApplyPayment.AppliedToTxnAddList.Append
            appliedTo.TxnID.SetValue(iBankTran.AcctSoftID)
            ' The applied amount equals the full total, so the whole payment goes to this one
            ' transaction, e.g. 100.00 received applies 100.00 to it.
            appliedTo.PaymentAmount.SetValue(CDbl(iBankTran.Amount))
        Else
            ' Auto-apply is sent when the caller or the row's AutoApply flag asks for it. Otherwise
            ' the flag is left out.
            If iBankTran.AutoApply = True OrElse iAutoApply Then receivePaymentAdd.ORApplyPayment.IsAutoApply.SetValue(True)
        End If

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Builds a ReceivePaymentAdd from a PaymentRow. Unlike the bank version it can also set the AR
    ''' account, and it always states the auto-apply choice.
    ''' </summary>
    Private Sub BuildReceivePaymentRq(ByRef requestMsgSet As IMsgSetRequest, ByRef payment As PaymentRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' As in the bank version, clearing leaves this add as the only request in the set.
        requestMsgSet.ClearRequests()

        Dim receivePaymentAdd As IReceivePaymentAdd
        receivePaymentAdd = requestMsgSet.AppendReceivePaymentAddRq

        receivePaymentAdd.TxnDate.SetValue(payment.TranDate)
        receivePaymentAdd.RefNumber.SetValue(payment.RefNo)
        receivePaymentAdd.TotalAmount.SetValue(CDbl(payment.Amount))
        receivePaymentAdd.Memo.SetValue(payment.Memo)
        receivePaymentAdd.CustomerRef.FullName.SetValue(payment.CustomerJob)
        If Not String.IsNullOrEmpty(payment.PaymentMethod) Then receivePaymentAdd.PaymentMethodRef.FullName.SetValue(payment.PaymentMethod)
        If Not String.IsNullOrEmpty(payment.ARAccount) Then receivePaymentAdd.ARAccountRef.FullName.SetValue(payment.ARAccount)

        ' A non-empty AcctSoftID means the payment is applied in full to that transaction;
        ' otherwise application is governed by AutoApply.
        If Not String.IsNullOrEmpty(payment.AcctSoftID.ToString) Then
            Dim appliedTo As IAppliedToTxnAdd
            appliedTo = receivePaymentAdd.ORApplyPayment.AppliedToTxnAddList.Append
            appliedTo.TxnID.SetValue(payment.AcctSoftID)
            appliedTo.PaymentAmount.SetValue(CDbl(payment.Amount))
        Else
            ' AutoApply is compared as text with the exact value "True", so "true", "1" or an
            ' empty value all send IsAutoApply False. An explicit False is sent, not omitted as in
            ' the bank version.
            If payment.AutoApply = "True" Then
                receivePaymentAdd.ORApplyPayment.IsAutoApply.SetValue(True)
            Else
                receivePaymentAdd.ORApplyPayment.IsAutoApply.SetValue(False)
            End If
        End If

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Builds a ReceivePaymentMod for an existing payment and clears the set first, so it is the
    ''' only request.
    ''' </summary>
    Private Sub BuildModReceivePaymentRq(ByRef requestMsgSet As IMsgSetRequest, ByRef payment As PaymentRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        requestMsgSet.ClearRequests()

        Dim receivePaymentMod As IReceivePaymentMod
        receivePaymentMod = requestMsgSet.AppendReceivePaymentModRq

        ' QuickBooks requires the EditSequence from its last read of the payment; it must be
        ' current or the modify is rejected.
        receivePaymentMod.EditSequence.SetValue(payment.EditSequence)
        ' AcctSoftID here must already hold the payment's own TxnID, as set by a successful
        ' ReceivePayment.
        receivePaymentMod.TxnID.SetValue(payment.AcctSoftID)
        receivePaymentMod.CustomerRef.FullName.SetValue(payment.CustomerJob)
        receivePaymentMod.TotalAmount.SetValue(CDbl(payment.Amount))
        receivePaymentMod.Memo.SetValue(payment.Memo)

        ' When InvoiceQBId has a value, the full payment amount is applied to that transaction;
        ' when it is empty no applied-to line is sent.
        If Not String.IsNullOrEmpty(payment.InvoiceQBId.ToString) Then
            Dim appliedTo As IAppliedToTxnMod
            appliedTo = receivePaymentMod.AppliedToTxnModList.Append
            appliedTo.TxnID.SetValue(payment.InvoiceQBId)
            appliedTo.PaymentAmount.SetValue(CDbl(payment.Amount))
        End If

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Adds a sales order built from an invoice row, addresses and item lines. The row gets Status
    ''' Imported with the new TxnID, or Error with a message; a missing response or response list is
    ''' also recorded as Error instead of throwing.
    ''' </summary>
    Public Overrides Sub AddSalesOrder(ByRef invoice As InvoiceRow, ByVal addresses As VelvoTix.CommonClasses.CommonTables.AddressDataTable, ByVal items As ItemLineDataTable, ByVal includevat As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim rspMsgset As IMsgSetResponse


        Try

            If Not QBSessionMgr Is Nothing Then


                Dim requestMsgSet As IMsgSetRequest

                requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                BuildSalesOrderAddRq(requestMsgSet, invoice, addresses, items, includevat)
                log.Debug(requestMsgSet.ToXMLString)

                ' The early returns below leave the method without the exit log line, but the row
                ' already carries the Error status.
                rspMsgset = QBSessionMgr.DoRequests(requestMsgSet)

                If rspMsgset Is Nothing Then
                    invoice.Status = "Error"
                    invoice.StatusMsg = "QuickBooks failed to return a response."
                    Return
                End If

                'Status handling 
                log.Debug(rspMsgset.ToXMLString)
                Dim lobjResponseList As IResponseList
                lobjResponseList = rspMsgset.ResponseList
                ' A response set without a response list is treated like no response at all, with
                ' the same fixed message.
                If lobjResponseList Is Nothing Then
                    invoice.Status = "Error"
                    invoice.StatusMsg = "QuickBooks failed to return a response."
                    Return
                End If
                'else get invoice status
                Dim lintStatus As Int32
                ' Only the first response is read; because BuildSalesOrderAddRq does not clear the
                ' set, this is the sales order only when the set held nothing before.
                lintStatus = lobjResponseList.GetAt(0).StatusCode
                If lintStatus <> 0 Then
                    invoice.Status = "Error"
                    invoice.StatusMsg = lobjResponseList.GetAt(0).StatusMessage

                Else
                    invoice.Status = "Imported"

                    'get txn id and send it back for invoicedetail purposes
                    Dim lobjResponseType As ENResponseType
                    Dim salesOrderRet As ISalesOrderRet
                    lobjResponseType = lobjResponseList.GetAt(0).Type.GetValue
                    salesOrderRet = lobjResponseList.GetAt(0).Detail

                    ' The TxnID is kept on the invoice row for later work on the order, and
                    ' StatusMsg is cleared so an earlier error text does not stay beside the
                    ' Imported status.
                    invoice.TxnID = salesOrderRet.TxnID.GetValue
                    invoice.StatusMsg = ""
                End If

            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If


            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Appends a SalesOrderAdd without clearing the message set. Header fields come from the
    ''' invoice row, addresses come first from the address table and then from the row's own Bill
    ''' and Ship fields, and each item row becomes one order line.
    ''' </summary>
    Private Sub BuildSalesOrderAddRq(ByRef requestMsgSet As IMsgSetRequest, ByRef invoice As InvoiceRow, ByVal addresses As VelvoTix.CommonClasses.CommonTables.AddressDataTable, ByVal items As ItemLineDataTable, ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        If (requestMsgSet Is Nothing) Then
            Return
        End If

        Dim orSalesOrderLineAdd As IORSalesOrderLineAdd
        Dim salesOrderLineAdd As ISalesOrderLineAdd
        Dim amount, quantity As Double

        Dim lSalesOrderAdd As ISalesOrderAdd

        lSalesOrderAdd = requestMsgSet.AppendSalesOrderAddRq()
        lSalesOrderAdd.CustomerRef.FullName.SetValue(invoice.CustomerRef)
        ' The typed DueDate and TxnDate properties cannot be read when the column is null, so the
        ' column is checked by name and the date is left out when null.
        If Not invoice.IsNull("DueDate") Then lSalesOrderAdd.DueDate.SetValue(invoice.DueDate)
        If Not invoice.IsNull("TxnDate") Then lSalesOrderAdd.TxnDate.SetValue(invoice.TxnDate)
        If invoice.Memo.ToString.Length > 0 Then lSalesOrderAdd.Memo.SetValue(invoice.Memo)
        If invoice.PONumber.ToString.Length > 0 Then lSalesOrderAdd.PONumber.SetValue(invoice.PONumber)
        If invoice.ClassRef.ToString.Length > 0 Then lSalesOrderAdd.ClassRef.FullName.SetValue(invoice.ClassRef)
        If invoice.RefNumber.ToString.Length > 0 Then lSalesOrderAdd.RefNumber.SetValue(invoice.RefNumber)

        If invoice.ShipMethod.ToString.Length > 0 Then lSalesOrderAdd.ShipMethodRef.FullName.SetValue(invoice.ShipMethod)

        If iIncludeVAT = True Then
            lSalesOrderAdd.IsTaxIncluded.SetValue(True)

        End If

        If invoice.SalesTaxRef.ToString.Length > 0 Then
            lSalesOrderAdd.ItemSalesTaxRef.FullName.SetValue(invoice.SalesTaxRef)
        End If

        'Order Address block
        If addresses IsNot Nothing Then
            ' The view's AddrType filter matches whole values and only the first row of each type
            ' is used; Addr1, City, State and PostalCode are sent even when empty.
            Dim listview As DataView
            listview = New DataView(addresses)
            listview.RowFilter = "AddrType like 'Shipping'"

            If listview.Count > 0 Then
                lSalesOrderAdd.ShipAddress.Addr1.SetValue(listview(0)("Addr1").ToString)
                lSalesOrderAdd.ShipAddress.City.SetValue(listview(0)("City").ToString)
                lSalesOrderAdd.ShipAddress.State.SetValue(listview(0)("State").ToString)
                lSalesOrderAdd.ShipAddress.PostalCode.SetValue(listview(0)("PostalCode").ToString)

                If listview(0)("Addr2").ToString.Length > 0 Then
                    lSalesOrderAdd.ShipAddress.Addr2.SetValue(listview(0)("Addr2").ToString)
                End If
                If listview(0)("Addr3").ToString.Length > 0 Then
                    lSalesOrderAdd.ShipAddress.Addr3.SetValue(listview(0)("Addr3").ToString)
                End If
                If listview(0)("Country").ToString.Length > 0 Then
                    lSalesOrderAdd.ShipAddress.Country.SetValue(listview(0)("Country"))
                End If
            End If

            listview.RowFilter = "AddrType like 'Billing'"
            If listview.Count > 0 Then
                lSalesOrderAdd.BillAddress.Addr1.SetValue(listview(0)("Addr1").ToString)
                lSalesOrderAdd.BillAddress.City.SetValue(listview(0)("City").ToString)
                lSalesOrderAdd.BillAddress.State.SetValue(listview(0)("State").ToString)
                lSalesOrderAdd.BillAddress.PostalCode.SetValue(listview(0)("PostalCode").ToString)

                If listview(0)("Addr2").ToString.Length > 0 Then
                    lSalesOrderAdd.BillAddress.Addr2.SetValue(listview(0)("Addr2").ToString)
                End If
                If listview(0)("Addr3").ToString.Length > 0 Then
                    lSalesOrderAdd.BillAddress.Addr3.SetValue(listview(0)("Addr3").ToString)
                End If
                If listview(0)("Country").ToString.Length > 0 Then
                    lSalesOrderAdd.BillAddress.Country.SetValue(listview(0)("Country").ToString)
                End If

            End If
        End If
        ' These fields are applied after the address table, so any non-empty row field replaces
        ' the table value for that part alone, e.g. a table billing City with a different
        ' non-empty BillCity sends BillCity while the table's Addr1 stays.
        If Not String.IsNullOrEmpty(invoice.BillAddr1) Then lSalesOrderAdd.BillAddress.Addr1.SetValue(invoice.BillAddr1)
        If Not String.IsNullOrEmpty(invoice.BillAddr2) Then lSalesOrderAdd.BillAddress.Addr2.SetValue(invoice.BillAddr2)
        If Not String.IsNullOrEmpty(invoice.BillAddr3) Then lSalesOrderAdd.BillAddress.Addr3.SetValue(invoice.BillAddr3)
        If Not String.IsNullOrEmpty(invoice.BillCity) Then lSalesOrderAdd.BillAddress.City.SetValue(invoice.BillCity)
        If Not String.IsNullOrEmpty(invoice.BillState) Then lSalesOrderAdd.BillAddress.State.SetValue(invoice.BillState)
        If Not String.IsNullOrEmpty(invoice.BillPostalCode) Then lSalesOrderAdd.BillAddress.PostalCode.SetValue(invoice.BillPostalCode)
        If Not String.IsNullOrEmpty(invoice.BillCountry) Then lSalesOrderAdd.BillAddress.Country.SetValue(invoice.BillCountry)

        ' ShipDate is held as text and parsed with the current culture; text that does not parse
        ' throws, and AddSalesOrder logs and rethrows it.
        If Not String.IsNullOrEmpty(invoice.ShipDate) Then lSalesOrderAdd.ShipDate.SetValue(Date.Parse(invoice.ShipDate))
        If Not String.IsNullOrEmpty(invoice.ShipAddr1) Then lSalesOrderAdd.ShipAddress.Addr1.SetValue(invoice.ShipAddr1)
        If Not String.IsNullOrEmpty(invoice.ShipAddr2) Then lSalesOrderAdd.ShipAddress.Addr2.SetValue(invoice.ShipAddr2)
        If Not String.IsNullOrEmpty(invoice.ShipAddr3) Then lSalesOrderAdd.ShipAddress.Addr3.SetValue(invoice.ShipAddr3)
        If Not String.IsNullOrEmpty(invoice.ShipCity) Then lSalesOrderAdd.ShipAddress.City.SetValue(invoice.ShipCity)
        If Not String.IsNullOrEmpty(invoice.ShipState) Then lSalesOrderAdd.ShipAddress.State.SetValue(invoice.ShipState)
        If Not String.IsNullOrEmpty(invoice.ShipPostalCode) Then lSalesOrderAdd.ShipAddress.PostalCode.SetValue(invoice.ShipPostalCode)
        If Not String.IsNullOrEmpty(invoice.ShipCountry) Then lSalesOrderAdd.ShipAddress.Country.SetValue(invoice.ShipCountry)


        Dim i As Int32
        ' Lines are added in table order; ItemRef is sent only when non-empty, so a line may carry
        ' only a description or amount.
        For i = 0 To items.Count - 1

            ' Add each item
            orSalesOrderLineAdd = lSalesOrderAdd.ORSalesOrderLineAddList.Append

            salesOrderLineAdd = orSalesOrderLineAdd.SalesOrderLineAdd
            If Not String.IsNullOrEmpty(items.Item(i).ItemRef) Then salesOrderLineAdd.ItemRef.FullName.SetValue(items.Item(i).ItemRef)
            'N.B. Need if statetement here as items.Item(i).Amount returns 0 and this is converted to double and sent as amount
            If items.Item(i).Amount <> 0 Then
                'As items.Item(i).Amount is processed as 5 points decimal number, it gets rounded
                amount = Double.Parse(items.Item(i).Amount)
                ' Amounts are rounded to two places, e.g. 12.34567 is sent as 12.35. Negative
                ' amounts keep their sign here, unlike on credit memo lines.
                salesOrderLineAdd.Amount.SetValue(Math.Round(amount, 2))

            End If
            If Not String.IsNullOrEmpty(items.Item(i).ClassRef) Then salesOrderLineAdd.ClassRef.FullName.SetValue(items.Item(i).ClassRef)
            If Not String.IsNullOrEmpty(items.Item(i).Desc) Then salesOrderLineAdd.Desc.SetValue(items.Item(i).Desc)
            If Not String.IsNullOrEmpty(items.Item(i).SalesTaxRef) Then salesOrderLineAdd.SalesTaxCodeRef.FullName.SetValue(items.Item(i).SalesTaxRef)
            'N.B. Need if statetement here as items.Item(i).Quantity returns 0 and this is converted to double and sent as amount
            If items.Item(i).Quantity > 0 Then
                ' Only positive quantities are sent; zero or negative leaves the element out.
                quantity = Double.Parse(items.Item(i).Quantity)
                salesOrderLineAdd.Quantity.SetValue(quantity)

            End If
            ' Other1 and Other2 are the line's two free-text fields and are sent only when the
            ' item row has text for them.
            If Not String.IsNullOrEmpty(items.Item(i).Other_1) Then salesOrderLineAdd.Other1.SetValue(items.Item(i).Other_1)

            If Not String.IsNullOrEmpty(items.Item(i).Other_2) Then salesOrderLineAdd.Other2.SetValue(items.Item(i).Other_2)

        Next

        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Lists payments that QuickBooks holds as waiting for deposit and returns them as a new
    ''' BankTransactionsDataTable, one row per payment.
    ''' </summary>
    Public Overrides Function GetPaymentsToDeposit() As VelvoTix.CommonClasses.CommonTables.BankTransactionsDataTable

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim requestMsgSet As IMsgSetRequest
        Dim rspMsgSet As IMsgSetResponse
        Dim Response As IResponse

        Try
            Dim lbanktrans As New BankTransactionsDataTable

            ' Unlike the other methods, a missing session here raises a plain Exception with its
            ' own message rather than ConnectionFailure.
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bill Retrieval")


            requestMsgSet = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue


            Dim receivepaymentQ As IReceivePaymentToDepositQuery
            ' The query is appended with no filters, so it asks for every payment awaiting
            ' deposit.
            receivepaymentQ = requestMsgSet.AppendReceivePaymentToDepositQueryRq
            log.Debug(requestMsgSet.ToXMLString)
            rspMsgSet = QBSessionMgr.DoRequests(requestMsgSet)

            ' When there is no response list, or below no detail list, Nothing is returned rather
            ' than an empty table, so callers must handle Nothing.
            If rspMsgSet.ResponseList Is Nothing Then Return Nothing

            log.Debug(rspMsgSet.ToXMLString)
            Response = rspMsgSet.ResponseList.GetAt(0)

            Dim receivepaymentlist As IReceivePaymentToDepositRetList
            Dim i As Integer
            Dim ritem As VelvoTix.CommonClasses.CommonStructs.PaymentItem
            Dim paymentrecord As IReceivePaymentToDepositRet
            Dim customer, txnid, paymentmethod, rnumber As String
            Dim camount As Decimal
            Dim txnDateText As String
            Dim qbenum As ENTxnType
            Dim ttype As String

            receivepaymentlist = Response.Detail
            ritem = New VelvoTix.CommonClasses.CommonStructs.PaymentItem


            If receivepaymentlist Is Nothing Then Return Nothing

            For i = 0 To receivepaymentlist.Count - 1


                paymentrecord = receivepaymentlist.GetAt(i)

                customer = paymentrecord.CustomerRef.FullName.GetValue()
                camount = paymentrecord.Amount.GetValue()
                txnid = paymentrecord.TxnID.GetValue()
                ' The date is stored as text in the current culture's short date format.
                txnDateText = paymentrecord.TxnDate.GetValue.ToShortDateString
                'Reading RefNumber and Txn Type values
                If paymentrecord.RefNumber IsNot Nothing Then
                    rnumber = paymentrecord.RefNumber.GetValue()
                Else
                    rnumber = ""
                End If

                ' Sales receipts map to RCPT and received payments to PMT; any other transaction
                ' type uses the enum value's name.
                If paymentrecord.TxnType IsNot Nothing Then
                    qbenum = paymentrecord.TxnType.GetValue()
                    Select Case qbenum
                        Case ENTxnType.ttSalesReceipt
                            ttype = "RCPT"
                        Case ENTxnType.ttReceivePayment
                            ttype = "PMT"
                        Case Else
                            ' In the row that follows, the TxnID fills two columns, the payment
                            ' method column is left blank, and the remaining columns get empty
                            ' strings, Nothing, False or 0.
                            ttype = paymentrecord.TxnType.GetValue().ToString()
                    End Select
                End If

                'added blank for payment method as this value is no longer used as it is not a payment method but ttype incorrectly
                lbanktrans.AddBankTransactionsRow(txnDateText, ttype, camount, txnid, customer, rnumber, "", False _
                            , "", "", Nothing, txnid, "", "", "", Nothing, Nothing, Nothing, Nothing, False, False, False, "", "", "", "", "", "", "", "", "", "", "", 0, "")


            Next


            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return lbanktrans

        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try



    End Function
    ''' <summary>
    ''' Sets the cleared status of a transaction by ID and returns True only when QuickBooks answers
    ''' with status code 0. A missing response, a missing response list or a non-zero status returns
    ''' False, and only a missing session or an exception ends in a throw.
    ''' </summary>
    Public Overrides Function SetClearStatus(ByVal iTranID As String, ByVal iClearStatus As AcctingBaseClass.AcctSoftCommon.ClearStatus) As Boolean
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim rspMsgset As QBFC13Lib.IMsgSetResponse
        Dim lobjResponseList As IResponseList
        Dim lintStatus As Int32

        Try


            If Not QBSessionMgr Is Nothing Then


                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest

                requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                Dim qbcleared As ENClearedStatus

                ' Cleared and Pending map to the matching QuickBooks values; any other ClearStatus
                ' value becomes csNotCleared.
                If iClearStatus = AcctSoftCommon.ClearStatus.Cleared Then
                    qbcleared = ENClearedStatus.csCleared

                ElseIf iClearStatus = AcctSoftCommon.ClearStatus.Pending Then
                    qbcleared = ENClearedStatus.csPending
                Else
                    qbcleared = ENClearedStatus.csNotCleared
                End If

                ' The request is appended by BuildClearedStatusModRq, and the result is read from
                ' index 0 of the response list.
                BuildClearedStatusModRq(requestMsgSet, iTranID, qbcleared)


                rspMsgset = QBSessionMgr.DoRequests(requestMsgSet)
                ' A missing response is reported as False, not as an exception.
                If rspMsgset Is Nothing Then
                    Return False
                End If

                lobjResponseList = rspMsgset.ResponseList
                If lobjResponseList Is Nothing Then
                    Return False
                End If
                log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod.Name)

                ' Only the first response's status code decides the result; its message is not
                ' kept.
                lintStatus = lobjResponseList.GetAt(0).StatusCode
                If lintStatus <> 0 Then
                    Return False
                End If
                Return True
            Else

                Throw New AcctSoftCommon.ConnectionFailure

            End If

        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try

    End Function

End Class
