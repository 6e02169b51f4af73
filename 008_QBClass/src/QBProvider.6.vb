Imports QBFC13Lib
Imports log4net
Imports VelvoTix.CommonClasses
Imports AcctingBaseClass

Partial Public Class QBProvider
    Inherits AcctSoftBaseClass

    ''' <summary>
    ''' Appends one VendorCreditAdd to requestMsgSet, with one expense line per row of expenselines
    ''' in row order. A Nothing message set returns without appending anything. The request is only
    ''' built here, not sent.
    ''' </summary>
    Private Sub BuildVendorCreditAddRq(ByRef requestMsgSet As IMsgSetRequest, _
                           ByVal billrow As CommonTables.BillsRow, ByVal expenselines As CommonTables.ExpenseLineDataTable, _
                           ByVal iIncludeVAT As Boolean)
        If requestMsgSet Is Nothing Then
            Exit Sub
        End If

        Dim oVendorCreditAdd As IVendorCreditAdd = requestMsgSet.AppendVendorCreditAddRq()

        oVendorCreditAdd.VendorRef.FullName.SetValue(billrow.Vendor)

        ' An empty value leaves the element out of the request rather than sending an empty one.
        ' The same rule holds for the date, memo, reference number, sales tax and terms below.
        If billrow.APAccount.ToString.Length > 0 Then oVendorCreditAdd.APAccountRef.FullName.SetValue(billrow.APAccount)

        ' CDate throws on text it cannot read as a date. The credit is already appended by then,
        ' so the message set keeps a partly filled request.
        If billrow.DateAdd.ToString.Length > 0 Then oVendorCreditAdd.TxnDate.SetValue(CDate(billrow.DateAdd))

        If billrow.Memo.ToString.Length > 0 Then oVendorCreditAdd.Memo.SetValue(billrow.Memo)

        If billrow.RefNo.ToString.Length > 0 Then oVendorCreditAdd.RefNumber.SetValue(billrow.RefNo)

        ' False leaves IsTaxIncluded out of the request rather than sending False.
        If iIncludeVAT Then oVendorCreditAdd.IsTaxIncluded.SetValue(True)

        If billrow.SalesTaxRef.ToString.Length > 0 Then
            oVendorCreditAdd.SalesTaxCodeRef.FullName.SetValue(billrow.SalesTaxRef)
        End If
        If billrow.Terms.ToString.Length > 0 Then oVendorCreditAdd.TermsRef.FullName.SetValue(billrow.Terms)

        ' An empty expenselines still appends a credit with no expense lines.
        For lngCtr As Integer = 0 To expenselines.Count - 1
            Dim oExpenseLineAdd As IExpenseLineAdd = oVendorCreditAdd.ExpenseLineAddList.Append

            ' The account is always sent, even when the row's AccountRef is empty.
            oExpenseLineAdd.AccountRef.FullName.SetValue(expenselines(lngCtr).AccountRef)
            ' Customer and billable status go together. With no customer, neither is sent. With a
            ' customer, the line is marked billable or not billable from the Billable flag.
            If Not String.IsNullOrEmpty(expenselines(lngCtr).CustomerRef) Then
                oExpenseLineAdd.CustomerRef.FullName.SetValue(expenselines(lngCtr).CustomerRef)
                If expenselines(lngCtr).Billable Then
                    oExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsBillable)
                ElseIf Not String.IsNullOrEmpty(expenselines(lngCtr).CustomerRef) Then
                    oExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                End If
            End If
            If Not String.IsNullOrEmpty(expenselines(lngCtr).Memo) Then
                oExpenseLineAdd.Memo.SetValue(expenselines(lngCtr).Memo)
            End If

            If Not String.IsNullOrEmpty(expenselines(lngCtr).ClassRef) Then
                oExpenseLineAdd.ClassRef.FullName.SetValue(expenselines(lngCtr).ClassRef)
            End If

            ' The amount is always sent as given, and zero or negative values are not checked
            ' here.
            oExpenseLineAdd.Amount.SetValue(expenselines(lngCtr).Amount)

        Next

    End Sub


    ''' <summary>
    ''' Get the bills for a vendor in QuickBooks.
    ''' </summary>
    Public Overrides Function GetBills(ByVal iPayee As String) As CommonTables.BillsDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Every query here needs an open session. The exception is logged by the catch below
            ' and thrown again to the caller.
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Bill Retrieval")
            End If

            Dim dtBill As New CommonTables.BillsDataTable()
            'Create the message set request object to hold our request
            Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
            ' With roeContinue, an error in one request does not stop the others in the set. Each
            ' method here appends only one request.
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            'Add the request to the message set request. 
            Dim oIBillQuery As IBillToPayQuery = requestMsgSet.AppendBillToPayQueryRq()
            oIBillQuery.PayeeEntityRef.FullName.SetValue(iPayee)

            ' The full request XML goes to the debug log before it is sent.
            log.Debug(requestMsgSet.ToXMLString())

            Dim responseMsgSet As IMsgSetResponse 'Finally, let's execute our request and do something with the response 
            responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
            ' A missing response list returns Nothing rather than an empty table. Callers must
            ' handle Nothing as well as an empty table.
            If responseMsgSet.ResponseList Is Nothing Then
                'If theres no response and no error then connection was successful
                ' but there was no data in the QB.  Therefore, success, no data.
                Return Nothing
            End If

            ' Only the first response is read, matching the single request appended above.
            Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
            Dim oIBillRetList As IBillToPayRetList = response.Detail()
            Dim lngCtrBill As Integer
            Dim billTransaction As New CommonStructs.BillTransaction
            ' A response with no detail list also returns Nothing rather than an empty table.
            If oIBillRetList Is Nothing Then
                Return Nothing
            End If
            For lngCtrBill = 0 To oIBillRetList.Count - 1
                Dim oIBillRes As IBillToPayRet = oIBillRetList.GetAt(lngCtrBill)
                Dim strTxnID As String
                Dim strTxnType As String
                Dim strAPAccount As String
                Dim strRefNo As String
                Dim strDueDate As String
                Dim decAmount As Decimal
                Dim strTxnDate As String
                Dim strMemo As String

                ' ORBillToPayRet holds either a BillToPay or the other branch of the OR. Only
                ' BillToPay entries become rows, and the other kind is skipped silently.
                If Not oIBillRes.ORBillToPayRet.BillToPay Is Nothing Then
                    strTxnID = oIBillRes.ORBillToPayRet.BillToPay.TxnID.GetValue()
                    strTxnType = oIBillRes.ORBillToPayRet.BillToPay.TxnType.GetValue()
                    strAPAccount = oIBillRes.ORBillToPayRet.BillToPay.APAccountRef.FullName.GetValue()

                    ' The Date value is turned into a String by implicit conversion, so its format
                    ' follows the current culture. The same applies to the due date.
                    strTxnDate = oIBillRes.ORBillToPayRet.BillToPay.TxnDate.GetValue()
                    ' RefNumber and DueDate are optional in the response. When missing they are
                    ' stored as "" so the row can still be added.
                    If Not oIBillRes.ORBillToPayRet.BillToPay.RefNumber Is Nothing Then
                        strRefNo = oIBillRes.ORBillToPayRet.BillToPay.RefNumber.GetValue()
                    Else
                        strRefNo = ""
                    End If

                    If Not oIBillRes.ORBillToPayRet.BillToPay.DueDate Is Nothing Then
                        strDueDate = oIBillRes.ORBillToPayRet.BillToPay.DueDate.GetValue()
                    Else
                        strDueDate = ""
                    End If

                    ' The amount column gets AmountDue from the response.
                    decAmount = oIBillRes.ORBillToPayRet.BillToPay.AmountDue.GetValue
                    ' The positional arguments must follow the Bills table's column order. The
                    ' payee column takes the iPayee passed in, not a value read from the response,
                    ' and columns this query does not return get "" or False.
                    dtBill.AddBillsRow(strTxnID, strRefNo, decAmount, "", "", iPayee, "", "", "", False, "", strAPAccount, "", "", "", strTxnDate, strDueDate, "", "", "", "", "")
                End If

            Next

            Return dtBill

        Catch ex As Exception
            log.Error("Error Retrieving getting bills for vendor: " & iPayee, ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Retrieve a list of bank accounts from the QuickBooks.
    ''' </summary>
    Public Overrides Function GetBankAccts() As CommonTables.AccountsDataTable
        ' All the account getters below only choose an account type for GetAccts.
        Return GetAccts(ENAccountType.atBank)
    End Function


    ''' <summary>
    ''' Get a list of other names from the QuickBooks file.
    ''' </summary>
    Public Overrides Function GetOtherNames() As CommonTables.OtherNamesDataTable
        Dim oIDNameArray As String()

        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim oDTOtherNames As New CommonTables.OtherNamesDataTable

            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB OtherName retrieval")
            End If

            'Create the message set request object to hold our request
            Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

            'Add the request to the message set request. 
            Dim oIOtherNameQRq As IOtherNameQuery = requestMsgSet.AppendOtherNameQueryRq
            ' Only active other names are returned.
            oIOtherNameQRq.ORListQuery.ListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
            log.Debug(requestMsgSet.ToXMLString())

            'Finally, let's execute our request and do something with the response 
            Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
            If responseMsgSet.ResponseList Is Nothing Then
                'If theres no response and no error then connection was successful
                ' but there was no data in the QB.  Therefore, success, no data.
                Return Nothing
            End If
            log.Debug(responseMsgSet.ToXMLString())
            Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
            response = responseMsgSet.ResponseList.GetAt(0)
            Dim oIARetList As IOtherNameRetList = response.Detail
            If Not oIARetList Is Nothing Then
                For lngCtr As Integer = 0 To oIARetList.Count - 1
                    Dim oIARet As IOtherNameRet = oIARetList.GetAt(lngCtr)
                    Dim strAcctnum As String
                    ' Each row is guarded on its own. A row that throws, for example on a missing
                    ' required value, is logged and skipped, and the rest still load, so the table
                    ' may be partial.
                    Try
                        If oIARet.AccountNumber Is Nothing Then
                            strAcctnum = ""
                        Else
                            strAcctnum = oIARet.AccountNumber.GetValue
                        End If

                        Dim oOtherNameRow As CommonTables.OtherNamesRow = oDTOtherNames.NewOtherNamesRow
                        oOtherNameRow.AccountNumber = strAcctnum
                        ' Other names have no hierarchy here, so level 0 is always passed.
                        oOtherNameRow.DisplayName = CreateDisplayName(oIARet.Name.GetValue(), 0, "Other Name")
                        ' Name fills both FullName and Name.
                        oOtherNameRow.FullName = oIARet.Name.GetValue
                        oOtherNameRow.Name = oIARet.Name.GetValue
                        oOtherNameRow.ListID = oIARet.ListID.GetValue()
                        oOtherNameRow.EditSequence = oIARet.EditSequence.GetValue
                        oOtherNameRow.ModificationDate = oIARet.TimeModified.GetValue()
                        ' Address parts are optional, and an absent one leaves that column at the
                        ' row default.
                        If Not oIARet.OtherNameAddress Is Nothing Then
                            If Not oIARet.OtherNameAddress.Addr1 Is Nothing Then oOtherNameRow.Addr1 = oIARet.OtherNameAddress.Addr1.GetValue
                            If Not oIARet.OtherNameAddress.Addr2 Is Nothing Then oOtherNameRow.Addr2 = oIARet.OtherNameAddress.Addr2.GetValue
                            If Not oIARet.OtherNameAddress.Addr3 Is Nothing Then oOtherNameRow.Addr3 = oIARet.OtherNameAddress.Addr3.GetValue
                            If Not oIARet.OtherNameAddress.City Is Nothing Then oOtherNameRow.City = oIARet.OtherNameAddress.City.GetValue
                            If Not oIARet.OtherNameAddress.PostalCode Is Nothing Then oOtherNameRow.PostalCode = oIARet.OtherNameAddress.PostalCode.GetValue
                            If Not oIARet.OtherNameAddress.State Is Nothing Then oOtherNameRow.State = oIARet.OtherNameAddress.State.GetValue
                            If Not oIARet.OtherNameAddress.Country Is Nothing Then oOtherNameRow.Country = oIARet.OtherNameAddress.Country.GetValue
                        End If

                        oDTOtherNames.AddOtherNamesRow(oOtherNameRow)
                    Catch ex As Exception
                        log.Error("QB Provider Get Other Names", ex)
                        Continue For
                    End Try
                Next
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return oDTOtherNames
        Catch ex As Exception
            log.Error("Error getting other names.", ex)
            Throw ex
        End Try


    End Function


    ''' <summary>
    ''' Get a list of customers from the QuickBooks file.
    ''' </summary>
    Public Overrides Function GetCustomers(minimalresults As Boolean) As CommonTables.CustomersDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim oIDNameArray As String()
        Try
            Dim oDTCustomers As New CommonTables.CustomersDataTable
            Dim blnGetMore As Boolean = True
            ' Paging works by name. The first request starts the name range at "!", and each later
            ' request starts from the last top-level customer name read on the page before.
            Dim strLastName As String = "!"

            Do While blnGetMore
                ' The session is checked again on each page, so a session cleared mid-loop throws
                ' instead of failing inside DoRequests.
                If QBSessionMgr Is Nothing Then
                    Throw New Exception("Connection to QB required for QB payee retrieval")
                End If

                'Create the message set request object to hold our request
                Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                'Add the request to the message set request. 
                Dim oICustomerQRq As ICustomerQuery = requestMsgSet.AppendCustomerQueryRq
                oICustomerQRq.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                ' The 1980-to-now modified range is wide enough to cover all records while still
                ' setting both ends of the filter.
                oICustomerQRq.ORCustomerListQuery.CustomerListFilter.FromModifiedDate.SetValue(New Date(1980, 1, 1))
                oICustomerQRq.ORCustomerListQuery.CustomerListFilter.ToModifiedDate.SetValue(Now())
                oICustomerQRq.ORCustomerListQuery.CustomerListFilter.ORNameFilter.NameRangeFilter.FromName.SetValue(strLastName)
                ' With minimalresults, only the listed elements come back. Address, balance and
                ' data extension columns then stay at their row defaults.
                If minimalresults Then
                    oICustomerQRq.IncludeRetElementList.Add("Name")
                    oICustomerQRq.IncludeRetElementList.Add("AccountNumber")
                    oICustomerQRq.IncludeRetElementList.Add("FullName")
                    oICustomerQRq.IncludeRetElementList.Add("Sublevel")
                    oICustomerQRq.IncludeRetElementList.Add("JobStatus")
                    oICustomerQRq.IncludeRetElementList.Add("ListID")
                    oICustomerQRq.IncludeRetElementList.Add("EditSequence")
                End If
                ' OwnerID "0" asks for the public data extensions, which fill DataExtRetList
                ' below. Removing it leaves that list empty and adds no extension columns or text.
                oICustomerQRq.OwnerIDList.Add("0")
                log.Debug(requestMsgSet.ToXMLString())

                'Finally, let's execute our request and do something with the response 
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
                If responseMsgSet.ResponseList Is Nothing Then
                    'If theres no response and no error then connection was successful
                    ' but there was no data in the QB.  Therefore, success, no data.
                    Return Nothing
                End If
                log.Debug(responseMsgSet.ToXMLString())
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                response = responseMsgSet.ResponseList.GetAt(0)
                Dim oICustomerRetList As ICustomerRetList = response.Detail
                If Not oICustomerRetList Is Nothing Then
                    For lngCtr As Integer = 0 To oICustomerRetList.Count - 1
                        Dim oICustomerRet As ICustomerRet = oICustomerRetList.GetAt(lngCtr)
                        Dim strAcctnum As String

                        Try
                            ' The name range is inclusive, so a later page repeats the last
                            ' name of the page before.
                            If lngCtr = 0 AndAlso oDTCustomers.Count > 0 AndAlso oICustomerRet.Name.GetValue() = strLastName Then Continue For
                            ' Only top-level entries (Sublevel 0) become rows, so jobs are left
                            ' out here. GetCustomerJobs keeps every level.
                            If oICustomerRetList.GetAt(lngCtr).Sublevel.GetValue() = 0 Then

                                If oICustomerRet.AccountNumber Is Nothing Then
                                    strAcctnum = ""
                                Else
                                    strAcctnum = oICustomerRet.AccountNumber.GetValue
                                End If

                                ' The paging position advances before the row is built, so a
                                ' top-level customer whose row later fails still moves the next
                                ' page's starting name forward.
                                strLastName = oICustomerRet.Name.GetValue()

                                Dim oCustomerRow As CommonTables.CustomersRow = oDTCustomers.NewCustomersRow
                                oCustomerRow.Name = oICustomerRet.Name.GetValue
                                oCustomerRow.FullName = oICustomerRet.FullName.GetValue
                                oCustomerRow.DisplayName = CreateDisplayName(oICustomerRet.Name.GetValue(), oICustomerRet.Sublevel.GetValue(), "Customer")
                                oCustomerRow.SubLevel = oICustomerRet.Sublevel.GetValue()
                                oCustomerRow.AccountNumber = strAcctnum

                                If Not oICustomerRet.JobStatus Is Nothing Then oCustomerRow.JobStatus = oICustomerRet.JobStatus.GetAsString
                                If Not oICustomerRet.BillAddress Is Nothing Then
                                    If Not oICustomerRet.BillAddress.Addr1 Is Nothing Then oCustomerRow.BillAddr1 = oICustomerRet.BillAddress.Addr1.GetValue
                                    If Not oICustomerRet.BillAddress.Addr2 Is Nothing Then oCustomerRow.BillAddr2 = oICustomerRet.BillAddress.Addr2.GetValue
                                    If Not oICustomerRet.BillAddress.City Is Nothing Then oCustomerRow.BillCity = oICustomerRet.BillAddress.City.GetValue
                                    If Not oICustomerRet.BillAddress.PostalCode Is Nothing Then oCustomerRow.BillPostalCode = oICustomerRet.BillAddress.PostalCode.GetValue
                                End If

                                If Not oICustomerRet.Balance Is Nothing Then oCustomerRow.Balance = oICustomerRet.Balance.GetValue
                                If Not oICustomerRet.TotalBalance Is Nothing Then oCustomerRow.TotalBalance = oICustomerRet.TotalBalance.GetValue()

                                If Not oICustomerRet.DataExtRetList Is Nothing Then
                                    ' This method resets DataExtensions to "" and puts each
                                    ' extension in its own column. GetCustomerJobs writes them as
                                    ' text into DataExtensions instead.
                                    oCustomerRow.DataExtensions = ""
                                    For lngDataExtCtr As Integer = 0 To oICustomerRet.DataExtRetList.Count - 1
                                        Dim oDataExtRet As IDataExtRet = oICustomerRet.DataExtRetList.GetAt(lngDataExtCtr)
                                        If Not oDataExtRet.DataExtValue Is Nothing Then
                                            Dim strName As String
                                            ' A "c-" prefix is stripped from the extension name,
                                            ' so "c-Region" becomes the column "Region". Each new
                                            ' name adds a string column to this table, so the
                                            ' columns depend on the company file. A stripped name
                                            ' equal to an existing column, such as "Name", writes
                                            ' into that column.
                                            If oDataExtRet.DataExtName.GetValue().ToString.StartsWith("c-") Then
                                                strName = oDataExtRet.DataExtName.GetValue().ToString.Substring(2)
                                            Else
                                                strName = oDataExtRet.DataExtName.GetValue().ToString
                                            End If
                                            If Not oDTCustomers.Columns.Contains(strName) Then
                                                oDTCustomers.Columns.Add(strName, GetType(String))
                                            End If
                                            oCustomerRow(strName) = oDataExtRet.DataExtValue.GetValue()
                                        End If
                                    Next
                                End If


                                oDTCustomers.AddCustomersRow(oCustomerRow)
                            End If
                        Catch ex As Exception
                            ' A failed row is logged and skipped, and the page continues.
                            log.Error("QB Provider: Get Customers row", ex)
                            Continue For
                        End Try
                    Next

                    'If we got a lot of customers back, try again to get more 
                    If (Not oICustomerRetList Is Nothing And oICustomerRetList.Count = 1000) And IsQBOE() Then
                        blnGetMore = True
                    Else
                        blnGetMore = False
                    End If
                Else
                    blnGetMore = False
                End If
            Loop
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return oDTCustomers
        Catch ex As Exception
            log.Error("Error getting other names.", ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Get a list of customers and jobs from the QuickBooks file.
    ''' </summary>
    Public Overrides Function GetCustomerJobs(ByVal minimalresults As Boolean) As CommonTables.CustomersDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim oIDNameArray As String()

        Try
            ' Customers and jobs of every level come back in one request, with no name paging, so
            ' the result is whatever a single query returns.
            Dim oDTCustomers As New CommonTables.CustomersDataTable

            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB payee retrieval")
            End If

            'Create the message set request object to hold our request
            Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            'Add the request to the message set request. 
            Dim oICustomerQRq As ICustomerQuery = requestMsgSet.AppendCustomerQueryRq
            oICustomerQRq.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
            oICustomerQRq.ORCustomerListQuery.CustomerListFilter.FromModifiedDate.SetValue(New Date(1980, 1, 1))
            oICustomerQRq.ORCustomerListQuery.CustomerListFilter.ToModifiedDate.SetValue(Now())

            If minimalresults Then
                oICustomerQRq.IncludeRetElementList.Add("Name")
                oICustomerQRq.IncludeRetElementList.Add("AccountNumber")
                oICustomerQRq.IncludeRetElementList.Add("FullName")
                oICustomerQRq.IncludeRetElementList.Add("Sublevel")
                oICustomerQRq.IncludeRetElementList.Add("JobStatus")
                oICustomerQRq.IncludeRetElementList.Add("ListID")
                oICustomerQRq.IncludeRetElementList.Add("EditSequence")
            End If

            oICustomerQRq.OwnerIDList.Add("0")
            log.Debug(requestMsgSet.ToXMLString())

            'Finally, let's execute our request and do something with the response 
            Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
            If responseMsgSet.ResponseList Is Nothing Then
                'If theres no response and no error then connection was successful
                ' but there was no data in the QB.  Therefore, success, no data.
                Return Nothing
            End If
            log.Debug(responseMsgSet.ToXMLString())
            Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
            response = responseMsgSet.ResponseList.GetAt(0)
            Dim oICustomerRetList As ICustomerRetList = response.Detail
            If Not oICustomerRetList Is Nothing Then
                For lngCtr As Integer = 0 To oICustomerRetList.Count - 1
                    Dim strAcctnum As String

                    Try
                        Dim oICustomerRet As ICustomerRet = oICustomerRetList.GetAt(lngCtr)
                        If oICustomerRet.AccountNumber Is Nothing Then
                            strAcctnum = ""
                        Else
                            strAcctnum = oICustomerRet.AccountNumber.GetValue
                        End If

                        Dim oCustomerRow As CommonTables.CustomersRow = oDTCustomers.NewCustomersRow
                        oCustomerRow.Name = oICustomerRet.Name.GetValue
                        oCustomerRow.FullName = oICustomerRet.FullName.GetValue
                        oCustomerRow.DisplayName = CreateDisplayName(oICustomerRet.Name.GetValue(), oICustomerRet.Sublevel.GetValue(), "Customer")
                        oCustomerRow.SubLevel = oICustomerRet.Sublevel.GetValue()
                        oCustomerRow.AccountNumber = strAcctnum
                        ' This method copies ListID and EditSequence into each row.
                        oCustomerRow.ListID = oICustomerRet.ListID.GetValue()
                        oCustomerRow.EditSequence = oICustomerRet.EditSequence.GetValue()

                        If Not oICustomerRet.JobStatus Is Nothing Then oCustomerRow.JobStatus = oICustomerRet.JobStatus.GetAsString

                        If Not oICustomerRet.BillAddress Is Nothing Then
                            If Not oICustomerRet.BillAddress.Addr1 Is Nothing Then oCustomerRow.BillAddr1 = oICustomerRet.BillAddress.Addr1.GetValue
                            If Not oICustomerRet.BillAddress.Addr2 Is Nothing Then oCustomerRow.BillAddr2 = oICustomerRet.BillAddress.Addr2.GetValue
                            If Not oICustomerRet.BillAddress.Addr3 Is Nothing Then oCustomerRow.BillAddr3 = oICustomerRet.BillAddress.Addr3.GetValue
                            If Not oICustomerRet.BillAddress.City Is Nothing Then oCustomerRow.BillCity = oICustomerRet.BillAddress.City.GetValue
                            If Not oICustomerRet.BillAddress.State Is Nothing Then oCustomerRow.BillState = oICustomerRet.BillAddress.State.GetValue
                            If Not oICustomerRet.BillAddress.PostalCode Is Nothing Then oCustomerRow.BillPostalCode = oICustomerRet.BillAddress.PostalCode.GetValue
                        End If

                        If Not oICustomerRet.Balance Is Nothing Then oCustomerRow.Balance = oICustomerRet.Balance.GetValue
                        If Not oICustomerRet.TotalBalance Is Nothing Then oCustomerRow.TotalBalance = oICustomerRet.TotalBalance.GetValue.ToString
                        If Not oICustomerRet.FirstName Is Nothing Then oCustomerRow.FirstName = oICustomerRet.FirstName.GetValue
                        If Not oICustomerRet.LastName Is Nothing Then oCustomerRow.LastName = oICustomerRet.LastName.GetValue
                        If Not oICustomerRet.Email Is Nothing Then oCustomerRow.Email = oICustomerRet.Email.GetValue
                        If Not oICustomerRet.Phone Is Nothing Then oCustomerRow.Phone = oICustomerRet.Phone.GetValue
                        ' Creation and modification times are stored as culture-formatted strings.
                        If Not oICustomerRet.TimeCreated Is Nothing Then oCustomerRow.CreationDate = oICustomerRet.TimeCreated.GetValue.ToString
                        If Not oICustomerRet.TimeModified Is Nothing Then oCustomerRow.ModificationDate = oICustomerRet.TimeModified.GetValue.ToString

                        ' Extensions become XML-like text inside a DataExtensions element, one
                        ' element per extension named by its DataExtName. Name "Region" with value
                        ' "West" gives "<Region>West</Region>". Values are XML-escaped, and names
                        ' are inserted as they are.
                        If Not oICustomerRet.DataExtRetList Is Nothing Then
                            oCustomerRow.DataExtensions &= "<DataExtensions>" & vbCrLf
                            For lngDataExtCtr As Integer = 0 To oICustomerRet.DataExtRetList.Count - 1
                                Dim oDataExtRet As IDataExtRet = oICustomerRet.DataExtRetList.GetAt(lngDataExtCtr)
                                If Not oDataExtRet.DataExtValue Is Nothing Then
                                    oCustomerRow.DataExtensions &= "<" & oDataExtRet.DataExtName.GetValue & ">" _
                                        & System.Security.SecurityElement.Escape(oDataExtRet.DataExtValue.GetValue.ToString) &
                                        "</" & oDataExtRet.DataExtName.GetValue & ">" & vbCrLf
                                End If
                            Next
                            oCustomerRow.DataExtensions &= "</DataExtensions>" & vbCrLf
                        End If

                        ' Rows that throw before this line are logged and skipped, so the table
                        ' may be partial.
                        oDTCustomers.AddCustomersRow(oCustomerRow)
                    Catch ex As Exception
                        log.Error("QB Provider:  Error getting customer/job row", ex)
                        Continue For
                    End Try

                Next
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return oDTCustomers
        Catch ex As Exception
            log.Error("Error getting other names.", ex)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Get a list of expense type accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetExpAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atExpense)
    End Function

    ''' <summary>
    ''' Get a list of other expense type accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetOtherExpAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atOtherExpense)
    End Function

    ''' <summary>
    ''' Get a list of income type accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetIncAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atIncome)
    End Function

    ''' <summary>
    ''' Get a list of other income accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetOtherIncAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atOtherIncome)
    End Function

    ''' <summary>
    ''' Get a list of other current liability accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetOtherCurrentLiabAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atOtherCurrentLiability)
    End Function

    ''' <summary>
    ''' Get a list of other current liability accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetOtherCurrentAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atOtherCurrentLiability)
    End Function

    ''' <summary>
    ''' Get a list of other asset accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetOtherAssetsAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atOtherAsset)
    End Function

    ''' <summary>
    ''' Get a list of non-posting from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetNonPostingAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atNonPosting)
    End Function

    ''' <summary>
    ''' Get a list of long term liability accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetLongLiabAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atLongTermLiability)
    End Function

    ''' <summary>
    ''' Get a list of fixed asset accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetFixedAssetAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atFixedAsset)
    End Function

    ''' <summary>
    ''' Get a list of equity account from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetEquityAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atEquity)
    End Function


    ''' <summary>
    ''' Get a list of cost of good sold accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetCGSAccts() As CommonTables.AccountsDataTable
        Return GetAccts(ENAccountType.atCostOfGoodsSold)
    End Function

    ''' <summary>
    ''' Get a list of current asset accounts from the QuickBooks file.
    ''' </summary>
    ''' <returns>CommonTables.AccountsDataTable</returns>
    Public Overrides Function GetCurrentAssetAccts() As CommonTables.AccountsDataTable
        ' Current assets map to the other-current-asset account type.
        Return GetAccts(ENAccountType.atOtherCurrentAsset)
    End Function

    ''' <summary>
    ''' Retrieve bank transactions for a specific bank account for the specified date range.
    ''' </summary>
    ''' <param name="iAcctName">name of the bank account</param>
    ''' <param name="iStartDate">Start date to get transactions for</param>
    ''' <param name="iEndDate">End date to get transactions for</param>
    ''' <returns>A dataset of transactions</returns>
    Public Overrides Function GetBankTrans(ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date) As CommonTables.BankTransactionsDataTable
        Dim odtBankTranactions As New CommonTables.BankTransactionsDataTable

        ' QBVersion must already be set, since calling Equals on Nothing throws. The match is an
        ' exact, case-sensitive string comparison, and any other value takes the report path.
        If QBVersion.Equals("QuickBooks Online Edition") Then
            Me.GetChecks(odtBankTranactions, iAcctName, iStartDate, iEndDate)
        Else
            DoGeneralDetailReportQueryRq(odtBankTranactions, iAcctName, iStartDate, iEndDate)
        End If
        Return odtBankTranactions
    End Function
    ''' <summary>
    ''' Retrieve Payroll Checks. 
    ''' </summary>
    ''' <param name="iAcctName">name of the bank account</param>
    ''' <param name="iStartDate">Start date to get transactions for</param>
    ''' <param name="iEndDate">End date to get transactions for</param>
    Public Overrides Sub GetPayrollChecks(ByVal bankTrans As CommonTables.BankTransactionsDataTable, ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date)
        ' Adds payroll checks for the account and date range to the table the caller passes in.
        PayrollCheckGeneralDetailReportQueryRq(bankTrans, iAcctName, iStartDate, iEndDate)
    End Sub

    ''' <summary>
    ''' Retrieve bank transactions for a specific bank account for the specified date range.
    ''' </summary>
    ''' <param name="iAcctName">name of the bank account</param>
    ''' <param name="iStartDate">Start date to get transactions for</param>
    ''' <param name="iEndDate">End date to get transactions for</param>
    ''' <returns>A dataset of transactions</returns>
    Public Overrides Function GetChecksIssued(ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date) As CommonTables.BankTransactionsDataTable
        Dim odtBankTranactions As New CommonTables.BankTransactionsDataTable

        ' Same edition test as GetBankTrans. Online files read checks, and every other edition
        ' runs the checks-issued report.
        If QBVersion.Equals("QuickBooks Online Edition") Then
            Me.GetChecks(odtBankTranactions, iAcctName, iStartDate, iEndDate)
        Else
            DoCheckIssuedReportQueryRq(odtBankTranactions, iAcctName, iStartDate, iEndDate)
        End If
        Return odtBankTranactions
    End Function

    ''' <summary>
    ''' Get all checks (whether expenses, bills or virtual).
    ''' For multi currency checking accounts.
    ''' </summary>
    ''' <returns>CommonTables.BankTransactionsDataTable</returns>
    Public Overrides Function GetMulitCurrencyBankTrans(ByVal iAcctName As String, ByVal iStartDate As Date, ByVal iEndDate As Date) As CommonTables.BankTransactionsDataTable
        Dim odtBankTranactions As New CommonTables.BankTransactionsDataTable
        ' This always reads checks, whatever the edition, unlike GetBankTrans and GetChecksIssued.
        Me.GetChecks(odtBankTranactions, iAcctName, iStartDate, iEndDate)
        Return odtBankTranactions
    End Function

End Class
