Option Strict Off

''' <summary>
''' The row API of the transaction review screens: fmJournalEntry (journal entries), fmReviewBill
''' (bills and vendor credits), fmPurchaseOrder (purchase orders) and fmStatement (checks, deposits,
''' credit card charges and credits). A screen's row names its columns by the request's field paths
''' ("VendorRef.FullName", "TxnDate", ...). Each add moves the row into the typed rows that the
''' request builders take (JournalEntryRow, BillsRow, BankTransactionsRow), sends the request and
''' writes the outcome on the row: Status "Imported", or "Error" with the company's message in
''' StatusMessage. The Has... queries look a transaction up by its reference number.
''' </summary>
Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass

#Region "Journal entries"

    ''' <summary>The screen's line columns that the typed journal line holds, for BuildJournalEntryAddRq.</summary>
    Private Shared ReadOnly JournalLineColumns As String(,) = {
        {"AccountRef.FullName", "AccountRef"}, {"DebitAmount", "DebitAmount"}, {"CreditAmount", "CreditAmount"}, {"Memo", "Memo"},
        {"EntityRef.FullName", "EntityRef"}, {"ClassRef.FullName", "ClassRef"}, {"CustomerRef.FullName", "CustomerRef"}, {"IsBillable", "Billable"}}

    Public Overrides Function HasJournalEntry(Row As DataRow) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendJournalEntryQueryRq().ORTxnQuery.RefNumberList.Add(Row("RefNumber").ToString())
        Return HasAnswer(requestMsgSet)
    End Function

    ''' <summary>
    ''' Adds the one journal entry whose lines the view holds (the screen filters it to one
    ''' RefNumber); its reference number and date are read from the first line. A line with a debit
    ''' amount becomes a debit line, any other a credit line. False, with the company's message, when
    ''' the entry is refused.
    ''' </summary>
    Public Overrides Function AddJournalEntry(ByRef journalEntries As DataView, ByRef message As String) As Boolean
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim entries As New VelvoTix.CommonClasses.CommonTables.JournalEntryDataTable
        Dim entry As VelvoTix.CommonClasses.CommonTables.JournalEntryRow = entries.NewJournalEntryRow()
        Dim first As DataRow = journalEntries(0).Row
        entry.RefNumber = RowText(first, "RefNumber")
        entry.TxnDate = If(RowText(first, "TxnDate").Length > 0, CDate(first("TxnDate")), Date.Today)
        entries.AddJournalEntryRow(entry)

        Dim lines As New VelvoTix.CommonClasses.CommonTables.JournalLineDataTable
        For Each line As DataRowView In journalEntries
            Dim journalLine As VelvoTix.CommonClasses.CommonTables.JournalLineRow = lines.NewJournalLineRow()
            CopyRowValues(line.Row, journalLine, JournalLineColumns)
            lines.AddJournalLineRow(journalLine)
        Next

        Try
            AddJournalEntry(entry, lines)
            message = ""
            Return True
        Catch ex As Exception
            message = ex.Message
            Return False
        Finally
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

#End Region

#Region "Bills, vendor credits and purchase orders"

    ''' <summary>The screen's header columns that the typed bill row holds, for BuildBillAddRq and BuildVendorCreditAddRq.</summary>
    Private Shared ReadOnly BillColumns As String(,) = {
        {"VendorRef.FullName", "Vendor"}, {"APAccountRef.FullName", "APAccount"}, {"TxnDate", "DateAdd"}, {"DueDate", "DateDue"},
        {"RefNumber", "RefNo"}, {"Memo", "Memo"}, {"TermsRef.FullName", "Terms"}}

    ''' <summary>The screen's expense line columns that the typed expense line holds.</summary>
    Private Shared ReadOnly ExpenseColumns As String(,) = {
        {"AccountRef.FullName", "AccountRef"}, {"Amount", "Amount"}, {"Memo", "Memo"}, {"CustomerRef.FullName", "CustomerRef"},
        {"ClassRef.FullName", "ClassRef"}, {"Billable", "Billable"}}

    ''' <summary>
    ''' True when a bill or a vendor credit has the reference number (the screen imports both from one
    ''' file); txnId and editSequence are then the ones of the transaction found.
    ''' </summary>
    Public Overrides Function HasBill(refno As String, ByRef txnId As String, ByRef editSequence As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendBillQueryRq().ORBillQuery.RefNumberList.Add(refno)
        requestMsgSet.AppendVendorCreditQueryRq().ORTxnQuery.RefNumberList.Add(refno)
        log.Debug(requestMsgSet.ToXMLString())
        Dim responseList As QBFC13Lib.IResponseList = QBSessionMgr.DoRequests(requestMsgSet).ResponseList
        For i As Integer = 0 To responseList.Count - 1
            ' Detail is a bill or vendor credit list, Nothing when none has the number.
            Dim found As Object = responseList.GetAt(i).Detail
            If responseList.GetAt(i).StatusCode = 0 AndAlso found IsNot Nothing Then
                txnId = found.GetAt(0).TxnID.GetValue()
                editSequence = found.GetAt(0).EditSequence.GetValue()
                Return True
            End If
        Next
        Return False
    End Function

    Public Overrides Sub BillAdd(ByRef transaction As DataRow, ByRef lineItems As DataView, ByRef ExpenseLines As DataView)
        AddBillOrCredit(transaction, lineItems, ExpenseLines, False)
    End Sub

    ''' <summary>The screen sends a negative total as a vendor credit: its lines' amounts are sent with their sign turned.</summary>
    Public Overrides Sub VendorCreditAdd(ByRef transaction As DataRow, ByRef lineItems As DataView, ByRef ExpenseLines As DataView)
        AddBillOrCredit(transaction, lineItems, ExpenseLines, True)
    End Sub

    ''' <summary>
    ''' Moves the header and expense lines into the typed rows for 008's bill or vendor credit
    ''' builder, then puts the item lines on the request it appended.
    ''' </summary>
    Private Sub AddBillOrCredit(row As DataRow, lineItems As DataView, expenseLines As DataView, credit As Boolean)
        Dim sign As Decimal = If(credit, -1D, 1D)
        Dim bills As New VelvoTix.CommonClasses.CommonTables.BillsDataTable
        Dim bill As VelvoTix.CommonClasses.CommonTables.BillsRow = bills.NewBillsRow()
        CopyRowValues(row, bill, BillColumns)
        bills.AddBillsRow(bill)

        Dim expenses As New VelvoTix.CommonClasses.CommonTables.ExpenseLineDataTable
        For Each line As DataRowView In expenseLines
            ' A file row gives an expense line and an item line; the part it leaves empty is not sent.
            If RowText(line.Row, "AccountRef.FullName").Length = 0 AndAlso RowText(line.Row, "Amount").Length = 0 Then Continue For
            Dim expense As VelvoTix.CommonClasses.CommonTables.ExpenseLineRow = expenses.NewExpenseLineRow()
            expense.Amount = 0
            expense.Billable = False
            CopyRowValues(line.Row, expense, ExpenseColumns)
            expense.Amount = sign * expense.Amount
            expenses.AddExpenseLineRow(expense)
        Next

        SendTransaction(row, Sub(requestMsgSet)
                                 If credit Then
                                     BuildVendorCreditAddRq(requestMsgSet, bill, expenses, False)
                                 Else
                                     BuildBillAddRq(requestMsgSet, bill, expenses, False)
                                 End If
                                 Dim billOrCredit As Object = requestMsgSet.RequestList.GetAt(0).Detail
                                 BuildItemLinesAddRq(billOrCredit.ORItemLineAddList, lineItems, sign)
                             End Sub)
    End Sub

    ''' <summary>
    ''' Appends one item line for each of the screen's line rows that names an item: item,
    ''' description, quantity, cost and amount (quantity times cost when the file gives none), customer
    ''' and class. On a vendor credit (sign -1) the amount's sign is turned and quantity and cost are
    ''' sent as positive numbers.
    ''' </summary>
    Private Shared Sub BuildItemLinesAddRq(itemLines As QBFC13Lib.IORItemLineAddList, lineItems As DataView, sign As Decimal)
        For Each line As DataRowView In lineItems
            If RowText(line.Row, "ItemRef.FullName").Length = 0 Then Continue For
            Dim itemLine As QBFC13Lib.IItemLineAdd = itemLines.Append().ItemLineAdd
            itemLine.ItemRef.FullName.SetValue(RowText(line.Row, "ItemRef.FullName"))
            If RowText(line.Row, "Desc").Length > 0 Then itemLine.Desc.SetValue(RowText(line.Row, "Desc"))
            If RowText(line.Row, "Quantity").Length > 0 Then itemLine.Quantity.SetValue(If(sign < 0, Math.Abs(CDbl(line("Quantity"))), CDbl(line("Quantity"))))
            If RowText(line.Row, "Cost").Length > 0 Then itemLine.Cost.SetValue(If(sign < 0, Math.Abs(CDbl(line("Cost"))), CDbl(line("Cost"))))
            itemLine.Amount.SetValue(CDbl(sign * LineAmount(line.Row, "Cost")))
            If RowText(line.Row, "CustomerRef.FullName").Length > 0 Then itemLine.CustomerRef.FullName.SetValue(RowText(line.Row, "CustomerRef.FullName"))
            If RowText(line.Row, "ClassRef.FullName").Length > 0 Then itemLine.ClassRef.FullName.SetValue(RowText(line.Row, "ClassRef.FullName"))
        Next
    End Sub

    ''' <summary>The line's Amount, or its Quantity times the price column when Amount is empty (as the screens total it).</summary>
    Private Shared Function LineAmount(line As DataRow, price As String) As Decimal
        If RowText(line, "Amount").Length > 0 Then Return CDec(line("Amount"))
        If RowText(line, "Quantity").Length > 0 AndAlso RowText(line, price).Length > 0 Then Return CDec(line("Quantity")) * CDec(line(price))
        Return 0D
    End Function

    Public Overrides Function HasPurchaseOrder(refno As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendPurchaseOrderQueryRq().ORTxnNoAccountQuery.RefNumberList.Add(refno)
        Return HasAnswer(requestMsgSet)
    End Function

    Public Overrides Sub PurchaseOrderAdd(ByRef transaction As DataRow, ByRef lineItems As DataView)
        Dim order As DataRow = transaction
        Dim lines As DataView = lineItems
        SendTransaction(order, Sub(requestMsgSet) BuildPurchaseOrderAddRq(requestMsgSet, order, lines))
    End Sub

    ''' <summary>
    ''' Appends one PurchaseOrderAdd built from the screen's header row and one line for each line
    ''' row: item, description, quantity, rate (the file's cost) and amount, customer and class.
    ''' </summary>
    Private Sub BuildPurchaseOrderAddRq(requestMsgSet As QBFC13Lib.IMsgSetRequest, order As DataRow, lineItems As DataView)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim orderAdd As QBFC13Lib.IPurchaseOrderAdd = requestMsgSet.AppendPurchaseOrderAddRq()
        orderAdd.VendorRef.FullName.SetValue(RowText(order, "VendorRef.FullName"))
        If RowText(order, "RefNumber").Length > 0 Then orderAdd.RefNumber.SetValue(RowText(order, "RefNumber"))
        If RowText(order, "TxnDate").Length > 0 Then orderAdd.TxnDate.SetValue(CDate(order("TxnDate")))
        If RowText(order, "DueDate").Length > 0 Then orderAdd.DueDate.SetValue(CDate(order("DueDate")))
        If RowText(order, "ExpectedDate").Length > 0 Then orderAdd.ExpectedDate.SetValue(CDate(order("ExpectedDate")))
        If RowText(order, "Memo").Length > 0 Then orderAdd.Memo.SetValue(RowText(order, "Memo"))
        If RowText(order, "ClassRef.FullName").Length > 0 Then orderAdd.ClassRef.FullName.SetValue(RowText(order, "ClassRef.FullName"))
        For Each line As DataRowView In lineItems
            Dim lineAdd As QBFC13Lib.IPurchaseOrderLineAdd = orderAdd.ORPurchaseOrderLineAddList.Append().PurchaseOrderLineAdd
            lineAdd.ItemRef.FullName.SetValue(RowText(line.Row, "ItemRef.FullName"))
            If RowText(line.Row, "Desc").Length > 0 Then lineAdd.Desc.SetValue(RowText(line.Row, "Desc"))
            If RowText(line.Row, "Quantity").Length > 0 Then lineAdd.Quantity.SetValue(CDbl(line("Quantity")))
            If RowText(line.Row, "Cost").Length > 0 Then lineAdd.Rate.SetValue(CDbl(line("Cost")))
            lineAdd.Amount.SetValue(CDbl(LineAmount(line.Row, "Cost")))
            If RowText(line.Row, "CustomerRef.FullName").Length > 0 Then lineAdd.CustomerRef.FullName.SetValue(RowText(line.Row, "CustomerRef.FullName"))
            If RowText(line.Row, "ClassRef.FullName").Length > 0 Then lineAdd.ClassRef.FullName.SetValue(RowText(line.Row, "ClassRef.FullName"))
        Next
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Sends the one transaction add that build appends and writes the outcome on the screen's row:
    ''' "Imported", or "Error" and the company's message.
    ''' </summary>
    Private Sub SendTransaction(row As DataRow, build As Action(Of QBFC13Lib.IMsgSetRequest))
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
            Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            build(requestMsgSet)
            log.Debug(requestMsgSet.ToXMLString())
            Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
            log.Debug(responseMsgSet.ToXMLString())
            Dim response As QBFC13Lib.IResponse = responseMsgSet.ResponseList.GetAt(0)
            row("Status") = If(response.StatusCode = 0, "Imported", "Error")
            row("StatusMessage") = If(response.StatusCode = 0, "", response.StatusMessage)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            row("Status") = "Error"
            row("StatusMessage") = ex.Message
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

#End Region

#Region "Checks, deposits, credit card charges and credits"

    ''' <summary>
    ''' The statement row's columns that the typed bank transaction holds, for 008's check, deposit
    ''' and credit card builders. TotalAmount is signed: negative for a check or a charge.
    ''' </summary>
    Private Shared ReadOnly BankColumns As String(,) = {
        {"BankAccountRef.FullName", "BankAcct"}, {"AccountRef.FullName", "Account"}, {"PayeeEntityRef.FullName", "Payee"},
        {"RefNumber", "RefNo"}, {"Memo", "Memo"}, {"TotalAmount", "Amount"}, {"ClassRef.FullName", "TranClass"},
        {"CustomerRef.FullName", "CustomerJob"}, {"ItemRef.FullName", "ItemRef"}, {"Billable", "Billable"}}

    Public Overrides Function HasCheck(refno As String, bankAccount As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendCheckQueryRq().ORTxnQuery.RefNumberList.Add(refno)
        Return HasInAccount(requestMsgSet, bankAccount)
    End Function

    Public Overrides Function HasCreditCardCharge(refno As String, ccAccount As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendCreditCardChargeQueryRq().ORTxnQuery.RefNumberList.Add(refno)
        Return HasInAccount(requestMsgSet, ccAccount)
    End Function

    ''' <summary>A payment to the card account is a credit card credit.</summary>
    Public Overrides Function HasCreditCardPayment(refno As String, ccAccount As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendCreditCardCreditQueryRq().ORTxnQuery.RefNumberList.Add(refno)
        Return HasInAccount(requestMsgSet, ccAccount)
    End Function

    ''' <summary>True when the query finds a transaction of the account (a reference number may recur in other accounts).</summary>
    Private Function HasInAccount(requestMsgSet As QBFC13Lib.IMsgSetRequest, account As String) As Boolean
        log.Debug(requestMsgSet.ToXMLString())
        Dim response As QBFC13Lib.IResponse = QBSessionMgr.DoRequests(requestMsgSet).ResponseList.GetAt(0)
        ' Detail is the check, charge or credit list, Nothing when none has the number.
        Dim found As Object = response.Detail
        If response.StatusCode <> 0 OrElse found Is Nothing Then Return False
        For i As Integer = 0 To found.Count - 1
            If String.Equals(found.GetAt(i).AccountRef.FullName.GetValue(), account, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    ''' <summary>A deposit has no reference number: it is found by its date, account and total.</summary>
    Public Overrides Function HasDeposit(amount As Double, bankAccount As String, txnDate As Date) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        Dim dates As QBFC13Lib.ITxnDateFilter = requestMsgSet.AppendDepositQueryRq().ORDepositQuery.DepositFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter
        dates.FromTxnDate.SetValue(txnDate.Date)
        dates.ToTxnDate.SetValue(txnDate.Date)
        log.Debug(requestMsgSet.ToXMLString())
        Dim response As QBFC13Lib.IResponse = QBSessionMgr.DoRequests(requestMsgSet).ResponseList.GetAt(0)
        Dim deposits As QBFC13Lib.IDepositRetList = response.Detail
        If response.StatusCode <> 0 OrElse deposits Is Nothing Then Return False
        For i As Integer = 0 To deposits.Count - 1
            Dim deposit As QBFC13Lib.IDepositRet = deposits.GetAt(i)
            If String.Equals(deposit.DepositToAccountRef.FullName.GetValue(), bankAccount, StringComparison.OrdinalIgnoreCase) AndAlso
               Math.Round(deposit.DepositTotal.GetValue(), 2) = Math.Round(amount, 2) Then Return True
        Next
        Return False
    End Function

    Public Overrides Sub CheckAdd(ByRef check As DataRow)
        AddBankTransaction(check, CheckName)
    End Sub

    Public Overrides Sub DepositAdd(ByRef deposit As DataRow)
        AddBankTransaction(deposit, DepositName)
    End Sub

    Public Overrides Sub CreditCardChargeAdd(ByRef charge As DataRow)
        AddBankTransaction(charge, "CC")
    End Sub

    Public Overrides Sub CreditCardCreditAdd(ByRef credit As DataRow)
        AddBankTransaction(credit, "CC Credit")
    End Sub

    ''' <summary>
    ''' Moves the statement row into a typed bank transaction of the type given and posts it through
    ''' InsertBankTransaction (checks and deposits) or InsertCreditCardTransaction (charges and
    ''' credits), whose status and message are copied back to the row.
    ''' </summary>
    Private Sub AddBankTransaction(row As DataRow, tranType As String)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim trans As New VelvoTix.CommonClasses.CommonTables.BankTransactionsDataTable
        Dim tran As VelvoTix.CommonClasses.CommonTables.BankTransactionsRow = trans.NewBankTransactionsRow()
        tran.TranDate = If(RowText(row, "TxnDate").Length > 0, CDate(row("TxnDate")), Date.Today)
        CopyRowValues(row, tran, BankColumns)
        tran.TranType = tranType
        trans.AddBankTransactionsRow(tran)
        Try
            If tranType.StartsWith("CC") Then
                InsertCreditCardTransaction(tran, False)
            Else
                InsertBankTransaction(tran, False)
            End If
            row("Status") = tran.Status
            row("StatusMessage") = tran.Message
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            row("Status") = "Error"
            row("StatusMessage") = ex.Message
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

#End Region

End Class
