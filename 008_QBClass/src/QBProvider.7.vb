' Reads employees, accounts, company details and customer credit memos from the accounting company
' file through the QBFC request/response API, and returns them as the shared CommonTables data
' tables or fills caller-supplied structures. Each public method follows the same sequence. It
' requires an open QBSessionMgr, takes a message set from GetLatestMsgSetRequest, appends exactly
' one query and sets the returned elements or filters. It then sends the set with DoRequests and
' reads only the first response. Parsed results go through CreateDisplayName and the UseAcctNumber
' and QBCountryCode settings shared across the class.
Imports log4net
Imports VelvoTix
Imports VelvoTix.CommonClasses
Imports AcctingBaseClass.AcctSoftCommon

Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass

#Region "List Functions"

    ''' <summary>
    ''' Returns active employees as an EmployeesDataTable. It returns Nothing when the response has
    ''' no response list, and an empty table when the response carries no employee list.
    ''' </summary>
    Public Overrides Function GetEmployees() As VelvoTix.CommonClasses.CommonTables.EmployeesDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim response_index As Integer
            Dim em_tbl As New VelvoTix.CommonClasses.CommonTables.EmployeesDataTable

            ' A session must already exist; without one the method throws before any request is
            ' built, and the outer catch logs and rethrows it.
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bank Expense/Income account retrieval")

            ' With roeContinue, QBFC keeps processing the remaining requests in the set after an
            ' error; only one request is appended here.
            Dim msgSetRequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            'Set the message set request's attribute
            msgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            Dim empQuery As QBFC13Lib.IEmployeeQuery = msgSetRequest.AppendEmployeeQueryRq

            ' Inactive employees are excluded, so callers never see them in the returned table.
            empQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)
            ' IncludeRetElementList limits the response to the named elements. Any element not
            ' listed, or absent on the record, comes back as Nothing, which is why each optional
            ' field below is null-checked before GetValue.
            empQuery.IncludeRetElementList.Add("Name")
            empQuery.IncludeRetElementList.Add("ListID")
            empQuery.IncludeRetElementList.Add("EditSequence")
            empQuery.IncludeRetElementList.Add("AccountNumber")
            empQuery.IncludeRetElementList.Add("FirstName")
            empQuery.IncludeRetElementList.Add("MiddleName")
            empQuery.IncludeRetElementList.Add("LastName")
            empQuery.IncludeRetElementList.Add("EmployeeAddress")
            empQuery.IncludeRetElementList.Add("Addr1")
            empQuery.IncludeRetElementList.Add("Addr2")
            empQuery.IncludeRetElementList.Add("City")
            empQuery.IncludeRetElementList.Add("State")
            empQuery.IncludeRetElementList.Add("Postalcode")
            empQuery.IncludeRetElementList.Add("Phone")
            empQuery.IncludeRetElementList.Add("Email")
            empQuery.IncludeRetElementList.Add("Phone")
            empQuery.IncludeRetElementList.Add("TimeCreated")
            empQuery.IncludeRetElementList.Add("TimeModified")

            log.Debug(msgSetRequest.ToXMLString)

            ' DoRequests sends the whole message set synchronously over the open session and
            ' blocks until the response arrives.
            Dim msgSetResponse As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(msgSetRequest)
            ' Returns Nothing, not an empty table, when there is no response list, so callers must
            ' handle both outcomes.
            If msgSetResponse.ResponseList Is Nothing Then Return Nothing
            log.Debug(msgSetResponse.ToXMLString)

            ' Only one query was appended, so the first response is the only one to read.
            Dim response As QBFC13Lib.IResponse = msgSetResponse.ResponseList.GetAt(0)

            ' When Detail is Nothing the loop is skipped and an empty table is returned.
            Dim empRetList As QBFC13Lib.IEmployeeRetList = response.Detail

            If Not empRetList Is Nothing Then
                For response_index = 0 To empRetList.Count - 1
                    Dim empRet As QBFC13Lib.IEmployeeRet = empRetList.GetAt(response_index)
                    Dim acct_num As String
                    Dim row As VelvoTix.CommonClasses.CommonTables.EmployeesRow

                    ' A missing account number becomes an empty string, so the AccountNumber
                    ' column is always assigned.
                    If empRet.AccountNumber Is Nothing Then
                        acct_num = ""
                    Else : acct_num = empRet.AccountNumber.GetValue
                    End If

                    ' A per-row Try means one record that fails to map is logged and skipped while
                    ' the remaining employees are still added; the exception itself is not
                    ' included in the log entry.
                    Try
                        row = em_tbl.NewEmployeesRow()
                        row.ListID = empRet.ListID.GetValue
                        row.EditSequence = empRet.EditSequence.GetValue
                        row.Name = empRet.Name.GetValue
                        ' Employees are flat, so sublevel 0 and the fixed type "Employee" are
                        ' passed when building the display name.
                        row.DisplayName = CreateDisplayName(empRet.Name.GetValue, 0, "Employee")
                        row.AccountNumber = acct_num
                        row.SubLevel = 0

                        If Not empRet.FirstName Is Nothing Then row.FirstName = empRet.FirstName.GetValue()
                        If Not empRet.LastName Is Nothing Then row.LastName = empRet.LastName.GetValue()
                        If Not empRet.MiddleName Is Nothing Then row.MiddleName = empRet.MiddleName.GetValue()
                        ' With FirstName "Ann" and LastName "Lee", an empty middle name gives "Ann
                        ' Lee"; with MiddleName "B" it gives "Ann B Lee".
                        If String.IsNullOrEmpty(row.MiddleName) Then
                            row.FullName = String.Format("{0} {1}", row.FirstName, row.LastName)
                        Else : row.FullName = String.Format("{0} {1} {2}", row.FirstName, row.MiddleName, row.LastName)
                        End If
                        If Not empRet.Phone Is Nothing Then row.Phone = empRet.Phone.GetValue()
                        If Not empRet.Email Is Nothing Then row.Email = empRet.Email.GetValue()

                        ' Address parts are read only when the address block itself is present;
                        ' otherwise those columns stay unset.
                        If Not empRet.EmployeeAddress Is Nothing Then
                            If Not empRet.EmployeeAddress.Addr1 Is Nothing Then row.Addr1 = empRet.EmployeeAddress.Addr1.GetValue()
                            If Not empRet.EmployeeAddress.Addr2 Is Nothing Then row.Addr2 = empRet.EmployeeAddress.Addr2.GetValue()
                            If Not empRet.EmployeeAddress.Addr3 Is Nothing Then row.Addr3 = empRet.EmployeeAddress.Addr3.GetValue()
                            If Not empRet.EmployeeAddress.City Is Nothing Then row.City = empRet.EmployeeAddress.City.GetValue()
                            If Not empRet.EmployeeAddress.State Is Nothing Then row.State = empRet.EmployeeAddress.State.GetValue()
                            If Not empRet.EmployeeAddress.PostalCode Is Nothing Then row.PostalCode = empRet.EmployeeAddress.PostalCode.GetValue()
                        End If

                        ' Timestamps are stored as text through ToString, so their format follows
                        ' the current culture.
                        If Not empRet.TimeCreated Is Nothing Then row.CreationDate = empRet.TimeCreated.GetValue.ToString
                        If Not empRet.TimeModified Is Nothing Then row.ModificationDate = empRet.TimeModified.GetValue.ToString

                        em_tbl.AddEmployeesRow(row)

                    Catch ex As Exception
                        log.Error("QB Provider: Error parsing Employee row")
                    End Try
                Next
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return em_tbl
        Catch ex As Exception
            ' Any failure outside the per-row handler is logged and rethrown to the caller.
            log.Error("Error getting other names.", ex)
            Throw ex
        End Try
    End Function
