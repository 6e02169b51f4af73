' Builds QBFC requests that add invoices, sales receipts and credit memos, and queries sales
' receipts back into the shared invoice tables. Each public Add method takes a fresh request set
' from GetLatestMsgSetRequest and sets OnError to continue. It then calls a private Build…AddRq
' routine to append exactly one add request, sends the set through QBSessionMgr.DoRequests, and
' reads the first response to write Status, StatusMsg and, for receipts, TxnID back onto the
' caller's ByRef row. The query methods append one SalesReceiptQuery, apply filters, and copy each
' returned receipt into a new InvoiceDataTable row. Every public method throws when QBSessionMgr
' is Nothing.
#Region "Imports"

Imports System.Reflection
Imports AcctingBaseClass
Imports AcctingBaseClass.AcctSoftCommon
Imports QBFC13Lib
#End Region

Partial Public Class QBProvider
    Inherits AcctSoftBaseClass

#Region "Sales Invoice"
    ''' <summary>
    ''' Appends one InvoiceAdd request to the caller's request set and fills it from the invoice
    ''' row, the optional address table and the item lines. Nothing is sent here; the caller must
    ''' still pass the set to DoRequests. Header fields are copied only when non-empty, so an empty
    ''' string leaves the QBFC field unset rather than sending a blank value.
    ''' </summary>
    Private Sub BuildInvoiceAddRq(ByRef requestMsgSet As IMsgSetRequest, ByRef invoice As VelvoTix.CommonClasses.CommonTables.InvoiceRow, ByVal addresses As VelvoTix.CommonClasses.CommonTables.AddressDataTable, ByVal items As VelvoTix.CommonClasses.CommonTables.ItemLineDataTable, ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        ' A Nothing request set makes the routine return without appending anything or logging the
        ' exit, so the caller gets no invoice request and no error.
        If requestMsgSet Is Nothing Then Exit Sub
        Dim InvoiceAdd As IInvoiceAdd = requestMsgSet.AppendInvoiceAddRq()

        ' CustomerRef is the only header reference set unconditionally, so the invoice row must
        ' carry a customer full name.
        InvoiceAdd.CustomerRef.FullName.SetValue(invoice.CustomerRef)
        ' The ToString.Length > 0 tests skip empty text columns. For example, an ARAccount of ""
        ' leaves ARAccountRef unset instead of sending an empty name.
        If invoice.ARAccount.ToString.Length > 0 Then InvoiceAdd.ARAccountRef.FullName.SetValue(invoice.ARAccount)
        ' The IsNull checks come before reading the typed DateTime properties, because reading a
        ' null column of a typed DataRow throws StrongTypingException.
        If Not invoice.IsNull("DueDate") Then InvoiceAdd.DueDate.SetValue(invoice.DueDate)
        If Not invoice.IsNull("TxnDate") Then InvoiceAdd.TxnDate.SetValue(invoice.TxnDate)
        If invoice.Memo.ToString.Length > 0 Then InvoiceAdd.Memo.SetValue(invoice.Memo)
        If invoice.PONumber.ToString.Length > 0 Then InvoiceAdd.PONumber.SetValue(invoice.PONumber)
        If invoice.ClassRef.ToString.Length > 0 Then InvoiceAdd.ClassRef.FullName.SetValue(invoice.ClassRef)
        If invoice.RefNumber.ToString.Length > 0 Then InvoiceAdd.RefNumber.SetValue(invoice.RefNumber)
        If invoice.ShipMethod.ToString.Length > 0 Then InvoiceAdd.ShipMethodRef.FullName.SetValue(invoice.ShipMethod)
        If invoice.Rep.ToString.Length > 0 Then InvoiceAdd.SalesRepRef.FullName.SetValue(invoice.Rep)
        If invoice.Other.ToString.Length > 0 Then InvoiceAdd.Other.SetValue(invoice.Other)
        If invoice.Terms.ToString.Length > 0 Then InvoiceAdd.TermsRef.FullName.SetValue(invoice.Terms)
        If invoice.ShipMethod.ToString.Length > 0 Then InvoiceAdd.ShipMethodRef.FullName.SetValue(invoice.ShipMethod)
        ' Only a True flag is written. With iIncludeVAT False, IsTaxIncluded is left unset rather
        ' than set to False.
        If iIncludeVAT Then InvoiceAdd.IsTaxIncluded.SetValue(True)
        If invoice.SalesTaxRef.ToString.Length > 0 Then InvoiceAdd.ItemSalesTaxRef.FullName.SetValue(invoice.SalesTaxRef)

        'link to sales order if it exists
        If invoice.SOTxnId.Length > 0 Then InvoiceAdd.LinkToTxnIDList.Add(invoice.SOTxnId)

        'if this import is from Sales Order then the billing and shipping address would be empty. This should pick them up from the customer record.
        If Not IsNothing(addresses) Then
            ' Table addresses are written first and the invoice's own Bill/Ship columns are
            ' applied afterwards, so any non-empty invoice column replaces the table value.
            Dim adrView As System.Data.DataView

            'filling shipping address
            adrView = New System.Data.DataView(addresses)
            ' With no wildcard, LIKE matches only rows whose AddrType is Shipping. When several
            ' rows match, only the first row in view order, adrView(0), is used.
            adrView.RowFilter = "AddrType like 'Shipping'"
            ' Addr1, City, State and PostalCode are always sent from the matched row, even when
            ' empty, while Addr2, Addr3 and Country are sent only when non-empty.
            If adrView.Count > 0 Then
                InvoiceAdd.ShipAddress.Addr1.SetValue(adrView(0)("Addr1").ToString())
                InvoiceAdd.ShipAddress.City.SetValue(adrView(0)("City").ToString())
                InvoiceAdd.ShipAddress.State.SetValue(adrView(0)("State").ToString())
                InvoiceAdd.ShipAddress.PostalCode.SetValue(adrView(0)("PostalCode").ToString())
                If adrView(0)("Addr2").ToString.Length > 0 Then InvoiceAdd.ShipAddress.Addr2.SetValue(adrView(0)("Addr2").ToString())
                If adrView(0)("Addr3").ToString.Length > 0 Then InvoiceAdd.ShipAddress.Addr3.SetValue(adrView(0)("Addr3").ToString())
                If adrView(0)("Country").ToString.Length > 0 Then InvoiceAdd.ShipAddress.Country.SetValue(adrView(0)("Country"))
            End If

            'filling billing address
            adrView.RowFilter = "AddrType like 'Billing'"
            If adrView.Count > 0 Then
                InvoiceAdd.BillAddress.Addr1.SetValue(adrView(0)("Addr1").ToString())
                InvoiceAdd.BillAddress.City.SetValue(adrView(0)("City").ToString())
                InvoiceAdd.BillAddress.State.SetValue(adrView(0)("State").ToString())
                InvoiceAdd.BillAddress.PostalCode.SetValue(adrView(0)("PostalCode").ToString())
                If adrView(0)("Addr2").ToString.Length > 0 Then InvoiceAdd.BillAddress.Addr2.SetValue(adrView(0)("Addr2").ToString())
                If adrView(0)("Addr3").ToString.Length > 0 Then InvoiceAdd.BillAddress.Addr3.SetValue(adrView(0)("Addr3").ToString())
                If adrView(0)("Country").ToString.Length > 0 Then InvoiceAdd.BillAddress.Country.SetValue(adrView(0)("Country").ToString())
            End If
        End If
        ' Each non-empty invoice billing column overrides the table value field by field. For
        ' example, a table City of "Leeds" with BillCity "York" sends York; with BillCity empty,
        ' Leeds stays.
        If Not String.IsNullOrEmpty(invoice.BillAddr1) Then InvoiceAdd.BillAddress.Addr1.SetValue(invoice.BillAddr1)
        If Not String.IsNullOrEmpty(invoice.BillAddr2) Then InvoiceAdd.BillAddress.Addr2.SetValue(invoice.BillAddr2)
        If Not String.IsNullOrEmpty(invoice.BillAddr3) Then InvoiceAdd.BillAddress.Addr3.SetValue(invoice.BillAddr3)
        If Not String.IsNullOrEmpty(invoice.BillCity) Then InvoiceAdd.BillAddress.City.SetValue(invoice.BillCity)
        If Not String.IsNullOrEmpty(invoice.BillState) Then InvoiceAdd.BillAddress.State.SetValue(invoice.BillState)
        If Not String.IsNullOrEmpty(invoice.BillPostalCode) Then InvoiceAdd.BillAddress.PostalCode.SetValue(invoice.BillPostalCode)
        If Not String.IsNullOrEmpty(invoice.BillCountry) Then InvoiceAdd.BillAddress.Country.SetValue(invoice.BillCountry)

        ' Shipping follows the same per-field override rule as billing, using the invoice's Ship
        ' columns over the Shipping row from the table.
        If Not String.IsNullOrEmpty(invoice.ShipAddr1) Then InvoiceAdd.ShipAddress.Addr1.SetValue(invoice.ShipAddr1)
        If Not String.IsNullOrEmpty(invoice.ShipCity) Then InvoiceAdd.ShipAddress.City.SetValue(invoice.ShipCity)
        If Not String.IsNullOrEmpty(invoice.ShipState) Then InvoiceAdd.ShipAddress.State.SetValue(invoice.ShipState)
        If Not String.IsNullOrEmpty(invoice.ShipPostalCode) Then InvoiceAdd.ShipAddress.PostalCode.SetValue(invoice.ShipPostalCode)
        If Not String.IsNullOrEmpty(invoice.ShipAddr2) Then InvoiceAdd.ShipAddress.Addr2.SetValue(invoice.ShipAddr2)
        If Not String.IsNullOrEmpty(invoice.ShipAddr3) Then InvoiceAdd.ShipAddress.Addr3.SetValue(invoice.ShipAddr3)
        If Not String.IsNullOrEmpty(invoice.ShipCountry) Then InvoiceAdd.ShipAddress.Country.SetValue(invoice.ShipCountry)

        ' These working variables are reused across loop iterations. Each pass overwrites them
        ' before use, so no value carries from one line to the next.
        Dim InvoiceLineAdd As IORInvoiceLineAdd
        Dim itemDbl As Double
        Dim qtdbl As Double
        Dim i As Integer
        ' One invoice line is appended per item row, in table order, so QBFC line order matches
        ' the ItemLineDataTable. With zero rows, the invoice has no lines.
        For i = 0 To items.Count - 1
            InvoiceLineAdd = InvoiceAdd.ORInvoiceLineAddList.Append
            ' "LeaveBlank" marks a line with no item. Such a line gets no ItemRef, Amount, Rate or
            ' Quantity, but still receives account, class, description, tax code, service date and
            ' Other fields when present.
            If Not String.IsNullOrEmpty(items(i).ItemRef) And Not items(i).ItemRef.Equals("LeaveBlank") Then InvoiceLineAdd.InvoiceLineAdd.ItemRef.FullName.SetValue(items(i).ItemRef)
            If Not items(i).ItemRef.Equals("LeaveBlank") Then
                ' A non-zero Amount takes precedence and Rate is then ignored. Only when Amount is
                ' zero is Rate considered.
                If items(i).Amount <> 0 Then
                    itemDbl = CDbl(items(i).Amount)
                    ' Amount is rounded to two places with Math.Round's default to-even midpoint
                    ' rule. For example, 2.125 becomes 2.12 and 19.999 becomes 20.00.
                    InvoiceLineAdd.InvoiceLineAdd.Amount.SetValue(System.Math.Round(itemDbl, 2))
                ElseIf Not String.IsNullOrEmpty(items(i).Rate) And Not items(i).Rate.ToString = "0" Then
                    InvoiceLineAdd.InvoiceLineAdd.ORRatePriceLevel.Rate.SetValue(CDbl(items(i).Rate))
                End If
            End If
            ' OverrideItemAccountRef posts this line to the given account in place of the item's
            ' own account, and is sent only when AccountRef is non-empty.
            If Not String.IsNullOrEmpty(items(i).AccountRef) Then InvoiceLineAdd.InvoiceLineAdd.OverrideItemAccountRef.FullName.SetValue(items(i).AccountRef)
            If Not String.IsNullOrEmpty(items(i).ClassRef) Then InvoiceLineAdd.InvoiceLineAdd.ClassRef.FullName.SetValue(items(i).ClassRef)
            If Not String.IsNullOrEmpty(items(i).Desc) Then InvoiceLineAdd.InvoiceLineAdd.Desc.SetValue(items(i).Desc)
            If Not String.IsNullOrEmpty(items(i).SalesTaxRef) Then InvoiceLineAdd.InvoiceLineAdd.SalesTaxCodeRef.FullName.SetValue(items(i).SalesTaxRef)
            ' Only positive quantities are sent, so zero or negative values leave Quantity unset.
            ' Values are rounded to four places, for example 1.23456 becomes 1.2346.
            If items(i).Quantity > 0 And Not items(i).ItemRef.Equals("LeaveBlank") Then
                qtdbl = CDbl(items(i).Quantity)
                InvoiceLineAdd.InvoiceLineAdd.Quantity.SetValue(System.Math.Round(qtdbl, 4))
            End If
            ' ServiceDate is stored as text and parsed with CDate under the current culture, so
            ' unparseable text throws and aborts the whole build.
            If Not String.IsNullOrEmpty(items(i).ServiceDate) Then InvoiceLineAdd.InvoiceLineAdd.ServiceDate.SetValue(CDate(items(i).ServiceDate))
            If Not String.IsNullOrEmpty(items(i).Other_1) Then InvoiceLineAdd.InvoiceLineAdd.Other1.SetValue(items(i).Other_1)
            If Not String.IsNullOrEmpty(items(i).Other_2) Then InvoiceLineAdd.InvoiceLineAdd.Other2.SetValue(items(i).Other_2)
        Next

        ' The exit entry is logged only on the path that appended a request, not on the early
        ' return for a Nothing request set.
        log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

#End Region

#Region "Sales - Sales Receipt"

    ''' <summary>
    ''' Queries sales receipts using parallel filter arrays, where filters(i) names a filter and
    ''' filtervalues(i) holds its value. Each receipt returned is mapped into a new InvoiceDataTable
    ''' row. Unrecognised filter names are ignored, and with no filters the query runs unfiltered.
    ''' </summary>
    Public Overrides Function GetSalesReceipts(filters As String(), filtervalues As String()) As VelvoTix.CommonClasses.CommonTables.InvoiceDataTable
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Try
            Dim posInvs As New VelvoTix.CommonClasses.CommonTables.InvoiceDataTable

            ' Without a session manager no request can be sent, so the query fails fast. The
            ' exception is caught below, logged and rethrown.
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Bill Retrieval")
            End If
            ' A fresh request set is used so this query is the only request in it. That is why the
            ' response is later read at index 0.
            Dim QBMsgReq As IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue tells QBFC to keep processing later requests in the set after an error.
            ' Here there is only one, so errors still surface through that single response.
            QBMsgReq.Attributes.OnError = ENRqOnError.roeContinue
            Dim RcpQuery As ISalesReceiptQuery = QBMsgReq.AppendSalesReceiptQueryRq()
            Dim i As Integer
            ' Names are compared lower-cased, so "Customer", "CUSTOMER" and "customer" all match.
            ' filtervalues must be at least as long as filters, or indexing it throws.
            For i = 0 To filters.Length - 1
                If filters(i).ToLower.Equals("customer") Then
                    'filter by the customer refernce if given
                    RcpQuery.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(filtervalues(i))
                ElseIf filters(i).ToLower.Equals("refnumber") Or filters(i).ToLower.Equals("refno") Then
                    'filter by the reference number if given
                    RcpQuery.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcContains)
                    ' mcContains makes this a substring match, so a value of "100" returns
                    ' receipts numbered "100", "1005" or "A100".
                    RcpQuery.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(filtervalues(i))
                ElseIf filters(i).ToLower.Equals("startdate") Then
                    ' Date values arrive as text and are parsed with CDate under the current
                    ' culture, so an unparseable value throws and the query is abandoned.
                    RcpQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(CDate(filtervalues(i)))
                ElseIf filters(i).ToLower.Equals("enddate") Then
                    RcpQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(CDate(filtervalues(i)))
                End If
            Next

            ' The request XML is logged before sending so the exact filters used can be inspected
            ' at debug level.
            log.Debug(QBMsgReq.ToXMLString())
            Dim rcpMsgResponse As IMsgSetResponse = QBSessionMgr.DoRequests(QBMsgReq)
            ' A response set with no ResponseList yields an empty table rather than an error.
            If rcpMsgResponse.ResponseList Is Nothing Then Return (posInvs)
            log.Debug(rcpMsgResponse.ToXMLString())

            ' Only one query was appended, so the first response holds all results. Detail is
            ' Nothing when nothing was returned, which again gives an empty table.
            Dim rcpResponse As IResponse = rcpMsgResponse.ResponseList.GetAt(0)
            Dim RcpRetList As ISalesReceiptRetList = rcpResponse.Detail
            If RcpRetList Is Nothing Then Return (posInvs)

            Dim j As Integer
            ' Rows are added in the order QBFC returns them, one row per receipt.
            For j = 0 To RcpRetList.Count - 1
                Dim rcpRet As ISalesReceiptRet = RcpRetList.GetAt(j)

                Dim nrow As VelvoTix.CommonClasses.CommonTables.InvoiceRow
                nrow = posInvs.NewInvoiceRow
                ' TxnID, DepositToAccountRef, TxnDate and TotalAmount are read directly, so the
                ' code expects every receipt to carry them. The optional fields below are checked
                ' for Nothing first.
                nrow.TxnID = rcpRet.TxnID.GetValue()
                ' A receipt's deposit account is stored in ARAccount, the same column
                ' BuildSalesReceiptAddRq sends back as DepositToAccountRef.
                nrow.ARAccount = rcpRet.DepositToAccountRef.FullName.GetValue()
                nrow.TxnDate = rcpRet.TxnDate.GetValue()

                ' The receipt's RefNumber fills both PONumber and RefNumber, since receipts carry
                ' no separate PO number here.
                If Not rcpRet.RefNumber Is Nothing Then nrow.PONumber = rcpRet.RefNumber.GetValue()
                If Not rcpRet.CustomerRef Is Nothing Then nrow.CustomerRef = rcpRet.CustomerRef.FullName.GetValue()
                If Not rcpRet.ClassRef Is Nothing Then nrow.ClassRef = rcpRet.ClassRef.FullName.GetValue()
                If Not rcpRet.RefNumber Is Nothing Then nrow.RefNumber = rcpRet.RefNumber.GetValue()
                If Not rcpRet.DueDate Is Nothing Then nrow.DueDate = rcpRet.DueDate.GetValue()

                Dim AmtDue As Decimal = 0
                ' TotalAmount is stored twice, as text in AppliedAmt and as a Decimal in OrigAmt,
                ' so a receipt always appears fully applied.
                nrow.AppliedAmt = CType(rcpRet.TotalAmount.GetValue(), String)
                nrow.OrigAmt = CDec(rcpRet.TotalAmount.GetValue)
                If Not rcpRet.PaymentMethodRef Is Nothing Then nrow.PaymentMethod = rcpRet.PaymentMethodRef.FullName.GetValue()

                If Not rcpRet.Memo Is Nothing Then nrow.Memo = rcpRet.Memo.GetValue()
                If Not rcpRet.ShipMethodRef Is Nothing Then nrow.ShipMethod = rcpRet.ShipMethodRef.FullName.GetValue()
                ' The fixed status and print/email flags mark each row as a successfully read
                ' receipt, and TranType tags it as a sales receipt.
                nrow.Status = "SUCCESS"
                nrow.ToBeEmailed = False
                nrow.ToBePrinted = False
                nrow.TranType = CType(AccountingDataTypes.SalesReceipt, String)
                posInvs.AddInvoiceRow(nrow)
            Next
            Return (posInvs)
        Catch ex As Exception
            ' Any failure, including a missing connection or a bad date filter, is logged and
            ' rethrown, so the caller never receives a partial table.
            log.Error("Error getting sales receipts. ", ex)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Runs the same receipt query with one optional filter and a required date range. It maps
    ''' results exactly as the array-based overload does.
    ''' </summary>
    Public Overrides Function GetSalesReceipts(filter As String, filtervalue As String, startdate As DateTime, enddate As DateTime) As VelvoTix.CommonClasses.CommonTables.InvoiceDataTable
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Try
            Dim posInvs As New VelvoTix.CommonClasses.CommonTables.InvoiceDataTable

            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Bill Retrieval")
            End If
            Dim QBMsgReq As IMsgSetRequest = GetLatestMsgSetRequest()
            QBMsgReq.Attributes.OnError = ENRqOnError.roeContinue
            Dim RcpQuery As ISalesReceiptQuery = QBMsgReq.AppendSalesReceiptQueryRq()
            ' Unlike the array overload, names are matched exactly and case-sensitively, so only
            ' "Customer" or "RefNumber" apply. Any other value, including "customer", adds no
            ' entity or reference filter.
            If filter.Equals("Customer") Then
                'filter by the customer refernce if given
                RcpQuery.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(filtervalue)
            ElseIf filter.Equals("RefNumber") Then
                'filter by the reference number if given
                RcpQuery.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcContains)
                RcpQuery.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(filtervalue)
            End If
            ' The date range is always applied. Both bounds must be real dates, since they are
            ' passed straight to the from and to filters.
            RcpQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startdate)
            RcpQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(enddate)

            log.Debug(QBMsgReq.ToXMLString())
            Dim rcpMsgResponse As IMsgSetResponse = QBSessionMgr.DoRequests(QBMsgReq)
            If rcpMsgResponse.ResponseList Is Nothing Then Return (posInvs)
            log.Debug(rcpMsgResponse.ToXMLString())

            ' The single query's results sit in the first response. An empty ResponseList or
            ' Detail gives an empty table.
            Dim rcpResponse As IResponse = rcpMsgResponse.ResponseList.GetAt(0)
            Dim RcpRetList As ISalesReceiptRetList = rcpResponse.Detail
            If RcpRetList Is Nothing Then Return (posInvs)

            Dim j As Integer
            For j = 0 To RcpRetList.Count - 1
                Dim rcpRet As ISalesReceiptRet = RcpRetList.GetAt(j)

                Dim nrow As VelvoTix.CommonClasses.CommonTables.InvoiceRow
                nrow = posInvs.NewInvoiceRow
                nrow.TxnID = rcpRet.TxnID.GetValue()
                nrow.ARAccount = rcpRet.DepositToAccountRef.FullName.GetValue()
                nrow.TxnDate = rcpRet.TxnDate.GetValue()

                If Not rcpRet.RefNumber Is Nothing Then nrow.PONumber = rcpRet.RefNumber.GetValue()
                If Not rcpRet.CustomerRef Is Nothing Then nrow.CustomerRef = rcpRet.CustomerRef.FullName.GetValue()
                If Not rcpRet.ClassRef Is Nothing Then nrow.ClassRef = rcpRet.ClassRef.FullName.GetValue()
                If Not rcpRet.RefNumber Is Nothing Then nrow.RefNumber = rcpRet.RefNumber.GetValue()
                If Not rcpRet.DueDate Is Nothing Then nrow.DueDate = rcpRet.DueDate.GetValue()

                Dim AmtDue As Decimal = 0
                nrow.AppliedAmt = CType(rcpRet.TotalAmount.GetValue(), String)
                nrow.OrigAmt = CDec(rcpRet.TotalAmount.GetValue)
                If Not rcpRet.PaymentMethodRef Is Nothing Then nrow.PaymentMethod = rcpRet.PaymentMethodRef.FullName.GetValue()

                If Not rcpRet.Memo Is Nothing Then nrow.Memo = rcpRet.Memo.GetValue()
                If Not rcpRet.ShipMethodRef Is Nothing Then nrow.ShipMethod = rcpRet.ShipMethodRef.FullName.GetValue()
                nrow.Status = "SUCCESS"
                nrow.ToBeEmailed = False
                nrow.ToBePrinted = False
                nrow.TranType = CType(AccountingDataTypes.SalesReceipt, String)
                posInvs.AddInvoiceRow(nrow)
            Next
            Return (posInvs)
        Catch ex As Exception
            ' The log entry names the filter and its value so a failing query can be identified,
            ' then the exception is rethrown unchanged to the caller.
            log.Error("Error getting invoices for " & filter & "value of :" & filtervalue, ex)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Sends one sales receipt to the company file and records the outcome on the caller's row.
    ''' Status becomes "Imported" with the new TxnID on success, or "Error" with the response's
    ''' StatusMessage on failure.
    ''' </summary>
    Public Overrides Sub AddSalesReceipt(ByRef salesReceipt As VelvoTix.CommonClasses.CommonTables.InvoiceRow, addresses As VelvoTix.CommonClasses.CommonTables.AddressDataTable, items As VelvoTix.CommonClasses.CommonTables.ItemLineDataTable, ByVal includevat As Boolean)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Try
            ' A missing session manager goes to the Else branch, which throws ConnectionFailure.
            ' That exception is caught below, logged and rethrown.
            If QBSessionMgr IsNot Nothing Then
                Dim QBRequestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                QBRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' The builder appends the SalesReceiptAdd to this request set. It must run before
                ' DoRequests, since the set is sent exactly as built.
                BuildSalesReceiptAddRq(QBRequestMsgSet, salesReceipt, addresses, items, includevat)
                log.Debug(QBRequestMsgSet.ToXMLString())
                Dim rcpMsgResponse As IMsgSetResponse = QBSessionMgr.DoRequests(QBRequestMsgSet)
                If rcpMsgResponse Is Nothing Then
                    salesReceipt.Status = "Error"
                    salesReceipt.StatusMsg = "QuickBooks failed to return a response."
                End If
                log.Debug(rcpMsgResponse.ToXMLString())

                Dim rcpResponseList As IResponseList = rcpMsgResponse.ResponseList
                If rcpResponseList Is Nothing Then
                    salesReceipt.Status = "Error"
                    salesReceipt.StatusMsg = "QuickBooks failed to return a response."
                End If

                ' The add was the only request, so the first response carries its result. A
                ' non-zero StatusCode means it was rejected, and its StatusMessage is copied to
                ' the row.
                If rcpResponseList.GetAt(0).StatusCode <> 0 Then
                    salesReceipt.Status = "Error"
                    salesReceipt.StatusMsg = rcpResponseList.GetAt(0).StatusMessage
                Else
                    salesReceipt.Status = "Imported"
                    Dim rcpResponseType As ENResponseType = rcpResponseList.GetAt(0).Type.GetValue
                    ' On success Detail holds the created receipt, and its TxnID is stored so
                    ' later calls can refer to the new transaction.
                    Dim rcpRetList As ISalesReceiptRet = rcpResponseList.GetAt(0).Detail
                    salesReceipt.TxnID = rcpRetList.TxnID.GetValue()
                    ' StatusMsg is cleared on success so no earlier error text remains on a row
                    ' now marked Imported.
                    salesReceipt.StatusMsg = ""
                End If
            Else
                ' ConnectionFailure is caught by the Catch below, logged under this method's name
                ' and rethrown to the caller.
                Throw New ConnectionFailure
            End If
            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Appends one SalesReceiptAdd request built from the row, optional address table and item
    ''' lines. Addresses come only from the table; no per-field address columns on the row are
    ''' applied here, unlike the invoice builder.
    ''' </summary>
    Private Sub BuildSalesReceiptAddRq(ByRef requestMsgSet As IMsgSetRequest, ByRef salesReceipt As VelvoTix.CommonClasses.CommonTables.InvoiceRow, ByVal addresses As VelvoTix.CommonClasses.CommonTables.AddressDataTable, ByVal items As VelvoTix.CommonClasses.CommonTables.ItemLineDataTable, ByVal iIncludeVAT As Boolean)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        ' A Nothing request set returns without appending, so the later send carries no receipt
        ' request.
        If requestMsgSet Is Nothing Then Exit Sub
        Dim salesReceiptAdd As ISalesReceiptAdd = requestMsgSet.AppendSalesReceiptAddRq()
        salesReceiptAdd.CustomerRef.FullName.SetValue(salesReceipt.CustomerRef)

        ' The row's ARAccount becomes the deposit account, matching how GetSalesReceipts stores
        ' DepositToAccountRef in ARAccount.
        If salesReceipt.ARAccount.ToString.Length > 0 Then salesReceiptAdd.DepositToAccountRef.FullName.SetValue(salesReceipt.ARAccount)
        If Not salesReceipt.IsNull("DueDate") Then salesReceiptAdd.DueDate.SetValue(salesReceipt.DueDate)
        If Not salesReceipt.IsNull("TxnDate") Then salesReceiptAdd.TxnDate.SetValue(salesReceipt.TxnDate)

        If salesReceipt.Memo.ToString.Length > 0 Then salesReceiptAdd.Memo.SetValue(salesReceipt.Memo)
        If salesReceipt.ClassRef.ToString.Length > 0 Then salesReceiptAdd.ClassRef.FullName.SetValue(salesReceipt.ClassRef)
        If salesReceipt.RefNumber.ToString.Length > 0 Then salesReceiptAdd.RefNumber.SetValue(salesReceipt.RefNumber)
        If salesReceipt.ShipMethod.ToString.Length > 0 Then salesReceiptAdd.ShipMethodRef.FullName.SetValue(salesReceipt.ShipMethod)
        ' Only True is written. A False flag leaves IsTaxIncluded unset.
        If iIncludeVAT Then salesReceiptAdd.IsTaxIncluded.SetValue(True)
        If salesReceipt.SalesTaxRef.ToString.Length > 0 Then salesReceiptAdd.ItemSalesTaxRef.FullName.SetValue(salesReceipt.SalesTaxRef)

        'filling payment method
        If Not String.IsNullOrEmpty(salesReceipt.PaymentMethod) Then salesReceiptAdd.PaymentMethodRef.FullName.SetValue(salesReceipt.PaymentMethod)

        'if this import is from Sales Order then the billing and shipping address would be empty. This should pick them up from the customer record.
        If Not IsNothing(addresses) Then
            ' Shipping and billing each use the first matching row of the address table, the same
            ' way the invoice builder does.
            Dim adrView As System.Data.DataView

            'filling shipping address
            adrView = New System.Data.DataView(addresses)
            ' With no wildcard, LIKE matches rows whose AddrType is Shipping. Addr1, City, State
            ' and PostalCode are then always sent, even when empty.
            adrView.RowFilter = "AddrType like 'Shipping'"
            If adrView.Count > 0 Then
                salesReceiptAdd.ShipAddress.Addr1.SetValue(adrView(0)("Addr1").ToString())
                salesReceiptAdd.ShipAddress.City.SetValue(adrView(0)("City").ToString())
                salesReceiptAdd.ShipAddress.State.SetValue(adrView(0)("State").ToString())
                salesReceiptAdd.ShipAddress.PostalCode.SetValue(adrView(0)("PostalCode").ToString())
                If adrView(0)("Addr2").ToString.Length > 0 Then salesReceiptAdd.ShipAddress.Addr2.SetValue(adrView(0)("Addr2").ToString())
                If adrView(0)("Addr3").ToString.Length > 0 Then salesReceiptAdd.ShipAddress.Addr3.SetValue(adrView(0)("Addr3").ToString())
                If adrView(0)("Country").ToString.Length > 0 Then salesReceiptAdd.ShipAddress.Country.SetValue(adrView(0)("Country"))
            End If

            'filling billing address
            adrView.RowFilter = "AddrType like 'Billing'"
            If adrView.Count > 0 Then
                salesReceiptAdd.BillAddress.Addr1.SetValue(adrView(0)("Addr1").ToString())
                salesReceiptAdd.BillAddress.City.SetValue(adrView(0)("City").ToString())
                salesReceiptAdd.BillAddress.State.SetValue(adrView(0)("State").ToString())
                salesReceiptAdd.BillAddress.PostalCode.SetValue(adrView(0)("PostalCode").ToString())
                If adrView(0)("Addr2").ToString.Length > 0 Then salesReceiptAdd.BillAddress.Addr2.SetValue(adrView(0)("Addr2").ToString())
                If adrView(0)("Addr3").ToString.Length > 0 Then salesReceiptAdd.BillAddress.Addr3.SetValue(adrView(0)("Addr3").ToString())
                If adrView(0)("Country").ToString.Length > 0 Then salesReceiptAdd.BillAddress.Country.SetValue(adrView(0)("Country").ToString())
            End If

        End If

        ' One receipt line is appended per item row, in table order. The GroupLine column decides
        ' whether it becomes a group line or an ordinary item line.
        Dim rcptAdd As IORSalesReceiptLineAdd
        Dim i As Integer
        For i = 0 To items.Count - 1
            ' A GroupLine of exactly "Y" makes an item-group line. It carries only the group
            ' reference, a positive quantity and a description; Amount, Rate, account, class and
            ' tax code are not sent for it.
            If items(i).GroupLine = "Y" Then
                rcptAdd = salesReceiptAdd.ORSalesReceiptLineAddList.Append
                rcptAdd.SalesReceiptLineGroupAdd.ItemGroupRef.FullName.SetValue(items(i).ItemRef)
                If items(i).Quantity > 0 Then rcptAdd.SalesReceiptLineGroupAdd.Quantity.SetValue(items(i).Quantity)
                If Not String.IsNullOrEmpty(items(i).Desc) Then rcptAdd.SalesReceiptLineGroupAdd.Desc.SetValue(items(i).Desc)

                If items(i).Quantity > 0 Then rcptAdd.SalesReceiptLineGroupAdd.Quantity.SetValue(items(i).Quantity)
            Else
                ' Ordinary lines always send ItemRef, so every non-group row needs an item name.
                ' There is no "LeaveBlank" handling here, unlike invoices.
                rcptAdd = salesReceiptAdd.ORSalesReceiptLineAddList.Append
                rcptAdd.SalesReceiptLineAdd.ItemRef.FullName.SetValue(items(i).ItemRef)
                Dim itemDbl As Double = 0
                ' A non-zero Amount wins over Rate and is rounded to two places, for example
                ' 19.999 becomes 20.00. Rate is used only when Amount is zero.
                If items(i).Amount <> 0 Then
                    itemDbl = CDbl(items(i).Amount.ToString())
                    rcptAdd.SalesReceiptLineAdd.Amount.SetValue(System.Math.Round(itemDbl, 2))
                ElseIf Not String.IsNullOrEmpty(items(i).Rate) Then
                    rcptAdd.SalesReceiptLineAdd.ORRatePriceLevel.Rate.SetValue(CDbl(items(i).Rate))
                End If
                ' Only positive quantities are sent, and they are passed unrounded, whereas
                ' invoice lines round to four places.
                If items(i).Quantity > 0 Then rcptAdd.SalesReceiptLineAdd.Quantity.SetValue(items(i).Quantity)

                If Not String.IsNullOrEmpty(items(i).AccountRef) Then rcptAdd.SalesReceiptLineAdd.OverrideItemAccountRef.FullName.SetValue(items(i).AccountRef)
                If Not String.IsNullOrEmpty(items(i).ClassRef) Then rcptAdd.SalesReceiptLineAdd.ClassRef.FullName.SetValue(items(i).ClassRef)
                If Not String.IsNullOrEmpty(items(i).SalesTaxRef) Then rcptAdd.SalesReceiptLineAdd.SalesTaxCodeRef.FullName.SetValue(items(i).SalesTaxRef)
                If Not String.IsNullOrEmpty(items(i).Desc) Then rcptAdd.SalesReceiptLineAdd.Desc.SetValue(items(i).Desc)
                If items(i).Quantity > 0 Then rcptAdd.SalesReceiptLineAdd.Quantity.SetValue(items(i).Quantity)
                ' Other1 and Other2 are custom line fields, sent only when non-empty.
                If Not String.IsNullOrEmpty(items(i).Other_1) Then rcptAdd.SalesReceiptLineAdd.Other1.SetValue(items(i).Other_1)
                If Not String.IsNullOrEmpty(items(i).Other_2) Then rcptAdd.SalesReceiptLineAdd.Other2.SetValue(items(i).Other_2)
            End If
        Next

        log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub
#End Region

#Region "Sales - Credit Memo"
    ''' <summary>
    ''' Sends one customer credit from the row and its item lines, then records the outcome on the
    ''' caller's row. The row becomes "Imported" or "Error" with the first response's StatusMessage;
    ''' no TxnID is stored back.
    ''' </summary>
    Public Overrides Sub AddCustomerCredit(ByRef credit As VelvoTix.CommonClasses.CommonTables.InvoiceRow, items As VelvoTix.CommonClasses.CommonTables.ItemLineDataTable)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Try
            If QBSessionMgr IsNot Nothing Then
                Dim QBRequestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                QBRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' The credit request is built by BuildCustCreditAddRq with no address table and
                ' VAT inclusion off, so addresses and tax-included pricing are never supplied from
                ' this path.
                BuildCustCreditAddRq(QBRequestMsgSet, credit, Nothing, items, False)

                log.Debug(QBRequestMsgSet.ToXMLString())
                Dim MsgResponse As IMsgSetResponse = QBSessionMgr.DoRequests(QBRequestMsgSet)
                If MsgResponse Is Nothing Then
                    credit.Status = "Error"
                    credit.StatusMsg = "QuickBooks failed to return a response."
                End If
                log.Debug(MsgResponse.ToXMLString())

                Dim QBResponseList As IResponseList = MsgResponse.ResponseList
                If QBResponseList Is Nothing Then
                    credit.Status = "Error"
                    credit.StatusMsg = "QuickBooks failed to return a response."
                End If

                ' The credit add is the only request in the set, so the first response's
                ' StatusCode decides success. Non-zero copies the message onto the row.
                If QBResponseList.GetAt(0).StatusCode <> 0 Then
                    credit.Status = "Error"
                    credit.StatusMsg = QBResponseList.GetAt(0).StatusMessage
                Else
                    credit.Status = "Imported"
                    credit.StatusMsg = ""
                End If
            Else
                ' A missing session manager throws ConnectionFailure. The Catch below logs it
                ' under this method's name and rethrows it.
                Throw New ConnectionFailure
            End If
            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try
    End Sub
#End Region

End Class
