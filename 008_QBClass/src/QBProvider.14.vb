' Reads QuickBooks data into the application's bank-transaction rows and sends check and payment
' changes back through the QBFC13 request API. The parsers take a report, a returned check or a
' credit-card bill payment and copy its fields into a BankTransactionsRow, flattening line detail
' into pipe- and tilde-delimited TranItems text; amounts for money going out are stored negated.
' The write methods share one pattern: obtain a message set from GetLatestMsgSetRequest, have a
' builder fill it, send it through QBSessionMgr.DoRequests, and let ParseRspStatus copy the
' outcome onto the same row. Every method logs any exception it catches and rethrows it.
Imports log4net
Imports System.Xml
Imports System.IO
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Imports VelvoTix.CommonClasses.CommonStructs


Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass

#Region "Member variables"

#End Region


#Region "Common Functions"

    ''' <summary>
    ''' Appends one BankTransactions row for each report data row that carries a date, in two
    ''' passes: first it maps column titles to column IDs, then it reads each data row's cells by
    ''' ID. ID variables for titles the report lacks stay 0, except TxnID, which starts at 9. A cell
    ''' whose ID is 0 therefore goes to the first Case in the cell switch whose variable is still 0.
    ''' Nothing is added when ReportRet is Nothing.
    ''' </summary>
    Private Sub ParseCCReportRet(ByVal ReportRet As QBFC13Lib.IReportRet, ByRef iBankTransList As VelvoTix.CommonClasses.CommonTables.BankTransactionsDataTable)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim ReportTitle As String
        Dim ReportSubtitle As String
        Dim ReportBasis As QBFC13Lib.ENReportBasis
        Dim NumRows As Integer
        Dim NumColumns As Integer
        Dim NumColTitleRows As Integer
        Dim colID As Integer
        Dim amtColId As Integer
        Dim dateColId As Integer
        Dim refColId As Integer
        Dim memoColId As Integer
        Dim typeColId As Integer
        Dim numColId As Integer
        Dim nameColId As Integer
        Dim SplitColId As Integer
        Dim ClrColId As Integer
        Dim ClassColId As Integer
        ' Column position used for icTxnID when no column carries that title.
        Dim TxnID As Integer = 9
        Try
            If ReportRet Is Nothing Then Exit Sub
            Dim i As Integer
            Dim amount As Decimal
            Dim colTitle As QBFC13Lib.IColTitle
            Dim colData As QBFC13Lib.IColData
            Dim ColDesc As QBFC13Lib.IColDesc
            Dim iRow As Integer
            Dim iCol As Integer
            Dim memo As String
            Dim recNum As String
            Dim num As String
            Dim refNo As String
            Dim trnType As String
            Dim payee As String
            Dim Clr As String
            Dim iSplit As String
            Dim iClass As String
            ReportTitle = ReportRet.ReportTitle.GetValue()
            ReportSubtitle = ReportRet.ReportSubtitle.GetValue()
            If Not ReportRet.ReportBasis Is Nothing Then
                ReportBasis = ReportRet.ReportBasis.GetValue()
            End If
            NumRows = ReportRet.NumRows.GetValue()

            NumColumns = ReportRet.NumColumns.GetValue()
            NumColTitleRows = ReportRet.NumColTitleRows.GetValue()
            ' Only each column's first title row decides which field the column feeds. The title
            ' must equal one of the literal texts, and a later column with the same title
            ' overwrites the earlier ID.
            For iCol = 0 To ReportRet.ColDescList.Count - 1
                ColDesc = ReportRet.ColDescList.GetAt(iCol)
                colTitle = ColDesc.ColTitleList.GetAt(0)
                'Getting "ColTitle" means we are looking at data from the first title row
                Dim iTitleRow As Integer = colTitle.titleRow.GetValue()
                If Not (colTitle.value Is Nothing) Then
                    Select Case colTitle.value.GetValue()
                        Case "Amount"
                            colID = ColDesc.colID.GetValue()
                            amtColId = colID
                        Case "Date"
                            colID = ColDesc.colID.GetValue()
                            dateColId = colID
                        Case "Memo"
                            colID = ColDesc.colID.GetValue()
                            memoColId = colID
                        Case "Type"
                            colID = ColDesc.colID.GetValue()
                            typeColId = colID
                        Case "Ref"
                            colID = ColDesc.colID.GetValue()
                            refColId = colID
                        Case "Num"
                            colID = ColDesc.colID.GetValue()
                            numColId = colID
                        Case "Name"
                            colID = ColDesc.colID.GetValue()
                            nameColId = colID
                        Case "Clr"
                            colID = ColDesc.colID.GetValue()
                            ClrColId = colID
                        Case "Split"
                            colID = ColDesc.colID.GetValue()
                            SplitColId = colID
                        Case "Class"
                            colID = ColDesc.colID.GetValue()
                            ClassColId = colID
                        Case "icTxnID"
                            colID = ColDesc.colID.GetValue()
                            TxnID = colID
                    End Select

                End If
            Next
            ' Each entry of ORReportDataList is one report line. Only entries holding a DataRow
            ' become transactions, so total, subtotal and text lines are passed over.
            If Not ReportRet.ReportData Is Nothing Then
                For iRow = 0 To ReportRet.ReportData.ORReportDataList.Count - 1
                    Dim ORReportData As QBFC13Lib.IORReportData
                    ORReportData = ReportRet.ReportData.ORReportDataList.GetAt(iRow)
                    'Only saw DataRow not DataRowList so will assume DataRow only occurs
                    'once per ORReportData
                    memo = ""
                    ' Every field is reset for each report line so that a cell missing from this
                    ' line cannot inherit the previous line's value.
                    recNum = ""
                    trnType = ""
                    refNo = ""
                    payee = ""
                    iClass = ""
                    amount = 0.0
                    Clr = ""
                    iSplit = ""
                    num = ""
                    If Not (ORReportData.DataRow Is Nothing) Then
                        If Not ORReportData.DataRow.ColDataList Is Nothing Then
                            Dim bankTran As New VelvoTix.CommonClasses.CommonStructs.BankTransaction
                            Dim ColDataList As QBFC13Lib.IColDataList = ORReportData.DataRow.ColDataList
                            For i = 0 To ColDataList.Count - 1
                                colData = ColDataList.GetAt(i)
                                ' Cells are routed by ID into these locals as follows: the Type
                                ' cell fills memo, Name fills recNum, Memo fills iClass, Date
                                ' fills refNo, Class fills Clr and Clr fills num. Num and Ref both
                                ' write iSplit, so whichever comes later in the row wins.
                                Select Case colData.colID.GetValue()
                                    Case typeColId
                                        memo = colData.value.GetValue()
                                    Case nameColId
                                        recNum = colData.value.GetValue()
                                    Case amtColId
                                        ' CDec throws on non-numeric text, and that ends the whole
                                        ' parse through the Catch below.
                                        amount = CDec(colData.value.GetValue())
                                    Case memoColId
                                        iClass = colData.value.GetValue()
                                    Case numColId
                                        iSplit = colData.value.GetValue()
                                    Case SplitColId
                                        payee = colData.value.GetValue()
                                        'The Split account summary yields same account multiple times, once for each
                                        'Account other than the nominated one that the same Ref is Posted to
                                        'Get the central account name
                                        Dim SplitArray() As String = payee.Split(":")
                                        ' Each pass checks whether the text still contains '·'; if
                                        ' so, it keeps the part after the first '·', trimmed, with
                                        ' ':' appended. Example: 'Expenses:6000 · Travel' has two
                                        ' segments. The first pass turns it into 'Travel:', the
                                        ' second finds no '·', and the Substring below drops the
                                        ' ':' to leave 'Travel'.
                                        For j = 0 To SplitArray.Length - 1
                                            If payee.Contains("·") Then
                                                payee = payee.Split("·")(1).Trim() & ":"
                                            End If
                                        Next
                                        ' Removes the last character, which is the ':' appended
                                        ' above when a '·' was found.
                                        payee = payee.Substring(0, payee.Length - 1)
                                    Case dateColId
                                        refNo = colData.value.GetValue()
                                    Case TxnID
                                        trnType = colData.value.GetValue()
                                    Case ClassColId
                                        Clr = colData.value.GetValue()
                                    Case refColId
                                        iSplit = colData.value.GetValue()
                                    Case ClrColId
                                        num = colData.value.GetValue()
                                End Select
                            Next
                            ' After the loop, trnType is replaced by the value of the row's last
                            ' cell, whatever its column. The TxnID case above therefore only
                            ' matters when the TxnID cell is also the last one.
                            trnType = ColDataList.GetAt(ColDataList.Count - 1).value.GetValue()
                            ' A row is kept when refNo, the date column, has text. It must be a
                            ' valid date string, because CDate throws on unparseable text.
                            If Not String.IsNullOrEmpty(refNo) Then
                                ' The date text becomes the transaction date, and CDate throws if
                                ' it does not parse. The amount is negated, so a report amount of
                                ' 30 is stored as -30. trnType fills two argument positions, and
                                ' the literal 'QB' matches the Status marker the other parsers
                                ' here set.
                                iBankTransList.AddBankTransactionsRow(CDate(refNo), memo, -amount, trnType, "", iSplit, "", False, payee, iClass, recNum, trnType, "QB", "", "", "", Clr, "", "", False, False, False, num, "", "", "", "", "", "", "", "", "", "", 0D, "")


                            End If

                        End If

                    End If
                Next

            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            ' Throw ex passes the same exception to the caller after logging, with its stack trace
            ' starting again at this line.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the caller's row in place from a returned check: header fields first, then TranItems,
    ''' built from the expense lines and then the item lines. Fields the check lacks keep whatever
    ''' the row already held.
    ''' </summary>
    Private Sub ParseCheckRet(ByVal iCheckRet As QBFC13Lib.ICheckRet, ByRef tran As BankTransactionsRow)
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim bankTran As VelvoTix.CommonClasses.CommonStructs.BankTransaction
        Dim lineAccount As String
        Dim lineMemo As String
        Dim lineAmount As String
        Dim lineIndex As Integer
        Dim itemName As String
        Dim itemQuantity As String = Nothing
        Try
            bankTran = New VelvoTix.CommonClasses.CommonStructs.BankTransaction
            bankTran.ClearBankTran()
            ' TxnDate and TxnID are read without a null check, so the check must carry both; TxnID
            ' fills both TxnID and AcctSoftID.
            tran.TranDate = iCheckRet.TxnDate.GetValue()
            tran.TxnID = iCheckRet.TxnID.GetValue()
            tran.AcctSoftID = iCheckRet.TxnID.GetValue()
            tran.Status = "QB"
            If Not iCheckRet.AccountRef.FullName Is Nothing Then
                tran.BankAcct = iCheckRet.AccountRef.FullName.GetValue()
            End If
            tran.TranType = "Check"
            If Not iCheckRet.PayeeEntityRef Is Nothing Then
                tran.Payee = iCheckRet.PayeeEntityRef.FullName.GetValue()
            End If
            If Not iCheckRet.Amount Is Nothing Then
                ' The check amount is stored negated, so a 25.00 check becomes -25.00 in the row.
                tran.Amount = -iCheckRet.Amount.GetValue()
            End If
            If Not iCheckRet.Memo Is Nothing Then
                tran.Memo = iCheckRet.Memo.GetValue()
            End If
            If Not iCheckRet.RefNumber Is Nothing Then
                tran.RefNo = iCheckRet.RefNumber.GetValue()
            End If
            If Not iCheckRet.ExpenseLineRetList Is Nothing Then
                ' Account names the expense account when there is exactly one expense line. With
                ' zero lines or several, it becomes the marker --Split--. When the list itself is
                ' Nothing, Account is left unchanged.
                If iCheckRet.ExpenseLineRetList.Count = 1 Then
                    If Not iCheckRet.ExpenseLineRetList.GetAt(0).AccountRef Is Nothing Then
                        tran.Account = iCheckRet.ExpenseLineRetList.GetAt(0).AccountRef.FullName.GetValue()
                    Else
                        tran.Account = ""
                    End If
                Else
                    tran.Account = "--Split--"
                End If
                For lineIndex = 0 To iCheckRet.ExpenseLineRetList.Count - 1
                    If Not iCheckRet.ExpenseLineRetList.GetAt(lineIndex).AccountRef Is Nothing Then
                        lineAccount = iCheckRet.ExpenseLineRetList.GetAt(lineIndex).AccountRef.FullName.GetValue()
                    Else
                        lineAccount = ""
                    End If
                    If Not iCheckRet.ExpenseLineRetList.GetAt(lineIndex).Memo Is Nothing Then
                        lineMemo = iCheckRet.ExpenseLineRetList.GetAt(lineIndex).Memo.GetValue()
                    Else
                        lineMemo = ""
                    End If
                    If Not iCheckRet.ExpenseLineRetList.GetAt(lineIndex).Amount Is Nothing Then
                        lineAmount = CStr(iCheckRet.ExpenseLineRetList.GetAt(lineIndex).Amount.GetValue())
                    Else
                        lineAmount = ""
                    End If
                    ' An expense line with no memo is described by its account name.
                    If lineMemo.Length = 0 Then lineMemo = lineAccount
                    ' Each expense line is appended as
                    ' '~ExpenseMemo:…~Date:…~Amount:…~Type:Check|', so its records begin with '~'
                    ' and end with '|'. For example, a 40 line to Fuel with no memo adds
                    ' '~ExpenseMemo:Fuel~Date:<short date>~Amount:40~Type:Check|'.
                    tran.TranItems = tran.TranItems & "~ExpenseMemo:" & lineMemo & "~Date:" & tran.TranDate.ToShortDateString() & "~Amount:" & lineAmount & "~Type:Check|"
                Next
                ' The trailing '|' is dropped here only when no item lines follow. Otherwise it
                ' stays as the separator before the first item record, and the item block trims
                ' the final one.
                If tran.TranItems.Length > 0 AndAlso iCheckRet.ORItemLineRetList Is Nothing Then
                    tran.TranItems = tran.TranItems.Substring(0, tran.TranItems.Length - 1)
                End If
            End If
            If Not iCheckRet.ORItemLineRetList Is Nothing Then
                Dim itemDesc As String
                Dim itemAmount As String
                ' Each entry is read through ItemLineRet directly, so every entry must hold an
                ' item line.
                For itemIndex As Integer = 0 To iCheckRet.ORItemLineRetList.Count - 1
                    If Not iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.ItemRef Is Nothing Then
                        itemName = iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.ItemRef.FullName.GetValue()
                    Else
                        itemName = ""
                    End If
                    If Not iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.Desc Is Nothing Then
                        itemDesc = iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.Desc.GetValue()
                    Else
                        itemDesc = ""
                    End If
                    If Not iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.Amount Is Nothing Then
                        ' Item amounts come from GetAsString, while expense amounts above come
                        ' from CStr of the value.
                        itemAmount = iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.Amount.GetAsString()
                    Else
                        itemAmount = ""
                    End If
                    If itemDesc.Length = 0 Then itemDesc = itemName
                    If Not iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.Quantity Is Nothing Then
                        ' The '~Quantity:' field is written only when a quantity is present, so
                        ' item records without one have one field fewer.
                        itemQuantity = String.Format("~Quantity:{0}", iCheckRet.ORItemLineRetList.GetAt(itemIndex).ItemLineRet.Quantity.GetValue())
                    Else
                        itemQuantity = ""
                    End If
                    ' Item records use 'LineType:Account~Date:' with the full date-and-time
                    ' string, not the short date used for expense lines.
                    tran.TranItems = tran.TranItems & "LineType:Account~Date:" & tran.TranDate.ToString() & itemQuantity & "~Memo:" & itemDesc & "~Amount:" & itemAmount & "|"
                Next
                If tran.TranItems.Length > 0 Then
                    tran.TranItems = tran.TranItems.Substring(0, tran.TranItems.Length - 1)
                End If
            End If
            log.Debug("Exit" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error reading check information ", ex)
            Throw ex
        End Try
    End Sub

#End Region

#Region "Bill Pay Functions"

    ''' <summary>
    ''' Fills the caller's row from a bill payment made by credit card, adding one TranItems record
    ''' for each bill it paid. For each paid bill, it looks up the stored bill through GetBills to
    ''' get that bill's memo, description and total. It then offsets the applied amount by any total
    ''' parsed from the description.
    ''' </summary>
    Private Sub ParseBillPayCreditCardRet(ByVal creditCardRet As QBFC13Lib.IBillPaymentCreditCardRet, ByRef tran As BankTransactionsRow)
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim bankTran As VelvoTix.CommonClasses.CommonStructs.BankTransaction
        Dim appliedItem As String
        Dim billMemo As String
        Dim appliedAmount As String
        Dim appliedDate As String
        Dim billTxnID As String
        Dim appliedRefNo As String
        Dim appliedDiscount As String
        Dim billDescription As String
        Dim creditAmount As Decimal = 0D
        Dim billTotal As Decimal = 0D
        Try
            bankTran = New VelvoTix.CommonClasses.CommonStructs.BankTransaction
            bankTran.ClearBankTran()
            ' The APAccountRef name is stored as BankAcct, and TranType is Check, as for ordinary
            ' checks.
            If Not creditCardRet.APAccountRef.FullName Is Nothing Then
                tran.BankAcct = creditCardRet.APAccountRef.FullName.GetValue()
            End If
            tran.TranType = "Check"
            If Not creditCardRet.PayeeEntityRef Is Nothing Then
                tran.Payee = creditCardRet.PayeeEntityRef.FullName.GetValue()
            End If
            If Not creditCardRet.Amount Is Nothing Then
                tran.Amount = -creditCardRet.Amount.GetValue()
            End If
            If Not creditCardRet.Memo Is Nothing Then
                tran.Memo = creditCardRet.Memo.GetValue()
            End If
            If Not creditCardRet.RefNumber Is Nothing Then
                tran.RefNo = creditCardRet.RefNumber.GetValue()
            End If
            If Not creditCardRet.AppliedToTxnRetList Is Nothing Then
                Dim billsTable As New BillsDataTable
                For appliedIndex As Integer = 0 To creditCardRet.AppliedToTxnRetList.Count - 1
                    appliedItem = ""
                    ' creditAmount is reset for each bill so that one bill's credit is never
                    ' applied to the next. billTotal is reset only on the lookup-miss path, so a
                    ' bill with no TxnID reuses the previous bill's total, or 0 for the first
                    ' bill.
                    creditAmount = 0D
                    Dim amountWithOutCredit As Decimal
                    If Not creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).TxnID Is Nothing Then
                        billTxnID = creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).TxnID.GetValue()
                        billsTable = GetBills("TxnId", billTxnID)
                        Dim billView As New DataView(billsTable)
                        ' The view re-filters the lookup result on TxnId. Only a single matching
                        ' row is used; zero or several matches blank the memo and description and
                        ' zero the total.
                        billView.RowFilter = String.Format("TxnId like '{0}'", creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).TxnID.GetValue().ToString())
                        If billView.Count = 1 Then
                            billMemo = CStr(billView(0)("Memo"))
                            billDescription = CStr(billView(0)("Description"))
                            billTotal = CDec(billView(0)("Amount"))
                            If Not String.IsNullOrWhiteSpace(billDescription) Then
                                If billDescription.Contains("TotalAmount") Then
                                    ' Reads the number between 'TotalAmount:' (12 characters,
                                    ' skipped by the +12) and the next '~'. For example, a
                                    ' description holding 'TotalAmount:50.00~' gives a
                                    ' creditAmount of -50.00. A '~' must follow the number, or the
                                    ' Substring call throws.
                                    Dim totalText As String = billDescription.Substring(billDescription.IndexOf("TotalAmount:") + 12)
                                    totalText = totalText.Substring(0, totalText.IndexOf("~"))
                                    creditAmount = -Decimal.Parse(totalText)
                                End If
                            End If
                        Else
                            billMemo = ""
                            billDescription = ""
                            billTotal = 0D
                        End If
                    Else
                        billMemo = ""
                        billDescription = ""
                    End If
                    If Not creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).TxnDate Is Nothing Then
                        appliedDate = creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).TxnDate.GetValue().ToShortDateString()
                    Else
                        appliedDate = ""
                    End If
                    If Not creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).RefNumber Is Nothing Then
                        appliedRefNo = creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).RefNumber.GetValue()
                    Else
                        appliedRefNo = ""
                    End If
                    If Not creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).Amount Is Nothing Then
                        appliedAmount = CStr(creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).Amount.GetValue())
                    Else
                        appliedAmount = ""
                    End If
                    If Not creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).DiscountAmount Is Nothing Then
                        appliedDiscount = creditCardRet.AppliedToTxnRetList.GetAt(appliedIndex).DiscountAmount.GetValue().ToString()
                    Else
                        appliedDiscount = ""
                    End If
                    ' amountWithOutCredit is the applied amount plus the negated credit, so an
                    ' applied 150 with a parsed total of 50 gives 100. Decimal.Parse requires the
                    ' applied Amount to be present, because the empty string used for a missing
                    ' amount throws.
                    amountWithOutCredit = Decimal.Parse(appliedAmount) + creditAmount
                    ' Record layout:
                    ' "Date:~AmountWithOutCredit:~InvoiceNbr:~Amount:~Type:BillPayment~TotalAmount:~Discount:~Memo:<memo>|"
                    ' followed by the bill description and "|".
                    tran.TranItems = tran.TranItems & "Date:" & appliedDate & "~AmountWithOutCredit:" & amountWithOutCredit.ToString() & "~InvoiceNbr:" & appliedRefNo & "~Amount:" & appliedAmount & "~Type:BillPayment~TotalAmount:" & billTotal.ToString() & "~Discount:" & appliedDiscount & "~Memo:" & billMemo & "|" & billDescription & "|"
                Next
                ' Drops the final '|', which closes the last bill's description.
                If tran.TranItems.Length > 0 Then
                    tran.TranItems = tran.TranItems.Substring(0, tran.TranItems.Length - 1)
                End If
            End If
            ' TxnDate and TxnID are set after the items are built and without null checks; TxnID
            ' again fills both TxnID and AcctSoftID.
            tran.TranDate = creditCardRet.TxnDate.GetValue()
            tran.TxnID = creditCardRet.TxnID.GetValue()
            tran.AcctSoftID = creditCardRet.TxnID.GetValue()
            tran.Status = "QB"
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error reading check information ", ex)
            Throw ex
        End Try
    End Sub