#End Region

#Region "Account Functions"
    ''' <summary>
    ''' The AR, AP and credit card getters all delegate to the type-filtered GetAccts overload, so
    ''' they share its query, mapping and error behaviour.
    ''' </summary>
    Public Overrides Function GetARAccts() As VelvoTix.CommonClasses.CommonTables.AccountsDataTable
        Return GetAccts(QBFC13Lib.ENAccountType.atAccountsReceivable)
    End Function

    Public Overrides Function GetAPAccts() As VelvoTix.CommonClasses.CommonTables.AccountsDataTable
        Return GetAccts(QBFC13Lib.ENAccountType.atAccountsPayable)
    End Function

    Public Overrides Function GetCreditCardAccts() As VelvoTix.CommonClasses.CommonTables.AccountsDataTable
        Return GetAccts(QBFC13Lib.ENAccountType.atCreditCard)
    End Function

#End Region

#Region "System Info Functions"
    ''' <summary>
    ''' Fills the caller's business registration info and address from the company record. Nothing
    ''' is returned, and the arguments are left untouched when no usable response arrives.
    ''' </summary>
    Public Overrides Sub GetCompanyInfo(ByRef iBusinessRegInfo As CommonStructs.BusinessRegInfo, ByRef iAddress As CommonClasses.Address)
        If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for Company retrieval")

        If Not QBSessionMgr Is Nothing Then

            Dim msgSetRequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            'Set the message set request's attribute
            msgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            Dim companyQueryRq As QBFC13Lib.ICompanyQuery
            ' The company query takes no filters; the company file holds a single company record.
            companyQueryRq = msgSetRequest.AppendCompanyQueryRq()

            Dim msgSetResponse As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(msgSetRequest)
            ' Exits silently with the arguments unchanged when there is no response list.
            If msgSetResponse.ResponseList Is Nothing Then Exit Sub

            'We only need to look at the details in the first response
            Dim response As QBFC13Lib.IResponse = msgSetResponse.ResponseList.GetAt(0)
            'Make sure we got back what we asked for
            If (response.StatusCode = 0) Then
                ' Company fields are copied only when the response type value equals 1077; any
                ' other value leaves both arguments unchanged without an error.
                Select Case response.Type.GetValue
                    Case 1077
                        Dim companyRet As QBFC13Lib.ICompanyRet = response.Detail

                        If Not companyRet.LegalCompanyName Is Nothing Then
                            iBusinessRegInfo.BusinessName = companyRet.LegalCompanyName.GetValue
                        End If

                        ' Email and phone overwrite the caller's values only when present in the
                        ' company record.
                        If Not companyRet.Email Is Nothing Then iBusinessRegInfo.Email = companyRet.Email.GetValue
                        If Not companyRet.Phone Is Nothing Then iBusinessRegInfo.PhoneNbr = companyRet.Phone.GetValue

                        ' Every address part starts as an empty string, so SetFullAddress receives
                        ' empty strings rather than Nothing for missing parts; add3 is never read
                        ' from the record and is always passed as empty.
                        Dim add1, add2, add3, city, state, pcode As String
                        add1 = "" : add2 = "" : add3 = "" : city = "" : state = "" : pcode = ""

                        If Not companyRet.LegalAddress Is Nothing Then
                            If Not companyRet.LegalAddress.Addr1 Is Nothing Then add1 = companyRet.LegalAddress.Addr1.GetValue()
                            If Not companyRet.LegalAddress.Addr2 Is Nothing Then add2 = companyRet.LegalAddress.Addr2.GetValue()
                            If Not companyRet.LegalAddress.City Is Nothing Then city = companyRet.LegalAddress.City.GetValue()
                            ' The state is read only when QBCountryCode is exactly "US" (a
                            ' case-sensitive comparison); for any other country the state stays
                            ' empty.
                            If QBCountryCode.Equals("US") Then
                                If Not companyRet.LegalAddress.State Is Nothing Then state = companyRet.LegalAddress.State.GetValue()
                            End If
                            If Not companyRet.LegalAddress.PostalCode Is Nothing Then pcode = companyRet.LegalAddress.PostalCode.GetValue()
                        End If

                        ' add3 is passed as the last argument, after the postal code, matching
                        ' SetFullAddress's parameter order as called here.
                        iAddress.SetFullAddress(add1, add2, city, state, pcode, add3)

                End Select

            Else 'error
                ' A non-zero status code becomes a GeneralAcctSoftException carrying the
                ' response's status message, unlike the list methods, which quietly return a
                ' table.
                Dim ex As New GeneralAcctSoftException(response.StatusMessage)
                Throw ex
            End If

        End If
    End Sub

