' Turns one BankTransactionsRow into QBFC add requests: a check, a deposit, a deposit posted as a
' journal entry, or a bill payment by check or credit card. AddDeposit, AddCCBillPayment and
' AddBillPayment share one flow. Each takes the set from GetLatestMsgSetRequest, sets it to
' continue on error, and calls its Build method to append the add request. It then logs the
' request XML, sends it through QBSessionMgr.DoRequests, logs the response and hands it with the
' row to ParseRspStatus. The check and deposit paths make a single line from the row's own fields
' when TranItems is empty and Account has text. Otherwise, and always for bill payments, TranItems
' is read as XML and each row of its first table becomes one line.
Imports QBFC13Lib
Imports log4net
Imports System.Reflection
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Imports AcctingBaseClass
Imports System.Xml

Partial Public Class QBProvider
    Inherits AcctSoftBaseClass


    'update QBFC dll to version 13
    Public Sub BuildCheckAddRq(ByVal requestMsgSet As IMsgSetRequest, ByRef iBankTran As BankTransactionsRow, ByVal iIncludeVAT As Boolean)

        ' Every method here logs entry and exit, and on any exception logs it and throws it again
        ' so the caller still sees the failure.
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        ' Declared outside the loop and still zero at the IsItems check further down, so that
        ' check reads the first row only.
        Dim i As Integer
        Try
            ' With no message set there is nothing to append to, so the method returns quietly
            ' without logging its exit.
            If requestMsgSet Is Nothing Then Exit Sub
            'Clear existing messages
            requestMsgSet.ClearRequests()

            ' The check draws from AccountRef, a bank account taken from BankAcct, while each line
            ' below names the account or item the money goes to.
            Dim CheckAdd As ICheckAdd
            CheckAdd = requestMsgSet.AppendCheckAddRq
            ' BankAcct has no emptiness check, unlike Payee, RefNo and the other optional fields.
            CheckAdd.AccountRef.FullName.SetValue(iBankTran.BankAcct)
            'Optional
            If iBankTran.Payee <> Nothing Then
                ' Comparing a String with Nothing in VB treats Nothing as an empty string, so both
                ' null and empty payees skip this line.
                CheckAdd.PayeeEntityRef.FullName.SetValue(iBankTran.Payee)
            End If
            CheckAdd.TxnDate.SetValue(iBankTran.TranDate)
            ' Memo is always set, even when empty.
            CheckAdd.Memo.SetValue(iBankTran.Memo)

            If iBankTran.ToBePrinted Then
                'Set field value for IsToBePrinted
                CheckAdd.IsToBePrinted.SetValue(True)
            Else
                ' IsToBePrinted is set explicitly either way, so the request states it rather than
                ' leaving it to the default.
                CheckAdd.IsToBePrinted.SetValue(False)
            End If
            If iIncludeVAT Then
                ' IsTaxIncluded is only ever set to True; when iIncludeVAT is False the field is
                ' left unset rather than set to False.
                CheckAdd.IsTaxIncluded.SetValue(True)
            End If
            If Not String.IsNullOrEmpty(iBankTran.RefNo) Then
                ' When RefNo is null or empty, RefNumber is unset so no number is sent at all.
                CheckAdd.RefNumber.SetValue(iBankTran.RefNo)
            Else
                CheckAdd.RefNumber.Unset()
            End If
            ' Single-line case: no TranItems XML, so the row's own Account, class, customer and
            ' amount make one expense line.
            If String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.Account.ToString.Length > 0 Then
                'expense line
                Dim ExpenseLineAdd As IExpenseLineAdd
                ExpenseLineAdd = CheckAdd.ExpenseLineAddList.Append
                ExpenseLineAdd.AccountRef.FullName.SetValue(iBankTran.Account)
                If iBankTran.TranClass <> Nothing Then
                    ' TranClass goes on the line, not on the check header.
                    ExpenseLineAdd.ClassRef.FullName.SetValue(iBankTran.TranClass)
                End If
                'Billing option
                If iBankTran.CustomerJob <> Nothing Then
                    ExpenseLineAdd.CustomerRef.FullName.SetValue(iBankTran.CustomerJob)
                    ' NotBillable is written first as the default whenever a customer is named,
                    ' then replaced by Billable when the row's Billable flag is true. With no
                    ' customer, BillableStatus stays unset.
                    ExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                    If iBankTran.Billable Then
                        ExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsBillable)
                    End If
                End If
                Dim tmpAmount As Decimal
                ' The row's Amount has the opposite sign to the expense line. For example, a
                ' stored Amount of -125.50 becomes 125.50 on the line.
                tmpAmount = iBankTran.Amount
                tmpAmount = tmpAmount * -1
                ExpenseLineAdd.Amount.SetValue(tmpAmount)
            Else
                '2.1 Send Items and Expense lines
                Dim ds As New DataSet
                ' One string reused for every decoded value in the loop, not only item references.
                Dim ItemRef As String
                Dim stringReader As New System.IO.StringReader(iBankTran.TranItems)
                ' ReadXml infers the table from the XML; the code below always works on Tables(0),
                ' so TranItems must yield at least one table.
                ds.ReadXml(stringReader)
                'retrieve Items or Expense line
                Dim IsItems As Boolean = False
                ' The IsItems column is optional; when it is absent every row becomes an expense
                ' line.
                If ds.Tables(0).Columns.Contains("IsItems") Then
                    ' DecodeName reverses the _xHHHH_ escapes that XML names use, so
                    ' Office_x0020_Supplies reads back as Office Supplies. Only the exact text
                    ' True turns on item lines, and because i is still zero the first row decides
                    ' the kind for all rows.
                    If System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("IsItems")).Equals("True") Then IsItems = True
                End If

                ' One check line per XML row, all of the same kind, item or expense, as chosen
                ' above.
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    If IsItems Then
                        Dim ItemLineAdd As IORItemLineAdd
                        ItemLineAdd = CheckAdd.ORItemLineAddList.Append
                        ' ItemRef is read without an emptiness check, so every item row must carry
                        ' an ItemRef column.
                        ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("ItemRef"))
                        ItemLineAdd.ItemLineAdd.ItemRef.FullName.SetValue(ItemRef)
                        ' A DataRow cell with no value holds DBNull rather than Nothing, so the
                        ' length test on the next line is what skips empty cells. A column missing
                        ' from the XML makes the indexer throw.
                        If ds.Tables(0).Rows(i)("CustomerJob") IsNot Nothing Then
                            If ds.Tables(0).Rows(i)("CustomerJob").ToString.Length > 0 Then
                                ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("CustomerJob"))
                                ItemLineAdd.ItemLineAdd.CustomerRef.FullName.SetValue(ItemRef)
                                ' As in the single-line case, NotBillable is the default for a
                                ' named customer, and only a Billable cell decoding to exactly
                                ' True changes it.
                                ItemLineAdd.ItemLineAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                                If ds.Tables(0).Rows(i)("Billable") IsNot Nothing Then
                                    If ds.Tables(0).Rows(i)("Billable").ToString.Length > 0 Then
                                        ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Billable"))
                                        If ItemRef.Equals("True") Then ItemLineAdd.ItemLineAdd.BillableStatus.SetValue(ENBillableStatus.bsBillable)
                                    End If
                                End If
                            End If
                        End If
                        If ds.Tables(0).Rows(i)("Memo") IsNot Nothing Then
                            If ds.Tables(0).Rows(i)("Memo").ToString.Length > 0 Then
                                ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Memo"))
                                ' On item lines the row's Memo becomes the line description
                                ' (Desc); expense lines put it in Memo instead.
                                ItemLineAdd.ItemLineAdd.Desc.SetValue(ItemRef)
                            End If
                        End If
                        If ds.Tables(0).Rows(i)("TranClass") IsNot Nothing Then
                            If ds.Tables(0).Rows(i)("TranClass").ToString.Length > 0 Then
                                ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TranClass"))
                                ItemLineAdd.ItemLineAdd.ClassRef.FullName.SetValue(ItemRef)
                            End If
                        End If

                        ' Quantity is optional as a column, but when it exists every row must hold
                        ' a number. Double.Parse uses the current culture, so an empty or
                        ' non-numeric cell throws.
                        If ds.Tables(0).Columns.Contains("Quantity") Then
                            Dim ItemQuantity As Double = Double.Parse(System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Quantity")))
                            ItemLineAdd.ItemLineAdd.Quantity.SetValue(ItemQuantity)
                        End If
                        ' Amount is taken as written, with no sign change, unlike the single-line
                        ' case. The decoded string is converted to Decimal implicitly, so every
                        ' row needs a numeric Amount.
                        Dim iAmount As Decimal = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Amount"))
                        ItemLineAdd.ItemLineAdd.Amount.SetValue(iAmount)

                    Else
                        Dim ExpenseLineAdd As IExpenseLineAdd
                        ExpenseLineAdd = CheckAdd.ExpenseLineAddList.Append
                        ' Expense rows must carry an Account column; its decoded value becomes the
                        ' line's account.
                        ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Account"))
                        ExpenseLineAdd.AccountRef.FullName.SetValue(ItemRef)
                        If ds.Tables(0).Rows(i)("CustomerJob") IsNot Nothing Then
                            If ds.Tables(0).Rows(i)("CustomerJob").ToString.Length > 0 Then
                                ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("CustomerJob"))
                                ExpenseLineAdd.CustomerRef.FullName.SetValue(ItemRef)
                                ExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                                If ds.Tables(0).Rows(i)("Billable") IsNot Nothing Then
                                    If ds.Tables(0).Rows(i)("Billable").ToString.Length > 0 Then
                                        ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Billable"))
                                        If ItemRef.Equals("True") Then ExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsBillable)
                                    End If
                                End If
                            End If
                        End If

                        If ds.Tables(0).Rows(i)("Memo") IsNot Nothing Then
                            If ds.Tables(0).Rows(i)("Memo").ToString.Length > 0 Then
                                ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Memo"))
                                ExpenseLineAdd.Memo.SetValue(ItemRef)
                            End If
                        End If
                        If ds.Tables(0).Rows(i)("TranClass") IsNot Nothing Then
                            If ds.Tables(0).Rows(i)("TranClass").ToString.Length > 0 Then
                                ItemRef = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TranClass"))
                                ExpenseLineAdd.ClassRef.FullName.SetValue(ItemRef)
                            End If
                        End If
                        ' As on item lines, the XML Amount keeps its sign. The row amounts are not
                        ' checked against the transaction's Amount.
                        Dim iAmount As Decimal = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Amount"))
                        ExpenseLineAdd.Amount.SetValue(iAmount)

                    End If
                Next

            End If

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            ' The log text is shared by every method here and does not name the failing method;
            ' the exception passed with it does.
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Sends a deposit with a DepositAdd request and records the outcome on the row through
    ''' ParseRspStatus.
    ''' </summary>
    Private Sub AddDeposit(ByRef iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Dim responseMsgSet As IMsgSetResponse

        Try
            ' Without a session there is nothing to send to, so ConnectionFailure is thrown. The
            ' Catch below logs it and throws it again.
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet As IMsgSetRequest
                requestMsgSet = GetLatestMsgSetRequest()
                ' With roeContinue, an error on one request does not stop the later requests in
                ' the same set from being processed.
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' BuildDepositAddRq clears the set before appending, so only this deposit is sent.
                BuildDepositAddRq(requestMsgSet, iBankTran)
                log.Debug(requestMsgSet.ToXMLString)
                responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                ' ParseRspStatus receives the row ByRef, as this method does, so whatever it
                ' records on the row reaches the caller.
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Records a deposit as a journal entry instead of a DepositAdd. The bank account is debited
    ''' and the source accounts are credited, and both sets of lines go to BuildJournalEntryAddRq in
    ''' one request.
    ''' </summary>
    Private Sub AddQBOEDeposit(ByRef iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet As IMsgSetRequest
                requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' Typed header and line tables are filled here and only turned into the request at
                ' the end, so each line can be adjusted before sending.
                Dim jeh As New JournalEntryDataTable
                Dim jeRow As JournalEntryRow
                jeRow = jeh.NewJournalEntryRow()
                jeRow.Memo = iBankTran.Memo
                ' Every deposit entry made here carries the fixed reference DEPOSIT.
                jeRow.RefNumber = "DEPOSIT"
                jeRow.TxnDate = iBankTran.TranDate
                Dim jel As New JournalLineDataTable
                ' Single-line case, matching BuildDepositAddRq: one debit to the bank and one
                ' credit to Account, both for the full Amount, so the entry balances.
                If String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.Account.ToString.Length > 0 Then
                    Dim BankDetailRow As JournalLineRow
                    BankDetailRow = jel.NewJournalLineRow()
                    BankDetailRow.AccountRef = iBankTran.BankAcct
                    BankDetailRow.ClassRef = iBankTran.TranClass
                    BankDetailRow.DebitAmount = iBankTran.Amount
                    ' The debit line carries CustomerJob while the credit line below carries Payee
                    ' as its customer.
                    BankDetailRow.CustomerRef = iBankTran.CustomerJob
                    BankDetailRow.Billable = iBankTran.Billable
                    jel.AddJournalLineRow(BankDetailRow)
                    Dim AcctDetailRow As JournalLineRow
                    AcctDetailRow = jel.NewJournalLineRow()
                    AcctDetailRow.AccountRef = iBankTran.Account
                    AcctDetailRow.ClassRef = iBankTran.TranClass
                    AcctDetailRow.CreditAmount = iBankTran.Amount
                    AcctDetailRow.CustomerRef = iBankTran.Payee
                    AcctDetailRow.Billable = iBankTran.Billable
                    jel.AddJournalLineRow(AcctDetailRow)
                Else
                    ' Split case: one bank debit for the whole Amount, then one credit line per
                    ' XML row. For example, an Amount of 300 with rows of 100 and 200 gives a
                    ' debit of 300 and credits of 100 and 200. The entry balances only when the
                    ' row amounts add up to Amount.
                    Dim ds As New DataSet
                    Dim stringReader As New System.IO.StringReader(iBankTran.TranItems)
                    ds.ReadXml(stringReader)
                    Dim i As Integer
                    Dim AcctName As String
                    'Add Bank Detail Line
                    Dim BankDetailRow As JournalLineRow
                    BankDetailRow = jel.NewJournalLineRow()
                    BankDetailRow.AccountRef = iBankTran.BankAcct
                    ' The marker --Split-- means classes differ by line, so the bank line gets an
                    ' empty class instead of the marker. TranClass must not be null here, since
                    ' Equals is called on it.
                    If Not iBankTran.TranClass.Equals("--Split--") Then
                        BankDetailRow.ClassRef = iBankTran.TranClass
                    Else
                        BankDetailRow.ClassRef = ""
                    End If
                    BankDetailRow.DebitAmount = iBankTran.Amount
                    BankDetailRow.CustomerRef = iBankTran.CustomerJob
                    BankDetailRow.Billable = iBankTran.Billable
                    jel.AddJournalLineRow(BankDetailRow)
                    Dim AcctDetailRow As JournalLineRow
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        AcctDetailRow = jel.NewJournalLineRow()
                        ' A row with a TXNID refers to a payment already held in Undeposited
                        ' Funds. It credits that account by the row's Amount and keeps the TXNID
                        ' in the memo, while Account, CustomerJob and TranClass in that row are
                        ' ignored.
                        If ds.Tables(0).Columns.Contains("TXNID") AndAlso ds.Tables(0).Rows(i)("TXNID").ToString.Length > 0 Then
                            AcctDetailRow.AccountRef = "Undeposited Funds"
                            AcctName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Amount"))
                            If Not String.IsNullOrEmpty(AcctName) Then
                                ' A non-empty amount that is not a number makes Decimal.Parse
                                ' throw; an empty one leaves CreditAmount unset.
                                AcctDetailRow.CreditAmount = Decimal.Parse(AcctName)
                            End If
                            AcctName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TXNID"))
                            AcctDetailRow.Memo = AcctName
                        Else
                            AcctName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Account"))
                            If Not String.IsNullOrEmpty(AcctName) Then
                                AcctDetailRow.AccountRef = AcctName
                            End If
                            ' ToString turns a DBNull cell into an empty string before decoding,
                            ' so an empty cell leaves CustomerRef unset instead of failing.
                            AcctName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("CustomerJob").ToString)
                            If Not String.IsNullOrEmpty(AcctName) Then
                                AcctDetailRow.CustomerRef = AcctName
                            End If
                            AcctName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Amount").ToString)
                            If Not String.IsNullOrEmpty(AcctName) Then
                                AcctDetailRow.CreditAmount = Decimal.Parse(AcctName)
                            End If
                            AcctName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Memo").ToString)
                            If Not String.IsNullOrEmpty(AcctName) Then
                                AcctDetailRow.Memo = AcctName
                            End If
                            ' The class is written as an empty string when missing rather than
                            ' left unset, matching how the bank line handles --Split--.
                            If ds.Tables(0).Rows(i)("TranClass") IsNot Nothing Then
                                If ds.Tables(0).Rows(i)("TranClass").ToString.Length > 0 Then
                                    AcctName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TranClass"))
                                    AcctDetailRow.ClassRef = AcctName
                                Else
                                    AcctDetailRow.ClassRef = ""
                                End If
                            Else
                                AcctDetailRow.ClassRef = ""
                            End If

                        End If
                        ' The line is added even when every optional cell was empty.
                        jel.AddJournalLineRow(AcctDetailRow)
                    Next
                End If

                'Generate the request
                BuildJournalEntryAddRq(requestMsgSet, jeRow, jel)
                log.Debug(requestMsgSet.ToXMLString)

                Dim responseMsgSet As IMsgSetResponse
                responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Fills the message set with one DepositAdd request for the row. It clears the set first, so
    ''' only this request goes out.
    ''' </summary>
    Private Sub BuildDepositAddRq(ByRef requestMsgSet As IMsgSetRequest, ByVal iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Try
            If requestMsgSet Is Nothing Then Exit Sub
            'Clear existing messages
            requestMsgSet.ClearRequests()

            Dim DepositAdd As IDepositAdd
            ' The deposit's header names the bank account receiving the money; each deposit line
            ' names where it came from.
            DepositAdd = requestMsgSet.AppendDepositAddRq

            DepositAdd.TxnDate.SetValue(iBankTran.TranDate)
            DepositAdd.DepositToAccountRef.FullName.SetValue(iBankTran.BankAcct)
            ' Memo is always set, even when empty.
            DepositAdd.Memo.SetValue(iBankTran.Memo)

            'Process Transaction Details
            If String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.Account.ToString.Length > 0 Then

                Dim DepositLineAdd As IDepositLineAdd
                DepositLineAdd = DepositAdd.DepositLineAddList.Append
                DepositLineAdd.ORDepositLineAdd.DepositInfo.AccountRef.FullName.SetValue(iBankTran.Account)
                ' Payee and CustomerJob both write the same EntityRef, and the later call wins.
                ' When both are set, the line names CustomerJob.
                If Not String.IsNullOrEmpty(iBankTran.Payee) Then
                    DepositLineAdd.ORDepositLineAdd.DepositInfo.EntityRef.FullName.SetValue(iBankTran.Payee)
                End If
                If Not String.IsNullOrEmpty(iBankTran.CustomerJob) Then
                    DepositLineAdd.ORDepositLineAdd.DepositInfo.EntityRef.FullName.SetValue(iBankTran.CustomerJob)
                End If
                ' The deposit line keeps the row's Amount as is, while the check builder negates
                ' it.
                DepositLineAdd.ORDepositLineAdd.DepositInfo.Amount.SetValue(iBankTran.Amount)
                If iBankTran.TranClass <> Nothing Then
                    DepositLineAdd.ORDepositLineAdd.DepositInfo.ClassRef.FullName.SetValue(iBankTran.TranClass)
                End If
                'set blank CheckNumber
                DepositLineAdd.ORDepositLineAdd.DepositInfo.CheckNumber.SetValue(" ")
            Else
                Dim ds As New DataSet
                Dim stringReader As New System.IO.StringReader(iBankTran.TranItems)
                Dim i As Integer
                Dim ItemName As String
                ds.ReadXml(stringReader)

                ' Split deposits: each XML row becomes one deposit line, filled in one of two
                ' ways.
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    Dim DepositLineAdd As IDepositLineAdd
                    DepositLineAdd = DepositAdd.DepositLineAddList.Append
                    ' A row with a non-empty TXNID becomes a payment line that points at an
                    ' existing payment by its ID, and its other cells are not read. Rows without
                    ' one become deposit-info lines built from Account, CustomerJob, Amount, Memo
                    ' and TranClass.
                    If ds.Tables(0).Columns.Contains("TXNID") AndAlso ds.Tables(0).Rows(i)("TXNID").ToString.Length > 0 Then
                        ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TXNID"))
                        DepositLineAdd.ORDepositLineAdd.PaymentLine.PaymentTxnID.SetValue(ItemName)
                    Else
                        ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Account"))
                        If Not String.IsNullOrEmpty(ItemName) Then
                            DepositLineAdd.ORDepositLineAdd.DepositInfo.AccountRef.FullName.SetValue(ItemName)
                        End If
                        ' ToString turns a DBNull cell into an empty string, so empty cells are
                        ' skipped instead of failing in DecodeName.
                        ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("CustomerJob").ToString)
                        If Not String.IsNullOrEmpty(ItemName) Then
                            DepositLineAdd.ORDepositLineAdd.DepositInfo.EntityRef.FullName.SetValue(ItemName)
                        End If
                        ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Amount").ToString)
                        If Not String.IsNullOrEmpty(ItemName) Then
                            ' The decoded Amount text is passed straight to SetValue; only empty
                            ' text is skipped.
                            DepositLineAdd.ORDepositLineAdd.DepositInfo.Amount.SetValue(ItemName)
                        End If
                        ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("Memo").ToString)
                        If Not String.IsNullOrEmpty(ItemName) Then
                            DepositLineAdd.ORDepositLineAdd.DepositInfo.Memo.SetValue(ItemName)
                        End If
                        If ds.Tables(0).Rows(i)("TranClass") IsNot Nothing Then
                            If ds.Tables(0).Rows(i)("TranClass").ToString.Length > 0 Then
                                ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TranClass"))
                                DepositLineAdd.ORDepositLineAdd.DepositInfo.ClassRef.FullName.SetValue(ItemName)
                            End If
                        End If
                    End If
                Next
            End If

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Sends a bill payment made by credit card; it follows the same send, log and parse steps as
    ''' AddBillPayment.
    ''' </summary>
    Private Sub AddCCBillPayment(ByRef iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Dim responseMsgSet As IMsgSetResponse

        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet As IMsgSetRequest
                requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' BuildCCBillPmtAddRq does not clear the set, so its request is appended after
                ' anything the set already holds.
                BuildCCBillPmtAddRq(requestMsgSet, iBankTran)
                log.Debug(requestMsgSet.ToXMLString)
                responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try

    End Sub

    Private Sub AddBillPayment(ByRef iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Dim responseMsgSet As IMsgSetResponse

        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet As IMsgSetRequest
                requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                BuildBillPmtAddRq(requestMsgSet, iBankTran)
                log.Debug(requestMsgSet.ToXMLString)
                responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Appends one credit-card bill payment that applies amounts to existing bills. The bills are
    ''' listed in TranItems, with one row per bill carrying TXNID and AMT cells.
    ''' </summary>
    Private Sub BuildCCBillPmtAddRq(ByVal requestMsgSet As IMsgSetRequest, ByRef iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Try
            Dim BillPaymentCheckAdd As IBillPaymentCreditCardAdd
            BillPaymentCheckAdd = requestMsgSet.AppendBillPaymentCreditCardAddRq
            ' Payee, date and credit card account come from the row with no emptiness checks.
            BillPaymentCheckAdd.PayeeEntityRef.FullName.SetValue(iBankTran.Payee)
            BillPaymentCheckAdd.TxnDate.SetValue(iBankTran.TranDate)
            BillPaymentCheckAdd.CreditCardAccountRef.FullName.SetValue(iBankTran.BankAcct)
            ' Memo is only sent when QBXMLVersion compares greater than 2.1; otherwise the payment
            ' goes without it.
            If QBXMLVersion > "2.1" Then
                BillPaymentCheckAdd.Memo.SetValue(iBankTran.Memo)
            End If

            Dim ds As New DataSet
            ' This builder has no single-line case; TranItems must always hold the bill rows.
            Dim stringReader As New System.IO.StringReader(iBankTran.TranItems)
            Dim i As Integer
            Dim ItemName As String
            ds.ReadXml(stringReader)

            'AP Pay Bill Item Lines
            '2.1
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim PaymentLineAdd As IAppliedToTxnAdd
                ' Each row adds one applied-to line: the bill's transaction ID and the amount paid
                ' on it.
                PaymentLineAdd = BillPaymentCheckAdd.AppliedToTxnAddList.Append
                ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TXNID"))
                PaymentLineAdd.TxnID.SetValue(ItemName)
                ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("AMT"))
                PaymentLineAdd.PaymentAmount.SetValue(ItemName)
            Next

            ' The AP account comes from the first XML row only and is set without an emptiness
            ' check. With no rows, Rows(0) throws and the exception is logged and rethrown.
            BillPaymentCheckAdd.APAccountRef.FullName.SetValue(System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(0)("APACCOUNT")))

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Appends one bill payment by check, built the same way as the credit-card version but drawn
    ''' on a bank account and with a check number or print choice.
    ''' </summary>
    Private Sub BuildBillPmtAddRq(ByVal requestMsgSet As IMsgSetRequest, ByRef iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Try
            Dim BillPaymentCheckAdd As IBillPaymentCheckAdd
            BillPaymentCheckAdd = requestMsgSet.AppendBillPaymentCheckAddRq
            BillPaymentCheckAdd.PayeeEntityRef.FullName.SetValue(iBankTran.Payee)
            BillPaymentCheckAdd.TxnDate.SetValue(iBankTran.TranDate)
            BillPaymentCheckAdd.BankAccountRef.FullName.SetValue(iBankTran.BankAcct)
            ' RefNumber and IsToBePrinted are two choices of one ORCheckPrint, so only one is set.
            ' A given RefNo is used as the check number; otherwise the check is marked as not to
            ' be printed.
            If Not String.IsNullOrEmpty(iBankTran.RefNo) Then
                BillPaymentCheckAdd.ORCheckPrint.RefNumber.SetValue(iBankTran.RefNo)
            Else
                BillPaymentCheckAdd.ORCheckPrint.IsToBePrinted.SetValue(False)
            End If
            ' Memo is always sent here, with no version check.
            BillPaymentCheckAdd.Memo.SetValue(iBankTran.Memo)

            Dim ds As New DataSet
            Dim stringReader As New System.IO.StringReader(iBankTran.TranItems)
            Dim i As Integer
            Dim ItemName As String
            ds.ReadXml(stringReader)

            'AP Pay Bill Item Lines
            '2.1
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim PaymentLineAdd As IAppliedToTxnAdd
                ' One applied-to line per row, pairing TXNID with the AMT paid against it. Rows
                ' without these columns make the indexer throw.
                PaymentLineAdd = BillPaymentCheckAdd.AppliedToTxnAddList.Append
                ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("TXNID"))
                PaymentLineAdd.TxnID.SetValue(ItemName)
                ItemName = System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(i)("AMT"))
                PaymentLineAdd.PaymentAmount.SetValue(ItemName)
            Next

            ' Unlike the credit-card version, an empty APACCOUNT in the first row leaves the AP
            ' account unset. The first row must still exist.
            If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("APACCOUNT").ToString) Then
                BillPaymentCheckAdd.APAccountRef.FullName.SetValue(System.Xml.XmlConvert.DecodeName(ds.Tables(0).Rows(0)("APACCOUNT")))
            End If

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try

    End Sub
End Class
