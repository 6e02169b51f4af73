' Queries QuickBooks through the QBFC13 session in QBSessionMgr and turns the results into bank
' transaction rows. Each Do... method gets a request set from GetLatestMsgSetRequest and has a
' Build... method append one General Detail report query for an account and date range. It sends
' the set with DoRequests and passes the first response's IReportRet to ParseReportRet or
' ParseCCReportRet, which append rows to the caller's BankTransactionsDataTable. ParseReportRet
' locates each field's column by its title before reading data rows, so the columns the builders
' request and the titles it matches must agree. IsCheckNew runs a separate check query to decide
' whether a row already exists in QuickBooks. Every method logs and rethrows on failure, and those
' that call QuickBooks throw when no session manager is set.
Imports System.Reflection
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonStructs
Imports QBFC13Lib
Imports AcctingBaseClass
Partial Public Class QBProvider
    Inherits AcctSoftBaseClass

#Region "Local Variables"

#End Region 'Local Variables

#Region "Overriden procedures"

    ''' <summary>
    ''' Looks for a check in QuickBooks on the row's date, bank account and payee whose amount is
    ''' the negation of the row's amount. Any exception, including the no-connection one thrown
    ''' below, is logged and rethrown to the caller.
    ''' </summary>
    Public Overrides Function IsCheckNew(check As CommonTables.BankTransactionsRow) As Boolean
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            ' Starts as True, so an empty result, a missing detail, a different response type or a
            ' non-zero status all report the row as new; only an amount match turns it False.
            Dim isnew = True

            ' Without a session manager no query can be made, so the Else branch throws instead of
            ' returning a default answer.
            If QBSessionMgr IsNot Nothing Then
                ' Exactly one check query is appended to this set below, which is why only
                ' response index 0 is read afterwards.
                Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                ' roeContinue asks QuickBooks to go on with any remaining requests in the set if
                ' one fails; a failure is still reported on its own response through StatusCode.
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                With requestMsgSet.AppendCheckQueryRq()

                    ' From and To are both the row's TranDate, so the query covers that single
                    ' day; a matching check entered in QuickBooks on another date is not found and
                    ' the row counts as new.
                    .ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(check.TranDate)
                    .ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(check.TranDate)
                    ' Account and payee are matched by full name, so BankAcct and Payee must hold
                    ' QuickBooks full names, including the colon-separated parent path for a
                    ' sub-account, or the filters match nothing.
                    .ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(check.BankAcct)
                    .ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(check.Payee)

                End With
                ' DoRequests sends the set over the open session and waits for QuickBooks to
                ' answer before returning.
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)

                ' Finally, let's walk through the response list. There will be just one response, as
                ' we only made one request in our request message set.
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                ' Check the response status code to make sure there are no errors
                ' responsible for failing to create the QuickBooks object for which we made the request.
                ' The response code is 0 for a success and any value for an error. The error message
                ' is returned in the response.StatusMessage field.

                If response.StatusCode = 0 Then
                    If response.Detail IsNot Nothing Then
                        Dim responseType As Short = response.Type.GetValue()

                        ' The type test guards the DirectCast below; only a check query response
                        ' carries an ICheckRetList.
                        If responseType = ENResponseType.rtCheckQueryRs Then
                            Dim checks As ICheckRetList = DirectCast(response.Detail, ICheckRetList)
                            For ii As Integer = 0 To checks.Count - 1
                                ' Each returned check is compared with the negated row amount, and
                                ' the comparison is exact. Example: a row Amount of -250.00
                                ' matches a QuickBooks check of 250.00, while a row of 250.00
                                ' would need a check of -250.00 and so finds nothing.
                                If checks.GetAt(ii).Amount.GetValue = -check.Amount Then
                                    isnew = False
                                    ' Returns on the first match; further checks for that day are
                                    ' not examined.
                                    Return isnew
                                End If
                            Next
                        End If
                    End If
                End If
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
            Return isnew
        Catch ex As Exception
            log.Error("Error Getting Check exists. ", ex)
            ' Plain Throw rethrows the caught exception with its original stack trace.
            Throw

        End Try
    End Function


#End Region 'Overriden procedures

#Region "New Trans"



    ''' <summary>
    ''' Appends check-type transactions for one account and period to bankTranList. The table is
    ''' passed ByRef but is never replaced; rows are only added through ParseReportRet, so any rows
    ''' the caller already had remain.
    ''' </summary>
    Private Sub DoCheckIssuedReportQueryRq(ByRef bankTranList As CommonTables.BankTransactionsDataTable, iAcctName As String, iStartDate As Date, iEndDate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If QBSessionMgr IsNot Nothing Then
                Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' BuildCheckIssuedReportQueryRq limits the report to five check kinds and does not
                ' request the Class column, so rows parsed from this report keep an empty class.
                BuildCheckIssuedReportQueryRq(requestMsgSet, iAcctName, iStartDate, iEndDate)
                log.Debug(requestMsgSet.ToXMLString)
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                ' Only the first response is read because exactly one report query was appended to
                ' the set.
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

                'This is what we want. 
                If response.StatusCode = 0 Then
                    ' A non-zero status or a missing detail is not raised as an error here; the
                    ' method simply exits with no rows added.
                    If response.Detail IsNot Nothing Then
                        Dim responseType As Short = response.Type.GetValue()
                        ' The DirectCast on the next line is only valid for a General Detail
                        ' report response, hence this type test.
                        If responseType = ENResponseType.rtGeneralDetailReportQueryRs Then
                            Dim ReportRet As IReportRet = DirectCast(response.Detail, IReportRet)
                            'Lets read the data now. 
                            ParseReportRet(ReportRet, bankTranList)


                        End If
                    End If
                End If
                log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            ' Throw ex rethrows the same exception object after it has been logged here.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as DoCheckIssuedReportQueryRq, but the builder limits the report to paycheck
    ''' transactions, so only payroll checks in the account and period are appended.
    ''' </summary>
    Private Sub PayrollCheckGeneralDetailReportQueryRq(ByRef bankTranList As CommonTables.BankTransactionsDataTable, iAcctName As String, iStartDate As Date, iEndDate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If QBSessionMgr IsNot Nothing Then
                Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                BuildPayrollCheckGeneralDetailReportQueryRq(requestMsgSet, iAcctName, iStartDate, iEndDate)
                log.Debug(requestMsgSet.ToXMLString)
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

                'This is what we want. 
                If response.StatusCode = 0 Then
                    If response.Detail IsNot Nothing Then
                        Dim responseType As Short = response.Type.GetValue()
                        If responseType = ENResponseType.rtGeneralDetailReportQueryRs Then
                            Dim ReportRet As IReportRet = DirectCast(response.Detail, IReportRet)
                            'Lets read the data now. 
                            ParseReportRet(ReportRet, bankTranList)


                        End If
                    End If
                End If
                log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Same flow with no transaction-type filter, so every transaction posted to the account within
    ''' the period can become a row.
    ''' </summary>
    Private Sub DoGeneralDetailReportQueryRq(ByRef bankTranList As CommonTables.BankTransactionsDataTable, iAcctName As String, iStartDate As Date, iEndDate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If QBSessionMgr IsNot Nothing Then
                Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                BuildGeneralDetailReportQueryRq(requestMsgSet, iAcctName, iStartDate, iEndDate)
                log.Debug(requestMsgSet.ToXMLString)
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

                'This is what we want. 
                If response.StatusCode = 0 Then
                    If response.Detail IsNot Nothing Then
                        Dim responseType As Short = response.Type.GetValue()
                        If responseType = ENResponseType.rtGeneralDetailReportQueryRs Then
                            Dim ReportRet As IReportRet = DirectCast(response.Detail, IReportRet)
                            'Lets read the data now. 
                            ParseReportRet(ReportRet, bankTranList)


                        End If
                    End If
                End If
                log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same unfiltered report as DoGeneralDetailReportQueryRq but hands the result to
    ''' ParseCCReportRet instead of ParseReportRet, so rows are built by that parser's rules.
    ''' </summary>
    Private Sub DoCCGeneralDetailReportQueryRq(ByRef bankTranList As CommonTables.BankTransactionsDataTable, iAcctName As String, iStartDate As Date, iEndDate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If QBSessionMgr IsNot Nothing Then
                Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

                ' This builder is shared with DoGeneralDetailReportQueryRq, so a change to its
                ' columns or filters alters the input of both ParseReportRet and ParseCCReportRet.
                BuildGeneralDetailReportQueryRq(requestMsgSet, iAcctName, iStartDate, iEndDate)

                log.Debug(requestMsgSet.ToXMLString)
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                log.Debug(responseMsgSet.ToXMLString)
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

                'This is what we want. 
                If response.StatusCode = 0 Then
                    If response.Detail IsNot Nothing Then
                        Dim responseType As Short = response.Type.GetValue()
                        If responseType = ENResponseType.rtGeneralDetailReportQueryRs Then
                            Dim ReportRet As IReportRet = DirectCast(response.Detail, IReportRet)
                            'Lets read the data now. 
                            ParseCCReportRet(ReportRet, bankTranList)


                        End If
                    End If
                End If
                log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)
            Else
                Throw New Exception("Connection to QB required for retrieval of bank account transactions retrieval")
            End If
        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Appends a Transaction Detail by Account report query for one account and date range with no
    ''' transaction-type filter. A Nothing request set returns without error and appends nothing.
    ''' </summary>
    Private Sub BuildGeneralDetailReportQueryRq(ByVal requestMsgSet As IMsgSetRequest, ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If requestMsgSet Is Nothing Then
                Return
            End If
            ' One query is appended per call; calling a builder twice on the same set adds a
            ' second report request whose response the Do... methods never read.
            Dim GeneralDetailReportQuery As IGeneralDetailReportQuery = requestMsgSet.AppendGeneralDetailReportQueryRq()
            ' The type of General Detail report
            GeneralDetailReportQuery.GeneralDetailReportType.SetValue(ENGeneralDetailReportType.gdrtTxnDetailByAccount)
            ' Listing all columns will result in a report returning
            ' ALL columns. If you do not specify the <IncludeColumn>
            ' element, then all columns will be returned by default.
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnID)
            ' Each requested column must carry a title that ParseReportRet maps (Amount, Date,
            ' Memo, Type, Ref, Num, Name, Clr, Split or Class), or its cell values are ignored
            ' when rows are read.
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icAmount)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnType)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icRefNumber)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icClearedStatus)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icMemo)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icDate)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icName)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icSplitAccount)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icClass)
            ' The account filter takes a QuickBooks full name, so iAcctName must be spelled as
            ' QuickBooks lists it, including any parent accounts.
            GeneralDetailReportQuery.ReportAccountFilter.ORReportAccountFilter.FullNameList.Add(iAcctName)
            ' Neither date is validated here; the order of iStartDate and iEndDate is left to
            ' QuickBooks.
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.FromReportDate.SetValue(iStartDate)
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.ToReportDate.SetValue(iEndDate)

            log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Matches BuildGeneralDetailReportQueryRq except for the paycheck type filter added below.
    ''' </summary>
    Private Sub BuildPayrollCheckGeneralDetailReportQueryRq(ByVal requestMsgSet As IMsgSetRequest, ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If requestMsgSet Is Nothing Then
                Return
            End If
            Dim GeneralDetailReportQuery As IGeneralDetailReportQuery = requestMsgSet.AppendGeneralDetailReportQueryRq()
            ' The type of General Detail report
            GeneralDetailReportQuery.GeneralDetailReportType.SetValue(ENGeneralDetailReportType.gdrtTxnDetailByAccount)
            ' Listing all columns will result in a report returning
            ' ALL columns. If you do not specify the <IncludeColumn>
            ' element, then all columns will be returned by default.
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnID)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icAmount)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnType)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icRefNumber)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icClearedStatus)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icMemo)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icDate)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icName)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icSplitAccount)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icClass)
            GeneralDetailReportQuery.ReportAccountFilter.ORReportAccountFilter.FullNameList.Add(iAcctName)
            ' Restricting the report to ttfPaycheck leaves out bill payments, ordinary checks and
            ' every other type in the account; adding more filter values widens it, as
            ' BuildCheckIssuedReportQueryRq does.
            GeneralDetailReportQuery.ReportTxnTypeFilter.TxnTypeFilterList.Add(ENTxnTypeFilter.ttfPaycheck)
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.FromReportDate.SetValue(iStartDate)
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.ToReportDate.SetValue(iEndDate)

            log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds a customer balance detail report query. It requests Open Balance and Original Amount,
    ''' which have no Case in ParseReportRet. The customer value is placed in the entity filter.
    ''' </summary>
    Private Sub BuildCutomerDetailReportQueryRq(ByVal requestMsgSet As IMsgSetRequest, ByVal customer As String, ByVal startdate As Date, ByVal enddate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If requestMsgSet Is Nothing Then
                Return
            End If
            ' Create the CustomDetailReport query request
            Dim GeneralDetailReportQuery As IGeneralDetailReportQuery = requestMsgSet.AppendGeneralDetailReportQueryRq()
            ' The type of General Detail report
            GeneralDetailReportQuery.GeneralDetailReportType.SetValue(ENGeneralDetailReportType.gdrtCustomerBalanceDetail)
            ' Listing all columns will result in a report returning
            ' ALL columns. If you do not specify the <IncludeColumn>
            ' element, then all columns will be returned by default.
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnID)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icAmount)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnType)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icRefNumber)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icOpenBalance)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icOriginalAmount)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icMemo)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icDate)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icName)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icSplitAccount)

            ' Unlike the other builders, this one filters by entity and sets no account filter.
            GeneralDetailReportQuery.ReportEntityFilter.ORReportEntityFilter.FullNameList.Add(customer)
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.FromReportDate.SetValue(startdate)
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.ToReportDate.SetValue(enddate)
            log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Turns a General Detail report into BankTransactions rows in two passes: first it maps column
    ''' titles to column IDs, then it reads each data row by comparing cell colIDs with those IDs.
    ''' Rows are appended as they are read, so rows added before an exception remain in the table.
    ''' </summary>
    Private Sub ParseReportRet(ByVal ReportRet As IReportRet, ByRef iBankTransList As CommonTables.BankTransactionsDataTable)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)

        Try
            ' icTxnID starts at 9 and the other indexes at 0; an index keeps its start value when
            ' no column carries its title.
            Dim icTxnID As Integer = 9
            Dim icTxnType As Integer
            Dim icRefNumber As Integer
            Dim icNum As Integer
            Dim icAmount As Integer
            Dim icDate As Integer
            Dim icSplitAccount As Integer
            Dim icMemo As Integer
            Dim icName As Integer
            Dim icClearedStatus As Integer
            Dim icClass As Integer


            If ReportRet Is Nothing Then
                Return
            End If

            'First walk through the ReportRet object. Lets print out the report titles
            Dim reportTitle As String = ReportRet.ReportTitle.GetValue()
            Dim reportSubtitle As String = ReportRet.ReportSubtitle.GetValue()
            If Not ReportRet.ReportBasis Is Nothing Then
                Dim reportBasis As ENReportBasis = ReportRet.ReportBasis.GetValue()
            End If

            Dim numRows As Integer = ReportRet.NumRows.GetValue()
            Dim numColumns As Integer = ReportRet.NumColumns.GetValue()
            Dim numColTitleRows As Integer = ReportRet.NumColTitleRows.GetValue()

            Dim iCD As Integer
            For iCD = 0 To ReportRet.ColDescList.Count - 1
                Dim colDesc As IColDesc = ReportRet.ColDescList.GetAt(iCD)
                ' Only the first title line of each column is examined, so a column whose
                ' recognised title sits on a later title row stays unmapped.
                Dim colTitle As IColTitle = colDesc.ColTitleList.GetAt(0)
                Dim iColTitleRow As Integer = colTitle.titleRow.GetValue()

                If Not colTitle.value Is Nothing Then

                    ' Matching is by exact title text as QuickBooks returns it; a title not listed
                    ' here leaves its column unmapped.
                    Select Case colTitle.value.GetValue()
                        Case "Amount"

                            icAmount = colDesc.colID.GetValue()
                        Case "Date"

                            icDate = colDesc.colID.GetValue()
                        Case "Memo"

                            icMemo = colDesc.colID.GetValue()
                        Case "Type"

                            icTxnType = colDesc.colID.GetValue()
                        Case "Ref"

                            icRefNumber = colDesc.colID.GetValue()
                        Case "Num"

                            icNum = colDesc.colID.GetValue()
                        Case "Name"

                            icName = colDesc.colID.GetValue()
                        Case "Clr"

                            icClearedStatus = colDesc.colID.GetValue()
                        Case "Split"
                            icSplitAccount = colDesc.colID.GetValue()
                        Case "Class"
                            icClass = colDesc.colID.GetValue()
                        ' Fires only for a column whose title is literally icTxnID.
                        Case "icTxnID"

                            icTxnID = colDesc.colID.GetValue()
                        Case Else

                    End Select
                End If
            Next

            ' When ReportData is Nothing, no rows are added and the method exits normally.
            If Not ReportRet.ReportData Is Nothing Then
                Dim iORReportDataList As Integer
                For iORReportDataList = 0 To ReportRet.ReportData.ORReportDataList.Count - 1
                    Dim oORReportData As IORReportData = ReportRet.ReportData.ORReportDataList.GetAt(iORReportDataList)

                    ' These initialisers reset every field for each report row; in VB a local
                    ' declared inside a loop without an initialiser keeps its value from the
                    ' previous iteration, so one row's fields would otherwise carry into the next.
                    Dim dateString As String = ""
                    Dim transactionType As String = ""
                    Dim refnum As String = ""
                    Dim splitaccount As String = ""
                    Dim memo As String = ""
                    ' Despite its name this holds a Decimal, and it stays 0 for a row with no
                    ' Amount cell.
                    Dim amountString As Decimal = 0
                    Dim txnID As String = ""
                    Dim namefrom As String = ""
                    Dim clearance As String = ""
                    Dim theClass As String = ""

                    ' Entries without a DataRow, such as text, subtotal or total rows, are
                    ' skipped.
                    If Not oORReportData.DataRow Is Nothing Then
                        If Not oORReportData.DataRow.ColDataList Is Nothing Then
                            Dim bt As New BankTransaction
                            ' After the cell loop, txnID is overwritten with the value of the
                            ' row's final cell, whichever column that is, so that value is what
                            ' reaches the new row.
                            With oORReportData.DataRow.ColDataList
                                For iColDataList As Integer = 0 To .Count - 1
                                    ' Select Case takes the first matching Case, so if two indexes
                                    ' hold the same value, such as two unmapped ones left at 0,
                                    ' the cell goes to whichever is listed first, here icTxnType
                                    ' ahead of the rest.
                                    Select Case .GetAt(iColDataList).colID.GetValue
                                        Case icTxnType
                                            transactionType = .GetAt(iColDataList).value.GetValue
                                        Case icName
                                            namefrom = .GetAt(iColDataList).value.GetValue
                                        Case icAmount
                                            ' CDec converts the cell text using the current
                                            ' culture; text it cannot convert throws and ends the
                                            ' whole parse.
                                            amountString = CDec(.GetAt(iColDataList).value.GetValue)
                                        Case icMemo
                                            memo = .GetAt(iColDataList).value.GetValue
                                        ' Num and Ref both write refnum, so when a row has both
                                        ' columns, the one that appears later in ColDataList wins.
                                        Case icNum
                                            refnum = .GetAt(iColDataList).value.GetValue
                                        Case icSplitAccount
                                            splitaccount = .GetAt(iColDataList).value.GetValue
                                            ' The split account is rebuilt segment by segment:
                                            ' split on colons, and for a segment containing a
                                            ' middle dot, keep the trimmed text after the first
                                            ' dot, up to a second dot if there is one, then rejoin
                                            ' the segments with colons. Example: Bank ·
                                            ' Checking:Payroll gives Checking: then Payroll:, and
                                            ' removing the trailing colon leaves Checking:Payroll.
                                            Dim strSplitArray() As String = splitaccount.Split(CChar(":"))
                                            splitaccount = ""
                                            For i As Integer = 0 To strSplitArray.Length - 1
                                                If strSplitArray(i).Contains("·") Then
                                                    splitaccount &= strSplitArray(i).Split("·"c)(1).Trim & ":"
                                                Else
                                                    splitaccount &= strSplitArray(i) & ":"
                                                End If
                                            Next
                                            ' This strips the colon appended after the last
                                            ' segment above.
                                            If splitaccount.EndsWith(":") Then
                                                splitaccount = splitaccount.Substring(0, splitaccount.Length - 1)
                                            End If
                                        Case icDate
                                            dateString = .GetAt(iColDataList).value.GetValue
                                        Case icTxnID
                                            txnID = .GetAt(iColDataList).value.GetValue
                                        Case icClass
                                            theClass = .GetAt(iColDataList).value.GetValue
                                        Case icRefNumber
                                            refnum = .GetAt(iColDataList).value.GetValue
                                        Case icClearedStatus
                                            clearance = .GetAt(iColDataList).value.GetValue

                                    End Select
                                Next

                                'Get the value from the end of the list.
                                txnID = .GetAt(.Count - 1).value.GetValue
                            End With

                            ' A row is added when its type or its date is non-empty, and skipped
                            ' only when both are empty. The date text still goes through CDate, so
                            ' a row with a type but date text that CDate cannot convert throws and
                            ' stops the parse, leaving the earlier rows in place.
                            If Not (String.IsNullOrEmpty(transactionType) And String.IsNullOrEmpty(dateString)) Then
                                ' Only date, type, amount, txnID (passed in two positions),
                                ' refnum, split account, memo, name, class and clearance come from
                                ' the report; the remaining arguments are fixed literals such as
                                ' QB, empty strings, False flags and a trailing 0.
                                iBankTransList.AddBankTransactionsRow(CDate(dateString), transactionType, amountString, _
                                                                      txnID, "", refnum, "", False, splitaccount, memo, namefrom, txnID, "QB", "", _
                                                                      "", "", theClass, "", "", False, False, False, clearance, "", "", "", "", "", "", "", "", "", "", 0, "")

                            End If

                        End If
                    End If
                Next
            End If
            log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Builds the report for DoCheckIssuedReportQueryRq: Transaction Detail by Account for one
    ''' account and period, limited to the five check-kind transaction types added at the end. It
    ''' requests the same columns as the other account builders except Class.
    ''' </summary>
    Private Sub BuildCheckIssuedReportQueryRq(ByVal requestMsgSet As IMsgSetRequest, ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date)
        log.Debug("Enter:" + MethodBase.GetCurrentMethod.Name)
        Try
            If requestMsgSet Is Nothing Then
                Return
            End If
            Dim GeneralDetailReportQuery As IGeneralDetailReportQuery = requestMsgSet.AppendGeneralDetailReportQueryRq()
            ' The type of General Detail report
            GeneralDetailReportQuery.GeneralDetailReportType.SetValue(ENGeneralDetailReportType.gdrtTxnDetailByAccount)
            ' Listing all columns will result in a report returning
            ' ALL columns. If you do not specify the <IncludeColumn>
            ' element, then all columns will be returned by default.
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnID)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icAmount)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icTxnType)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icRefNumber)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icClearedStatus)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icMemo)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icDate)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icName)
            GeneralDetailReportQuery.IncludeColumnList.Add(ENIncludeColumn.icSplitAccount)

            GeneralDetailReportQuery.ReportAccountFilter.ORReportAccountFilter.FullNameList.Add(iAcctName)
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.FromReportDate.SetValue(iStartDate)
            GeneralDetailReportQuery.ORReportPeriod.ReportPeriod.ToReportDate.SetValue(iEndDate)
            ' The listed type filter values are combined, so a transaction of any of these types
            ' is included.
            GeneralDetailReportQuery.ReportTxnTypeFilter.TxnTypeFilterList.Add(ENTxnTypeFilter.ttfBillPaymentCheck)
            GeneralDetailReportQuery.ReportTxnTypeFilter.TxnTypeFilterList.Add(ENTxnTypeFilter.ttfCheck)
            GeneralDetailReportQuery.ReportTxnTypeFilter.TxnTypeFilterList.Add(ENTxnTypeFilter.ttfPaycheck)
            GeneralDetailReportQuery.ReportTxnTypeFilter.TxnTypeFilterList.Add(ENTxnTypeFilter.ttfPayrollLiabilityCheck)
            GeneralDetailReportQuery.ReportTxnTypeFilter.TxnTypeFilterList.Add(ENTxnTypeFilter.ttfSalesTaxPaymentCheck)
            log.Debug("Exit:" + MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error setting transaction clearing status. ", ex)
            Throw ex
        End Try
    End Sub

#End Region 'New Trans

End Class