#End Region

#Region "Helper functions for GetAccts functions"
    ''' <summary>
    ''' Returns every account, unfiltered, as an AccountsDataTable; GetAllAccounts delegates here.
    ''' </summary>
    Public Function GetAccts() As VelvoTix.CommonClasses.CommonTables.AccountsDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            Dim response_index As Integer
            Dim temp As String = "                    "
            Dim acct_name As String
            Dim acct_tbl As New VelvoTix.CommonClasses.CommonTables.AccountsDataTable

            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bank Expense/Income account retrieval")

            Dim msgSetRequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            'Set the message set request's attribute
            msgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            'Add the request to the message set request. This is supported in version 2.0 or later
            Dim accountQuery As QBFC13Lib.IAccountQuery = msgSetRequest.AppendAccountQueryRq()

            'Don't need to add any filters if we're getting the whole list
            accountQuery.IncludeRetElementList.Add("FullName")
            ' These elements cover every value written to the row below; all others are left out
            ' of the response.
            accountQuery.IncludeRetElementList.Add("ListID")
            accountQuery.IncludeRetElementList.Add("EditSequence")
            accountQuery.IncludeRetElementList.Add("Name")
            accountQuery.IncludeRetElementList.Add("AccountNumber")
            accountQuery.IncludeRetElementList.Add("Sublevel")
            accountQuery.IncludeRetElementList.Add("AccountType")

            Dim msgs As String
            msgs = msgSetRequest.ToXMLString
            Dim msgSetResponse As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(msgSetRequest)
            ' Returns Nothing when there is no response list; an empty table is returned when the
            ' response has no account list.
            If msgSetResponse.ResponseList Is Nothing Then Return Nothing

            Dim response As QBFC13Lib.IResponse = msgSetResponse.ResponseList.GetAt(0)
            Dim accountRetList As QBFC13Lib.IAccountRetList = response.Detail

            If Not accountRetList Is Nothing Then
                ' The row id is the position in the response. With three accounts, the ids are 0,
                ' 1 and 2, in the order the response lists them.
                For response_index = 0 To accountRetList.Count - 1
                    Dim accountRet As QBFC13Lib.IAccountRet = accountRetList.GetAt(response_index)
                    Dim acct_num As String

                    If accountRet.AccountNumber Is Nothing Then
                        acct_num = ""
                    Else
                        ' Account numbers are trimmed in this overload; the type-filtered overload
                        ' keeps them as returned.
                        acct_num = accountRet.AccountNumber.GetValue.Trim
                    End If
                    ' When UseAcctNumber is set, the account number is passed to CreateDisplayName
                    ' as well, so the display name can include it.
                    If UseAcctNumber Then
                        acct_name = CreateDisplayName(accountRet.Name.GetValue, accountRet.Sublevel.GetValue, accountRet.AccountType.GetAsString, acct_num)
                    Else : acct_name = CreateDisplayName(accountRet.Name.GetValue, accountRet.Sublevel.GetValue, accountRet.AccountType.GetAsString)
                    End If
                    ' Argument order follows the AccountsDataTable's column order: id, number,
                    ' name, full name, type, display name, sublevel, ListID, EditSequence.
                    acct_tbl.AddAccountsRow(response_index, acct_num, accountRet.Name.GetValue, accountRet.FullName.GetValue, accountRet.AccountType.GetAsString, acct_name, accountRet.Sublevel.GetValue, accountRet.ListID.GetValue(), accountRet.EditSequence.GetValue())
                Next
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return acct_tbl
        Catch ex As Exception
            log.Error("Error getting accounts.", ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns only accounts of the given type. The request filters on the type, and each returned
    ''' row is checked again before it is added.
    ''' </summary>
    Public Function GetAccts(ByVal iAcctType As QBFC13Lib.ENAccountType) As VelvoTix.CommonClasses.CommonTables.AccountsDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            Dim response_index As Integer
            Dim acct_name As String
            Dim acct_tbl As New VelvoTix.CommonClasses.CommonTables.AccountsDataTable

            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bank Expense/Income account retrieval")

            Dim msgSetRequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            'Set the message set request's attribute
            msgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            'Add the request to the message set request. This is supported in version 2.0 or later
            Dim accountQuery As QBFC13Lib.IAccountQuery = msgSetRequest.AppendAccountQueryRq()

            ' AccountTypeList is filled with the single requested type, so the response should
            ' contain only that type.
            accountQuery.ORAccountListQuery.AccountListFilter.AccountTypeList.Add(iAcctType)
            accountQuery.IncludeRetElementList.Add("Name")
            accountQuery.IncludeRetElementList.Add("AccountNumber")
            accountQuery.IncludeRetElementList.Add("AccountType")
            accountQuery.IncludeRetElementList.Add("ListID")
            accountQuery.IncludeRetElementList.Add("EditSequence")
            accountQuery.IncludeRetElementList.Add("FullName")
            accountQuery.IncludeRetElementList.Add("Sublevel")

            log.Debug(msgSetRequest.ToXMLString)
            Dim msgSetResponse As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(msgSetRequest)
            If msgSetResponse.ResponseList Is Nothing Then Return Nothing

            log.Debug(msgSetResponse.ToXMLString)

            Dim response As QBFC13Lib.IResponse = msgSetResponse.ResponseList.GetAt(0)
            Dim accountRetList As QBFC13Lib.IAccountRetList = response.Detail

            If Not accountRetList Is Nothing Then
                For response_index = 0 To accountRetList.Count - 1
                    Dim accountRet As QBFC13Lib.IAccountRet = accountRetList.GetAt(response_index)
                    Dim acct_num As String
                    If accountRet.AccountNumber Is Nothing Then
                        acct_num = ""
                    Else
                        ' Unlike the unfiltered overload, the account number is not trimmed here.
                        acct_num = accountRet.AccountNumber.GetValue
                    End If
                    If UseAcctNumber Then
                        acct_name = CreateDisplayName(accountRet.Name.GetValue, accountRet.Sublevel.GetValue, accountRet.AccountType.GetAsString, acct_num)
                    Else
                        acct_name = CreateDisplayName(accountRet.Name.GetValue, accountRet.Sublevel.GetValue, accountRet.AccountType.GetAsString)
                    End If
                    ' Rows whose type differs from the requested one are skipped, but ids still
                    ' come from the response position. If the record at position 1 is skipped, the
                    ' table holds ids 0 and 2.
                    If accountRet.AccountType.GetValue = iAcctType Then
                        acct_tbl.AddAccountsRow(response_index, acct_num, accountRet.Name.GetValue, accountRet.FullName.GetValue, accountRet.AccountType.GetAsString, acct_name, accountRet.Sublevel.GetValue, accountRet.ListID.GetValue(), accountRet.EditSequence.GetValue())
                    End If
                Next
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return acct_tbl
        Catch ex As Exception
            log.Error("Error get account for accounttype: ", ex)
            Throw ex
        End Try
    End Function

    Public Overrides Function GetAllAccounts() As CommonTables.AccountsDataTable
        Return GetAccts()
    End Function
#End Region

#Region "Customer Functions"
    ''' <summary>
    ''' Returns credit memos matching one filter as an InvoiceDataTable. It returns Nothing when
    ''' there is no response list or no memo list, and an empty table when the status code is
    ''' non-zero.
    ''' </summary>
    Public Overrides Function GetCustomerCredits(ByVal filter As String, ByVal filtervalue As String) As VelvoTix.CommonClasses.CommonTables.InvoiceDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim msgSetRequest As QBFC13Lib.IMsgSetRequest
        Dim msgSetResponse As QBFC13Lib.IMsgSetResponse
        Dim prodOrServQuery As QBFC13Lib.ICreditMemoQuery
        Dim response As QBFC13Lib.IResponse
        Dim retDataTable As VelvoTix.CommonClasses.CommonTables.InvoiceDataTable
        Dim invList As QBFC13Lib.ICreditMemoRetList
        Dim response_index As Integer 'iterator for adding invoice items
        Dim txnid, PONumber, ARAccount, Customer, Class_Renamed, sTxnDate, RefNumber, paymethodRef, sDueDate, Memo, shipmethod As String
        Dim dFltAmtDue, dfltAmtApplied, dFltAmtOrig As Decimal
        Try
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bill Retrieval")

            retDataTable = New VelvoTix.CommonClasses.CommonTables.InvoiceDataTable

            msgSetRequest = GetLatestMsgSetRequest()
            'Set the message set request's attribute
            msgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            prodOrServQuery = msgSetRequest.AppendCreditMemoQueryRq
            ' "Customer" filters by the customer's full name and "RefNumber" by reference number.
            ' Both comparisons are case-sensitive; any other filter value sends the query without
            ' a filter. A Nothing filter throws here and is logged and rethrown by the catch.
            If filter.Equals("Customer") Then
                prodOrServQuery.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalue)
            ElseIf filter.Equals("RefNumber") Then
                prodOrServQuery.ORTxnQuery.RefNumberList.Add(filtervalue)
            End If

            log.Debug(msgSetRequest.ToXMLString)
            msgSetResponse = QBSessionMgr.DoRequests(msgSetRequest)
            If msgSetResponse.ResponseList Is Nothing Then Return Nothing

            log.Debug(msgSetResponse.ToXMLString)
            'Find invoice entry & add the invoice number
            response = msgSetResponse.ResponseList.GetAt(0)
            ' A non-zero status is not raised as an error; it falls through and returns the empty
            ' table.
            If response.StatusCode = 0 Then
                invList = response.Detail
                If invList Is Nothing Then Return Nothing
                If Not invList Is Nothing Then
                    For response_index = 0 To invList.Count - 1
                        Dim InvRet As QBFC13Lib.ICreditMemoRet = invList.GetAt(response_index)
                        Dim invad As VelvoTix.CommonClasses.CommonTables.InvoiceRow = retDataTable.NewInvoiceRow

                        txnid = InvRet.TxnID.GetValue
                        invad.ARAccount = InvRet.ARAccountRef.FullName.GetValue
                        ' The transaction date is copied with its time part as returned.
                        invad.TxnDate = InvRet.TxnDate.GetValue

                        ' Optional fields are copied to the row only when present in the record;
                        ' otherwise the row's column is left unset.
                        If Not InvRet.PONumber Is Nothing Then
                            invad.PONumber = InvRet.PONumber.GetValue
                        Else
                            PONumber = ""
                        End If

                        If Not InvRet.CustomerRef Is Nothing Then
                            invad.CustomerRef = InvRet.CustomerRef.FullName.GetValue
                        Else
                            Customer = ""
                        End If

                        If Not InvRet.ClassRef Is Nothing Then
                            invad.ClassRef = InvRet.ClassRef.FullName.GetValue
                        Else
                            Class_Renamed = ""
                        End If

                        If Not InvRet.RefNumber Is Nothing Then
                            invad.RefNumber = InvRet.RefNumber.GetValue
                        Else
                            RefNumber = ""
                        End If

                        If Not InvRet.DueDate Is Nothing Then
                            invad.DueDate = InvRet.DueDate.GetValue
                        Else
                            paymethodRef = ""
                        End If

                        If Not InvRet.ClassRef Is Nothing Then
                            Class_Renamed = InvRet.ClassRef.FullName.GetValue
                        Else
                            Class_Renamed = ""
                        End If

                        If Not InvRet.Memo Is Nothing Then
                            invad.Memo = InvRet.Memo.GetValue
                        Else
                            Memo = ""
                        End If

                        If Not InvRet.ShipMethodRef Is Nothing Then
                            invad.ShipMethod = InvRet.ShipMethodRef.FullName.GetValue
                        Else
                            shipmethod = ""
                        End If

                        ' Due is the credit remaining, original is the total, and applied is the
                        ' difference. With a total of 100 and 30 remaining, DueAmt is 30, OrigAmt
                        ' is 100 and AppliedAmt is "70".
                        dFltAmtDue = CDec(InvRet.CreditRemaining.GetValue)
                        dFltAmtOrig = CDec(InvRet.TotalAmount.GetValue)
                        dfltAmtApplied = dFltAmtOrig - dFltAmtDue

                        'Add row to DataTable
                        invad.DueAmt = dFltAmtDue
                        invad.OrigAmt = dFltAmtOrig
                        ' AppliedAmt is written as text through ToString, so it takes the current
                        ' culture's number format.
                        invad.AppliedAmt = dfltAmtApplied.ToString

                        retDataTable.AddInvoiceRow(invad)
                        ' Status and TranType are set after the row has been added; the row is the
                        ' same object held by the table, so these values still appear in the
                        ' returned table.
                        invad.Status = "SUCCESS"
                        invad.TranType = InvoiceTypes.CreditMemo.ToString
                    Next
                End If
            End If


            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return retDataTable

        Catch ex As Exception
            log.Error("Error get filtered Customer Credits. filter: " & filter & "filtervalue: " & filtervalue, ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same as the two-argument overload but also restricts the transaction date to the range from
    ''' startdate to enddate. The row mapping differs: TxnID, Customer and defaults for missing
    ''' fields are set here, while Status and TranType are not.
    ''' </summary>
    Public Overrides Function GetCustomerCredits(ByVal filter As String, ByVal filtervalue As String, ByVal startdate As Date, ByVal enddate As Date) As VelvoTix.CommonClasses.CommonTables.InvoiceDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim msgSetRequest As QBFC13Lib.IMsgSetRequest
        Dim msgSetResponse As QBFC13Lib.IMsgSetResponse
        Dim prodOrServQuery As QBFC13Lib.ICreditMemoQuery
        Dim response As QBFC13Lib.IResponse
        Dim responseIndex As Integer = 0
        Dim retDataTable As VelvoTix.CommonClasses.CommonTables.InvoiceDataTable
        Dim invList As QBFC13Lib.ICreditMemoRetList
        Dim response_index As Integer 'iterator for adding invoice items

        Try
            If QBSessionMgr Is Nothing Then Throw New Exception("Connection to QB required for QB Bill Retrieval")

            retDataTable = New VelvoTix.CommonClasses.CommonTables.InvoiceDataTable

            msgSetRequest = GetLatestMsgSetRequest()
            'Set the message set request's attribute
            msgSetRequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue
            prodOrServQuery = msgSetRequest.AppendCreditMemoQueryRq
            If filter.Equals("Customer") Then
                prodOrServQuery.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalue)
            ElseIf filter.Equals("RefNumber") Then
                prodOrServQuery.ORTxnQuery.RefNumberList.Add(filtervalue)
            End If
            ' The date range is added alongside any customer or reference-number filter, so both
            ' conditions are sent in the same query.
            prodOrServQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(startdate)
            prodOrServQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(enddate)

            log.Debug(msgSetRequest.ToXMLString)
            msgSetResponse = QBSessionMgr.DoRequests(msgSetRequest)
            If msgSetResponse.ResponseList Is Nothing Then Return Nothing

            log.Debug(msgSetResponse.ToXMLString)
            'Find invoice entry & add the invoice number
            response = msgSetResponse.ResponseList.GetAt(0)
            If response.StatusCode = 0 Then
                invList = response.Detail
                If invList Is Nothing Then Return Nothing
                If Not invList Is Nothing Then
                    For response_index = 0 To invList.Count - 1
                        Dim InvRet As QBFC13Lib.ICreditMemoRet = invList.GetAt(response_index)
                        Dim invad As VelvoTix.CommonClasses.CommonTables.InvoiceRow = retDataTable.NewInvoiceRow

                        invad.TxnID = InvRet.TxnID.GetValue
                        invad.ARAccount = InvRet.ARAccountRef.FullName.GetValue
                        ' The round trip through ToShortDateString and CDate drops the time part;
                        ' both conversions use the current culture.
                        invad.TxnDate = CDate(InvRet.TxnDate.GetValue.ToShortDateString)

                        If Not InvRet.PONumber Is Nothing Then
                            invad.PONumber = InvRet.PONumber.GetValue
                        Else
                            invad.PONumber = ""
                        End If

                        If Not InvRet.CustomerRef Is Nothing Then
                            invad.CustomerRef = InvRet.CustomerRef.FullName.GetValue
                            ' The customer's full name fills both CustomerRef and Customer, and
                            ' only CustomerRef gets an empty default when absent.
                            invad.Customer = InvRet.CustomerRef.FullName.GetValue
                        Else
                            invad.CustomerRef = ""
                        End If

                        If Not InvRet.ClassRef Is Nothing Then
                            invad.ClassRef = InvRet.ClassRef.FullName.GetValue
                        Else
                            invad.ClassRef = ""
                        End If

                        If Not InvRet.RefNumber Is Nothing Then
                            invad.RefNumber = InvRet.RefNumber.GetValue
                        Else
                            invad.RefNumber = ""
                        End If

                        If Not InvRet.DueDate Is Nothing Then
                            invad.DueDate = InvRet.DueDate.GetValue
                        Else
                            ' A credit memo without a due date gets the current date and time
                            ' rather than leaving the column empty.
                            invad.DueDate = Date.Now
                        End If

                        If Not InvRet.ClassRef Is Nothing Then
                            invad.ClassRef = InvRet.ClassRef.FullName.GetValue
                        Else
                            invad.ClassRef = ""
                        End If

                        If Not InvRet.Memo Is Nothing Then
                            invad.Memo = InvRet.Memo.GetValue
                        Else
                            invad.Memo = ""
                        End If

                        If Not InvRet.ShipMethodRef Is Nothing Then
                            invad.ShipMethod = InvRet.ShipMethodRef.FullName.GetValue
                        Else
                            invad.ShipMethod = ""
                        End If

                        ' Amounts ignore the credit remaining. DueAmt is 0, OrigAmt is the negated
                        ' total, and AppliedAmt is 0 minus that: a total of 100 gives OrigAmt -100
                        ' and AppliedAmt "100".
                        invad.DueAmt = Decimal.Zero
                        ' The total is converted to text and parsed back to Decimal in the same
                        ' culture before it is negated.
                        invad.OrigAmt = -Decimal.Parse(InvRet.TotalAmount.GetValue.ToString)
                        invad.AppliedAmt = Decimal.Subtract(invad.DueAmt, invad.OrigAmt).ToString

                        retDataTable.AddInvoiceRow(invad)
                    Next
                End If
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return retDataTable

        Catch ex As Exception
            ' Any failure is logged with the filter and value, then rethrown to the caller.
            log.Error("Error get filtered Customer Credits. filter: " & filter & "filtervalue: " & filtervalue, ex)
            Throw ex
        End Try
    End Function
#End Region

End Class