#End Region

#Region "Deposit Functions"

    ''' <summary>
    ''' Sends a deposit built from the row to QuickBooks and lets ParseRspStatus record the response
    ''' on that same row. Without a session manager, it throws ConnectionFailure before building
    ''' anything.
    ''' </summary>
    Public Overloads Sub ReceivePayment(ByRef iBankTran As BankTransactionsRow)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet = GetLatestMsgSetRequest()
                ' roeContinue tells QuickBooks to keep processing the remaining requests in the
                ' set after one fails. Errors then arrive in the response instead of stopping the
                ' batch.
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                BuildPmtDepositAddRq(requestMsgSet, iBankTran)
                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error Receiving payment", ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Adds a new check built from the row, passing iIncludeVAT to the builder, and records the
    ''' QuickBooks response on the row through ParseRspStatus.
    ''' </summary>
    Private Sub AddCheck(ByRef iBankTran As BankTransactionsRow, iIncludeVAT As Boolean)
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                BuildCheckAddRq(requestMsgSet, iBankTran, iIncludeVAT)
                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error Receiving payment", ex)
            Throw ex
        End Try

    End Sub

#End Region

#Region "Check Functions"

    ''' <summary>
    ''' Modifies the existing check identified by the row's AcctSoftID. The edit sequence and
    ''' expense line ID are fetched through GetCheck first, because a QuickBooks modify request must
    ''' carry the check's current EditSequence.
    ''' </summary>
    Public Overrides Sub UpdateCheck(ByRef iBankTran As BankTransactionsRow)
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If Not QBSessionMgr Is Nothing Then
                Dim requestMsgSet = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
                Dim SquenceID As String = ""
                Dim TxnlineID As String = ""
                ' Both locals start empty, and whatever GetCheck leaves in them is passed straight
                ' to BuildCheckUpdateRq.
                GetCheck(iBankTran.AcctSoftID, SquenceID, TxnlineID)
                BuildCheckUpdateRq(requestMsgSet, iBankTran, SquenceID, TxnlineID)


                Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                ParseRspStatus(responseMsgSet, iBankTran)
            Else
                Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error Receiving payment", ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Replaces any requests already in the set with a single CheckMod for the row. Header fields
    ''' are always set. Expense lines come either from the row's Account, as one line, or from
    ''' TranItems read as XML, with one line for each row of its first table.
    ''' </summary>
    Public Sub BuildCheckUpdateRq(ByVal requestMsgSet As QBFC13Lib.IMsgSetRequest, ByRef iBankTran As BankTransactionsRow, squenceid As String, txnlineid As String)
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            If requestMsgSet Is Nothing Then Exit Sub
            ' Clearing first means the message set sent afterwards holds only this modification.
            requestMsgSet.ClearRequests()
            Dim CheckModRq As QBFC13Lib.ICheckMod = requestMsgSet.AppendCheckModRq()
            With CheckModRq
                .AccountRef.FullName.SetValue(iBankTran.BankAcct)
                ' Comparing a String to Nothing with <> treats Nothing as the empty string, so an
                ' empty payee is skipped as well as a missing one.
                If iBankTran.Payee <> Nothing Then
                    .PayeeEntityRef.FullName.SetValue(iBankTran.Payee)
                End If
                .TxnDate.SetValue(iBankTran.TranDate)
                .Memo.SetValue(iBankTran.Memo)
                If iBankTran.ToBePrinted Then
                    .IsToBePrinted.SetValue(True)
                Else
                    .IsToBePrinted.SetValue(False)
                End If
                ' TxnID and EditSequence together identify which check to change and which version
                ' of it the change is based on.
                .TxnID.SetValue(iBankTran.AcctSoftID)
                .EditSequence.SetValue(squenceid)
                .RefNumber.SetValue(iBankTran.RefNo)
            End With
            ' The single-line path runs when TranItems is empty and Account has text. Because And
            ' does not short-circuit, Account is read even when TranItems has text.
            If String.IsNullOrEmpty(iBankTran.TranItems) And iBankTran.Account.ToString.Length > 0 Then
                Dim ExpenseLineMod As QBFC13Lib.IExpenseLineMod
                ExpenseLineMod = CheckModRq.ExpenseLineModList.Append()
                With ExpenseLineMod
                    ' The line ID from GetCheck targets the check's existing expense line, so this
                    ' path edits that line instead of adding one.
                    .TxnLineID.SetValue(txnlineid)
                    .AccountRef.FullName.SetValue(iBankTran.Account)
                    If iBankTran.TranClass <> Nothing Then
                        .ClassRef.FullName.SetValue(iBankTran.TranClass)
                    End If
                    If iBankTran.CustomerJob <> Nothing Then
                        .CustomerRef.FullName.SetValue(iBankTran.CustomerJob)
                        ' Billable status is set only when a customer is given: first to not
                        ' billable, then raised to billable if the row's Billable flag is set.
                        .BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                        If iBankTran.Billable Then
                            .BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                        End If
                    End If
                    ' The row holds check amounts negated, as ParseCheckRet stores them, so the
                    ' sign is flipped back here; a row amount of -25 sends 25.
                    Dim amount As Decimal = iBankTran.Amount
                    amount = amount * -1
                    .Amount.SetValue(amount)
                End With


            Else
                'Add in split transaction line for each category
                Dim DS As New DataSet
                Dim i As Integer
                Dim sStringData As String
                Dim strReader As New IO.StringReader(iBankTran.TranItems)
                ' ReadXml infers a table from the TranItems XML. Each repeated element becomes a
                ' row in Tables(0), with columns such as Account, CustomerJob, Billable, Memo,
                ' TranClass and Amount.
                DS.ReadXml(strReader)
                For i = 0 To DS.Tables(0).Rows.Count - 1
                    Dim ExpenseLineMod As QBFC13Lib.IExpenseLineMod
                    ExpenseLineMod = CheckModRq.ExpenseLineModList.Append()

                    sStringData = DS.Tables(0).Rows(i)("Account")
                    ' Each value passes through XmlConvert.DecodeName, which turns _xHHHH_ escapes
                    ' back into characters. The Account column is read in every row with no check.
                    sStringData = XmlConvert.DecodeName(sStringData)
                    ExpenseLineMod.AccountRef.FullName.SetValue(sStringData)
                    If DS.Tables(0).Rows(i)("CustomerJob") IsNot Nothing Then
                        If DS.Tables(0).Rows(i)("CustomerJob").ToString.Length > 0 Then
                            sStringData = DS.Tables(0).Rows(i)("CustomerJob")
                            sStringData = XmlConvert.DecodeName(sStringData)
                            ExpenseLineMod.CustomerRef.FullName.SetValue(sStringData)
                            ExpenseLineMod.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                            ' A line counts as billable only when the decoded text is exactly
                            ' 'True'; any other text leaves it not billable.
                            If DS.Tables(0).Rows(i)("Billable") IsNot Nothing Then
                                If DS.Tables(0).Rows(i)("Billable").ToString.Length > 0 Then
                                    sStringData = DS.Tables(0).Rows(i)("Billable")
                                    sStringData = XmlConvert.DecodeName(sStringData)
                                    If sStringData.Equals("True") Then
                                        ExpenseLineMod.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If DS.Tables(0).Rows(i)("Memo") IsNot Nothing Then
                        If DS.Tables(0).Rows(i)("Memo").ToString.Length > 0 Then
                            sStringData = DS.Tables(0).Rows(i)("Memo")
                            sStringData = XmlConvert.DecodeName(sStringData)
                            ExpenseLineMod.Memo.SetValue(sStringData)
                        End If
                    End If
                    If DS.Tables(0).Rows(i)("TranClass") IsNot Nothing Then
                        If DS.Tables(0).Rows(i)("TranClass").ToString.Length > 0 Then
                            sStringData = DS.Tables(0).Rows(i)("TranClass")
                            sStringData = XmlConvert.DecodeName(sStringData)
                            ExpenseLineMod.ClassRef.FullName.SetValue(sStringData)
                        End If
                    End If

                    Dim newAmount As Decimal
                    ' The decoded Amount text becomes a Decimal through Visual Basic's implicit
                    ' conversion, so it must be numeric. It is sent as is, without the sign flip
                    ' applied in the single-line path.
                    newAmount = Xml.XmlConvert.DecodeName(DS.Tables(0).Rows(i)("Amount"))

                    ExpenseLineMod.Amount.SetValue(newAmount)
                Next



            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try
    End Sub

#End Region
End Class
