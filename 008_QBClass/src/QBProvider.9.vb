' Reads invoices and sales orders from QuickBooks through the QBFC session held by QBProvider, and
' adds new invoices. Each query method gets a request set from GetLatestMsgSetRequest and appends
' one query. It narrows the query with filters and a list of returned fields, then sends it with
' QBSessionMgr.DoRequests. Each returned record is copied into a row of a
' CommonTables.InvoiceDataTable, and an empty table comes back when QuickBooks returns no response
' list or no detail. AddInvoice follows the same send-and-read path but writes the outcome, status
' text and new TxnID back into the caller's row, and every method needs QBSessionMgr set before it
' is called.
Imports AcctingBaseClass.AcctSoftCommon
Imports VelvoTix.CommonClasses
Imports QBFC13Lib
Imports System.Reflection


Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass


    ''' <summary>
    ''' Returns unpaid invoices, optionally narrowed by customer or by reference number. Filter
    ''' names are matched case-sensitively, and any other filter text leaves only the unpaid
    ''' condition in place.
    ''' </summary>
    Public Overrides Function GetInvoices(filter As String, filtervalue As String) As CommonTables.InvoiceDataTable
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Try
            Dim tmpInvoiceTable As CommonTables.InvoiceDataTable
            tmpInvoiceTable = New CommonTables.InvoiceDataTable
            ' A session must already be open; without one, the exception is raised inside the Try,
            ' so it is logged and rethrown like any other failure.
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Bill Retrieval")
            End If
            Dim qbmMsgs As IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue tells QuickBooks to keep processing later requests in the set if one
            ' fails, so a failure shows up as a status in the response rather than aborting the
            ' whole set.
            qbmMsgs.Attributes.OnError = ENRqOnError.roeContinue

            ' Add the request to the message set request.
            Dim InvoiceQueryRq As IInvoiceQuery = qbmMsgs.AppendInvoiceQueryRq()
            ' Line items and linked transactions are left out, so the response carries only the
            ' header fields that an InvoiceRow needs.
            InvoiceQueryRq.IncludeLineItems.SetValue(False)
            InvoiceQueryRq.IncludeLinkedTxns.SetValue(False)
            ' IncludeRetElementList limits the returned elements to those named here. Any field
            ' not added comes back absent, which is why the mapping loop checks the optional ones
            ' before reading them.
            InvoiceQueryRq.IncludeRetElementList.Add("CustomerRef")
            InvoiceQueryRq.IncludeRetElementList.Add("ClassRef")
            InvoiceQueryRq.IncludeRetElementList.Add("ARAccountRef")
            InvoiceQueryRq.IncludeRetElementList.Add("TxnDate")
            InvoiceQueryRq.IncludeRetElementList.Add("PONumber")
            InvoiceQueryRq.IncludeRetElementList.Add("Memo")
            InvoiceQueryRq.IncludeRetElementList.Add("IsPaid")
            InvoiceQueryRq.IncludeRetElementList.Add("BalanceRemaining")
            InvoiceQueryRq.IncludeRetElementList.Add("DueDate")
            InvoiceQueryRq.IncludeRetElementList.Add("AppliedAmount")
            InvoiceQueryRq.IncludeRetElementList.Add("ShipMethodRef")
            InvoiceQueryRq.IncludeRetElementList.Add("TxnID")
            InvoiceQueryRq.IncludeRetElementList.Add("RefNumber")
            ' FullNameWithChildren matches the customer and its sub-customers; for example a
            ' filtervalue of "Smith" also returns invoices of "Smith:Job1".
            If filter.Equals("Customer") Then
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(filtervalue)
            ElseIf filter.Equals("RefNumber") Then
                ' mcContains makes this a substring match, so a value of "10" returns invoices
                ' numbered 10, 1010 or 2105.
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcContains)
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(filtervalue)
            End If
            ' This is set after the filter branch, so unpaid-only applies whichever filter was
            ' chosen.
            InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(ENPaidStatus.psNotPaidOnly)
            ' The request XML is logged before sending, so the exact query can be compared with
            ' the response XML logged below.
            log.Debug(qbmMsgs.ToXMLString)
            Dim qbmResponseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(qbmMsgs)

            ' With no response list there is nothing to map, so the caller gets an empty table
            ' rather than an exception.
            If qbmResponseMsgSet.ResponseList Is Nothing Then Return tmpInvoiceTable
            log.Debug(qbmResponseMsgSet.ToXMLString)
            ' The first response pairs with the first request in the set, here the invoice query,
            ' and its Detail is cast to the invoice list.
            Dim qbmResponse As IResponse = qbmResponseMsgSet.ResponseList.GetAt(0)
            Dim qbmInvoiceRetList As IInvoiceRetList = qbmResponse.Detail
            ' Detail is Nothing when the query matched no invoices, which again yields an empty
            ' table.
            If qbmInvoiceRetList Is Nothing Then Return tmpInvoiceTable
            Dim x As Integer = 0
            Dim tmpInvoice As IInvoiceRet
            Dim overdueamount As Decimal

            ' Each returned invoice becomes one new row, which is added to the table only after
            ' all its columns are set.
            For x = 0 To qbmInvoiceRetList.Count - 1

                tmpInvoice = qbmInvoiceRetList.GetAt(x)
                Dim tmpInvoiceRow As CommonTables.InvoiceRow
                tmpInvoiceRow = tmpInvoiceTable.NewInvoiceRow
                ' TxnID and TxnDate are read directly, with no Nothing check, unlike the optional
                ' fields that follow.
                tmpInvoiceRow.TxnID = tmpInvoice.TxnID.GetValue
                If (tmpInvoice.ARAccountRef IsNot Nothing) Then
                    tmpInvoiceRow.ARAccount = tmpInvoice.ARAccountRef.FullName.GetValue
                End If
                tmpInvoiceRow.TxnDate = tmpInvoice.TxnDate.GetValue
                If (tmpInvoice.PONumber IsNot Nothing) Then
                    tmpInvoiceRow.PONumber = tmpInvoice.PONumber.GetValue
                End If
                If (tmpInvoice.CustomerRef IsNot Nothing) Then
                    tmpInvoiceRow.CustomerRef = tmpInvoice.CustomerRef.FullName.GetValue
                    ' Customer and CustomerRef both receive the customer's full name.
                    tmpInvoiceRow.Customer = tmpInvoice.CustomerRef.FullName.GetValue
                End If
                If (tmpInvoice.ClassRef IsNot Nothing) Then
                    tmpInvoiceRow.ClassRef = tmpInvoice.ClassRef.FullName.GetValue
                End If
                If (tmpInvoice.RefNumber IsNot Nothing) Then
                    tmpInvoiceRow.RefNumber = tmpInvoice.RefNumber.GetValue
                End If
                If (tmpInvoice.DueDate IsNot Nothing) Then
                    tmpInvoiceRow.DueDate = tmpInvoice.DueDate.GetValue
                End If

                ' BalanceRemaining becomes DueAmt, and OrigAmt is rebuilt from it as the balance
                ' minus AppliedAmt. AppliedAmt is parsed back from the row as a Decimal under the
                ' current culture; for example a balance of 60.00 and an applied amount of -40.00
                ' give an OrigAmt of 100.00.
                overdueamount = tmpInvoice.BalanceRemaining.GetValue
                tmpInvoiceRow.AppliedAmt = tmpInvoice.AppliedAmount.GetValue
                tmpInvoiceRow.OrigAmt = overdueamount - Decimal.Parse(tmpInvoiceRow.AppliedAmt)
                tmpInvoiceRow.DueAmt = overdueamount
                If (tmpInvoice.Memo IsNot Nothing) Then
                    tmpInvoiceRow.Memo = tmpInvoice.Memo.GetValue
                End If
                If (tmpInvoice.ShipMethodRef IsNot Nothing) Then
                    tmpInvoiceRow.ShipMethod = tmpInvoice.ShipMethodRef.FullName.GetValue
                End If
                ' Every mapped row is marked SUCCESS and typed as an invoice, with both the print
                ' and email flags cleared.
                tmpInvoiceRow.Status = "SUCCESS"
                tmpInvoiceRow.TranType = "Invoice"
                tmpInvoiceRow.ToBePrinted = False
                tmpInvoiceRow.ToBeEmailed = False
                tmpInvoiceTable.AddInvoiceRow(tmpInvoiceRow)

            Next x
            Return tmpInvoiceTable
        Catch ex As Exception
            ' The filter name and its value go into the log so a failing query can be reproduced,
            ' and the exception is then rethrown to the caller.
            log.Error("Error getting invoices for " + filter + "value of :" + filtervalue, ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns invoices whose transaction date lies from startdate through enddate, of any paid
    ''' status unless filter is "nonpaid". Alternatively the results can be narrowed by customer or
    ''' by reference number.
    ''' </summary>
    Public Overrides Function GetInvoices(filter As String, filtervalue As String, startdate As Date, enddate As Date) As CommonTables.InvoiceDataTable
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Try
            Dim tmpInvoiceTable As CommonTables.InvoiceDataTable
            tmpInvoiceTable = New CommonTables.InvoiceDataTable


            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Bill Retrieval")
            End If
            Dim qbmMsgs As IMsgSetRequest = GetLatestMsgSetRequest()

            qbmMsgs.Attributes.OnError = ENRqOnError.roeContinue
            ' Add the request to the message set request.
            Dim InvoiceQueryRq As IInvoiceQuery = qbmMsgs.AppendInvoiceQueryRq()

            ' psAll is set first so that the "nonpaid" branch below can replace it. Moving this
            ' line after the branch would undo that filter.
            InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(ENPaidStatus.psAll)
            InvoiceQueryRq.IncludeLineItems.SetValue(False)
            InvoiceQueryRq.IncludeLinkedTxns.SetValue(False)

            InvoiceQueryRq.IncludeRetElementList.Add("TxnID")
            InvoiceQueryRq.IncludeRetElementList.Add("CustomerRef")
            InvoiceQueryRq.IncludeRetElementList.Add("ClassRef")
            InvoiceQueryRq.IncludeRetElementList.Add("ARAccountRef")
            InvoiceQueryRq.IncludeRetElementList.Add("TxnDate")
            InvoiceQueryRq.IncludeRetElementList.Add("PONumber")
            InvoiceQueryRq.IncludeRetElementList.Add("Memo")
            InvoiceQueryRq.IncludeRetElementList.Add("IsPaid")
            InvoiceQueryRq.IncludeRetElementList.Add("BalanceRemaining")
            InvoiceQueryRq.IncludeRetElementList.Add("DueDate")
            InvoiceQueryRq.IncludeRetElementList.Add("AppliedAmount")
            InvoiceQueryRq.IncludeRetElementList.Add("ShipMethodRef")
            InvoiceQueryRq.IncludeRetElementList.Add("RefNumber")
            ' Only one of the three filters can apply per call, because they are tested in an
            ' else-if chain on the exact, case-sensitive name.
            If filter.Equals("Customer") Then
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(filtervalue)
            ElseIf filter.Equals("RefNumber") Then
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcContains)
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(filtervalue)

            ElseIf filter.Equals("nonpaid") Then
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(ENPaidStatus.psNotPaidOnly)
            End If
            ' The transaction date range is applied on every call, whatever filter was chosen,
            ' with both ends taken from the arguments.
            InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startdate)
            InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(enddate)

            log.Debug(qbmMsgs.ToXMLString)
            ' The request XML was logged just above, so a failed or empty result can be traced
            ' back to the exact query sent.
            Dim qbmResponseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(qbmMsgs)

            If qbmResponseMsgSet.ResponseList Is Nothing Then Return tmpInvoiceTable
            log.Debug(qbmResponseMsgSet.ToXMLString)
            ' The first response is read as the invoice list for the single query appended above.
            Dim qbmResponse As IResponse = qbmResponseMsgSet.ResponseList.GetAt(0)
            Dim qbmInvoiceRetList As IInvoiceRetList = qbmResponse.Detail
            If qbmInvoiceRetList Is Nothing Then Return tmpInvoiceTable
            Dim x As Integer = 0
            Dim tmpInvoice As IInvoiceRet
            Dim overdueamount As Decimal

            For x = 0 To qbmInvoiceRetList.Count - 1
                tmpInvoice = qbmInvoiceRetList.GetAt(x)
                Dim tmpInvoiceRow As CommonTables.InvoiceRow
                tmpInvoiceRow = tmpInvoiceTable.NewInvoiceRow
                tmpInvoiceRow.TxnID = tmpInvoice.TxnID.GetValue
                ' ARAccountRef is read here without the Nothing check that the first overload
                ' uses.
                tmpInvoiceRow.ARAccount = tmpInvoice.ARAccountRef.FullName.GetValue
                tmpInvoiceRow.TxnDate = tmpInvoice.TxnDate.GetValue
                If (tmpInvoice.PONumber IsNot Nothing) Then
                    tmpInvoiceRow.PONumber = tmpInvoice.PONumber.GetValue
                End If
                If (tmpInvoice.CustomerRef IsNot Nothing) Then
                    tmpInvoiceRow.CustomerRef = tmpInvoice.CustomerRef.FullName.GetValue
                    ' Customer is copied from the CustomerRef value just set, so both columns hold
                    ' the same full name.
                    tmpInvoiceRow.Customer = tmpInvoiceRow.CustomerRef
                End If

                If (tmpInvoice.ClassRef IsNot Nothing) Then
                    tmpInvoiceRow.ClassRef = tmpInvoice.ClassRef.FullName.GetValue
                End If
                If (tmpInvoice.RefNumber IsNot Nothing) Then
                    tmpInvoiceRow.RefNumber = tmpInvoice.RefNumber.GetValue
                End If
                If (tmpInvoice.DueDate IsNot Nothing) Then
                    tmpInvoiceRow.DueDate = tmpInvoice.DueDate.GetValue
                End If

                ' This uses the same derivation as the unpaid query: DueAmt is the remaining
                ' balance, and OrigAmt is the balance minus the parsed applied amount.
                overdueamount = tmpInvoice.BalanceRemaining.GetValue
                tmpInvoiceRow.AppliedAmt = tmpInvoice.AppliedAmount.GetValue
                tmpInvoiceRow.OrigAmt = overdueamount - Decimal.Parse(tmpInvoiceRow.AppliedAmt)
                tmpInvoiceRow.DueAmt = overdueamount
                If (tmpInvoice.Memo IsNot Nothing) Then
                    tmpInvoiceRow.Memo = tmpInvoice.Memo.GetValue
                End If
                If (tmpInvoice.ShipMethodRef IsNot Nothing) Then
                    tmpInvoiceRow.ShipMethod = tmpInvoice.ShipMethodRef.FullName.GetValue
                End If
                tmpInvoiceRow.Status = "SUCCESS"
                tmpInvoiceRow.ToBeEmailed = False
                tmpInvoiceRow.ToBePrinted = False
                ' InvoiceTypes.Invoice.ToString yields the enum member name, the text "Invoice",
                ' which matches the literal used in the first overload.
                tmpInvoiceRow.TranType = InvoiceTypes.Invoice.ToString
                tmpInvoiceTable.AddInvoiceRow(tmpInvoiceRow)
            Next x
            Return tmpInvoiceTable
        Catch ex As Exception
            ' The filter and value are logged with the exception before it is rethrown.
            log.Error("Error getting invoices for " + filter + "value of :" + filtervalue, ex)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns unpaid invoices for one customer and its sub-customers, or for all customers when
    ''' iCustomer is Nothing or empty.
    ''' </summary>
    Public Overrides Function GetInvoices(iCustomer As String) As CommonTables.InvoiceDataTable
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Try
            Dim tmpInvoiceTable As CommonTables.InvoiceDataTable
            tmpInvoiceTable = New CommonTables.InvoiceDataTable
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Bill Retrieval")
            End If
            Dim qbmMsgs As IMsgSetRequest = GetLatestMsgSetRequest()
            qbmMsgs.Attributes.OnError = ENRqOnError.roeContinue

            ' Add the request to the message set request.
            Dim InvoiceQueryRq As IInvoiceQuery = qbmMsgs.AppendInvoiceQueryRq()

            InvoiceQueryRq.IncludeLineItems.SetValue(False)
            InvoiceQueryRq.IncludeLinkedTxns.SetValue(False)

            ' RefNumber is not in this element list, unlike in the other invoice queries, so the
            ' RefNumber check in the loop normally finds it absent and the row keeps no reference
            ' number.
            InvoiceQueryRq.IncludeRetElementList.Add("TxnID")
            InvoiceQueryRq.IncludeRetElementList.Add("CustomerRef")
            InvoiceQueryRq.IncludeRetElementList.Add("ClassRef")
            InvoiceQueryRq.IncludeRetElementList.Add("ARAccountRef")
            InvoiceQueryRq.IncludeRetElementList.Add("TxnDate")
            InvoiceQueryRq.IncludeRetElementList.Add("PONumber")
            InvoiceQueryRq.IncludeRetElementList.Add("Memo")
            InvoiceQueryRq.IncludeRetElementList.Add("IsPaid")
            InvoiceQueryRq.IncludeRetElementList.Add("BalanceRemaining")
            InvoiceQueryRq.IncludeRetElementList.Add("DueDate")
            InvoiceQueryRq.IncludeRetElementList.Add("AppliedAmount")
            InvoiceQueryRq.IncludeRetElementList.Add("ShipMethodRef")
            ' An empty or Nothing customer skips the entity filter, so the query covers every
            ' customer's unpaid invoices.
            If Not String.IsNullOrEmpty(iCustomer) Then
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(iCustomer)
            End If
            InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(ENPaidStatus.psNotPaidOnly)

            log.Debug(qbmMsgs.ToXMLString)
            Dim qbmResponseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(qbmMsgs)

            If qbmResponseMsgSet.ResponseList Is Nothing Then Return tmpInvoiceTable
            log.Debug(qbmResponseMsgSet.ToXMLString)
            Dim qbmResponse As IResponse = qbmResponseMsgSet.ResponseList.GetAt(0)
            Dim qbmInvoiceRetList As IInvoiceRetList = qbmResponse.Detail
            If qbmInvoiceRetList Is Nothing Then Return tmpInvoiceTable
            Dim x As Integer = 0
            Dim tmpInvoice As IInvoiceRet
            Dim overdueamount As Decimal

            For x = 0 To qbmInvoiceRetList.Count - 1
                tmpInvoice = qbmInvoiceRetList.GetAt(x)
                Dim tmpInvoiceRow As CommonTables.InvoiceRow
                tmpInvoiceRow = tmpInvoiceTable.NewInvoiceRow
                tmpInvoiceRow.TxnID = tmpInvoice.TxnID.GetValue
                tmpInvoiceRow.ARAccount = tmpInvoice.ARAccountRef.FullName.GetValue
                tmpInvoiceRow.TxnDate = tmpInvoice.TxnDate.GetValue
                If Not tmpInvoice.PONumber Is Nothing Then
                    tmpInvoiceRow.PONumber = tmpInvoice.PONumber.GetValue
                End If
                ' Only CustomerRef is filled here; the Customer column is left unset, unlike in
                ' the other two invoice methods.
                If Not tmpInvoice.CustomerRef Is Nothing Then
                    tmpInvoiceRow.CustomerRef = tmpInvoice.CustomerRef.FullName.GetValue
                End If
                If Not tmpInvoice.ClassRef Is Nothing Then
                    tmpInvoiceRow.ClassRef = tmpInvoice.ClassRef.FullName.GetValue
                End If
                If Not tmpInvoice.RefNumber Is Nothing Then
                    tmpInvoiceRow.RefNumber = tmpInvoice.RefNumber.GetValue
                End If
                If Not tmpInvoice.DueDate Is Nothing Then
                    tmpInvoiceRow.DueDate = tmpInvoice.DueDate.GetValue
                End If

                ' DueAmt is the remaining balance, and OrigAmt is that balance minus the applied
                ' amount parsed back from the row.
                overdueamount = tmpInvoice.BalanceRemaining.GetValue
                tmpInvoiceRow.AppliedAmt = tmpInvoice.AppliedAmount.GetValue
                tmpInvoiceRow.OrigAmt = overdueamount - Decimal.Parse(tmpInvoiceRow.AppliedAmt)
                tmpInvoiceRow.DueAmt = overdueamount
                If (tmpInvoice.Memo IsNot Nothing) Then
                    tmpInvoiceRow.Memo = tmpInvoice.Memo.GetValue
                End If
                If (tmpInvoice.ShipMethodRef IsNot Nothing) Then
                    tmpInvoiceRow.ShipMethod = tmpInvoice.ShipMethodRef.FullName.GetValue
                End If
                tmpInvoiceRow.Status = "SUCCESS"
                tmpInvoiceRow.ToBePrinted = False
                tmpInvoiceRow.ToBeEmailed = False
                tmpInvoiceRow.TranType = InvoiceTypes.Invoice.ToString
                tmpInvoiceTable.AddInvoiceRow(tmpInvoiceRow)
            Next x
            Return tmpInvoiceTable
        Catch ex As Exception
            ' The customer name is logged with the exception before it is rethrown.
            log.Error("Error getting invoices for customer: " + iCustomer, ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns sales orders mapped into invoice rows. They are filtered by pairs of names and
    ''' values taken from the same index in the two arrays.
    ''' </summary>
    Public Overrides Function GetSalesOrders(filters As String(), filtervalues As String()) As CommonTables.InvoiceDataTable
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Try
            Dim tmpInvoiceTable As CommonTables.InvoiceDataTable
            tmpInvoiceTable = New CommonTables.InvoiceDataTable


            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Sales Order Retrieval")
            End If
            Dim qbmMsgs As IMsgSetRequest = GetLatestMsgSetRequest()

            qbmMsgs.Attributes.OnError = ENRqOnError.roeContinue
            ' Add the request to the message set request.
            Dim SalesOrderQueryRq As ISalesOrderQuery = qbmMsgs.AppendSalesOrderQueryRq()

            SalesOrderQueryRq.IncludeLineItems.SetValue(False)
            SalesOrderQueryRq.IncludeLinkedTxns.SetValue(False)
            ' Names are compared after ToLower, so "Customer" and "customer" both match.
            ' filtervalues must have at least as many entries as filters, and a repeated name
            ' overwrites the earlier value, since SetValue replaces it.
            For i = 0 To filters.Length - 1
                If filters(i).ToLower.Equals("customer") Then
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(filtervalues(i))
                ElseIf filters(i).ToLower.Equals("refnumber") Then
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcContains)
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(filtervalues(i))

                ElseIf filters(i).ToLower.Equals("startdate") Then
                    ' CDate converts the text under the current culture. Text it cannot read
                    ' raises an exception, which the Catch logs and rethrows.
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(CDate(filtervalues(i)))
                ElseIf filters(i).ToLower.Equals("enddate") Then
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(CDate(filtervalues(i)))
                End If
            Next
            log.Debug(qbmMsgs.ToXMLString)
            Dim qbmResponseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(qbmMsgs)

            If qbmResponseMsgSet.ResponseList Is Nothing Then Return tmpInvoiceTable
            log.Debug(qbmResponseMsgSet.ToXMLString)
            Dim qbmResponse As IResponse = qbmResponseMsgSet.ResponseList.GetAt(0)
            ' Detail is cast to the sales order list, and Nothing means no matches, which returns
            ' the empty table.
            Dim qbmSalesOrderRetList As ISalesOrderRetList = qbmResponse.Detail
            If qbmSalesOrderRetList Is Nothing Then Return tmpInvoiceTable
            Dim x As Integer = 0
            Dim tmpSalesOrder As ISalesOrderRet
            Dim overdueamount As Decimal
            ' Discount is not assigned anywhere in this method, so it stays 0 and OrigAmt below
            ' equals the total.
            Dim Discount As Decimal

            ' Each returned sales order becomes one row in the same invoice table type.
            For x = 0 To qbmSalesOrderRetList.Count - 1
                tmpSalesOrder = qbmSalesOrderRetList.GetAt(x)
                Dim tmpInvoiceRow As CommonTables.InvoiceRow
                tmpInvoiceRow = tmpInvoiceTable.NewInvoiceRow
                ' Unlike the invoice mappings, every field here, including TxnID and TxnDate, is
                ' checked for Nothing before it is read.
                If (tmpSalesOrder.TxnID IsNot Nothing) Then
                    tmpInvoiceRow.TxnID = tmpSalesOrder.TxnID.GetValue
                End If
                If (tmpSalesOrder.TxnDate IsNot Nothing) Then
                    tmpInvoiceRow.TxnDate = tmpSalesOrder.TxnDate.GetValue
                End If
                If (tmpSalesOrder.PONumber IsNot Nothing) Then
                    tmpInvoiceRow.PONumber = tmpSalesOrder.PONumber.GetValue
                End If
                If (tmpSalesOrder.CustomerRef IsNot Nothing) Then
                    tmpInvoiceRow.CustomerRef = tmpSalesOrder.CustomerRef.FullName.GetValue
                    tmpInvoiceRow.Customer = tmpSalesOrder.CustomerRef.FullName.GetValue
                End If
                If (tmpSalesOrder.ClassRef IsNot Nothing) Then
                    tmpInvoiceRow.ClassRef = tmpSalesOrder.ClassRef.FullName.GetValue
                End If
                If (tmpSalesOrder.RefNumber IsNot Nothing) Then
                    tmpInvoiceRow.RefNumber = tmpSalesOrder.RefNumber.GetValue
                End If
                If (tmpSalesOrder.DueDate IsNot Nothing) Then
                    tmpInvoiceRow.DueDate = tmpSalesOrder.DueDate.GetValue
                End If
                ' AppliedAmt is 0, DueAmt is TotalAmount, and OrigAmt is TotalAmount minus
                ' Discount, so a total of 250.00 gives 250.00 in both. When there is no total, the
                ' three amount columns stay unset for that row.
                If (tmpSalesOrder.TotalAmount IsNot Nothing) Then
                    overdueamount = tmpSalesOrder.TotalAmount.GetValue
                    tmpInvoiceRow.AppliedAmt = 0
                    tmpInvoiceRow.OrigAmt = overdueamount - Discount
                    tmpInvoiceRow.DueAmt = overdueamount
                End If

                If (tmpSalesOrder.Memo IsNot Nothing) Then
                    tmpInvoiceRow.Memo = tmpSalesOrder.Memo.GetValue
                End If
                If (tmpSalesOrder.ShipMethodRef IsNot Nothing) Then
                    tmpInvoiceRow.ShipMethod = tmpSalesOrder.ShipMethodRef.FullName.GetValue
                End If
                ' The shipping address parts are copied one by one, each only when present, into
                ' the address line, city, postal code, state and country columns.
                If (tmpSalesOrder.ShipAddress IsNot Nothing) Then
                    If (tmpSalesOrder.ShipAddress.Addr1 IsNot Nothing) Then
                        tmpInvoiceRow.ShipAddr1 = tmpSalesOrder.ShipAddress.Addr1.GetValue
                    End If
                    If (tmpSalesOrder.ShipAddress.Addr2 IsNot Nothing) Then
                        tmpInvoiceRow.ShipAddr2 = tmpSalesOrder.ShipAddress.Addr2.GetValue
                    End If
                    If (tmpSalesOrder.ShipAddress.Addr3 IsNot Nothing) Then
                        tmpInvoiceRow.ShipAddr3 = tmpSalesOrder.ShipAddress.Addr3.GetValue
                    End If
                    If (tmpSalesOrder.ShipAddress.City IsNot Nothing) Then
                        tmpInvoiceRow.ShipCity = tmpSalesOrder.ShipAddress.City.GetValue
                    End If
                    If (tmpSalesOrder.ShipAddress.PostalCode IsNot Nothing) Then
                        tmpInvoiceRow.ShipPostalCode = tmpSalesOrder.ShipAddress.PostalCode.GetValue
                    End If
                    If (tmpSalesOrder.ShipAddress.State IsNot Nothing) Then
                        tmpInvoiceRow.ShipState = tmpSalesOrder.ShipAddress.State.GetValue
                    End If
                    If (tmpSalesOrder.ShipAddress.Country IsNot Nothing) Then
                        tmpInvoiceRow.ShipCountry = tmpSalesOrder.ShipAddress.Country.GetValue
                    End If
                End If
                tmpInvoiceRow.Status = "SUCCESS"
                ' TranType is the literal "Sales Order", which lets callers tell these rows apart
                ' from invoice rows in the shared table type.
                tmpInvoiceRow.TranType = "Sales Order"
                tmpInvoiceRow.ToBePrinted = False
                tmpInvoiceRow.ToBeEmailed = False
                tmpInvoiceTable.AddInvoiceRow(tmpInvoiceRow)
            Next x
            Return tmpInvoiceTable
        Catch ex As Exception
            ' Both arrays are joined with commas in the log message so the full filter set is
            ' recorded.
            log.Error("Error getting invoices for " + String.Join(",", filters) + "value of :" + String.Join(",", filtervalues), ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sends one new invoice to QuickBooks and records the outcome on the caller's row, which is
    ''' passed ByRef. Status becomes "Imported" with the new TxnID, or "Error" with a message.
    ''' </summary>
    Public Overrides Sub AddInvoice(ByRef invoice As CommonTables.InvoiceRow, addresses As CommonTables.AddressDataTable, items As CommonTables.ItemLineDataTable, includevat As Boolean)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name)
        Try
            Dim qbmMsgSetResponse As IMsgSetResponse
            Dim qbmResponseList As IResponseList
            Dim qbmResponse As IResponse
            Dim qbRoleType As ENResponseType
            Dim qbInvoiceRet As IInvoiceRet
            ' Without a session, a ConnectionFailure is thrown, which the Catch below logs and
            ' rethrows.
            If (QBSessionMgr IsNot Nothing) Then
                Dim InvmsgsetRq As IMsgSetRequest = GetLatestMsgSetRequest()

                InvmsgsetRq.Attributes.OnError = ENRqOnError.roeContinue
                ' BuildInvoiceAddRq appends the add request to the set from the invoice row, its
                ' addresses, its line items and the includevat flag. The response is read at index
                ' 0 below, matching this request.
                BuildInvoiceAddRq(InvmsgsetRq, invoice, addresses, items, includevat)
                log.Debug(InvmsgsetRq.ToXMLString)
                qbmMsgSetResponse = QBSessionMgr.DoRequests(InvmsgsetRq)
                If (qbmMsgSetResponse Is Nothing) Then
                    invoice.Status = "Error"
                    invoice.StatusMsg = "QuickBooks failed to return a response."
                End If
                log.Debug(qbmMsgSetResponse.ToXMLString)
                qbmResponseList = qbmMsgSetResponse.ResponseList
                If (qbmResponseList Is Nothing) Then
                    invoice.Status = "Error"
                    invoice.StatusMsg = "QuickBooks failed to return a response."
                End If

                qbmResponse = qbmResponseList.GetAt(0)
                ' A nonzero StatusCode puts QuickBooks' own StatusMessage on the row. For code 0,
                ' Detail is the created invoice, whose TxnID is stored, and StatusMsg is cleared
                ' so the row no longer carries an earlier error text.
                If (qbmResponse.StatusCode <> 0) Then
                    invoice.Status = "Error"
                    invoice.StatusMsg = qbmResponse.StatusMessage
                Else
                    invoice.Status = "Imported"
                    qbRoleType = CType(qbmResponse.Type.GetValue, ENResponseType)
                    qbInvoiceRet = qbmResponse.Detail
                    invoice.TxnID = qbInvoiceRet.TxnID.GetValue
                    invoice.StatusMsg = ""
                End If
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name)
            Else
                Throw New ConnectionFailure
            End If
        Catch ex As Exception
            ' Only the method name is logged with the exception before it is rethrown.
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try

    End Sub

End Class
