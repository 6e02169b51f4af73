' Talks to QuickBooks through the QBFC request and response objects to update customer records and
' their custom fields, list active wage payroll items, and check for or add time-tracking entries
' taken from data rows. Each sending method gets a fresh message set from GetLatestMsgSetRequest,
' sets it to continue on error, sends it through QBSessionMgr and reads the ResponseList.
' QBSessionMgr must be open before any of them is called, or they throw at once. UpdateCustomer
' sends its modify first and, only if that succeeds, calls SetDataExtension once for each custom
' field. HasTimeEntry and AddTimeTracking read the same row columns (Employee, TransDate,
' Duration, PayrollItem, CustomerJobs), and AddTimeTracking records its outcome in the row's
' Status column.
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Imports AcctingBaseClass.AcctSoftBaseClass
Imports QBFC13Lib
Imports log4net

Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass

#Region "Vendors"


    ''' <summary>
    ''' Sends one customer-modify request built from the vendor row. Only if QuickBooks accepts it
    ''' does the method go on to write the nine custom fields, each in its own round trip through
    ''' SetDataExtension. Returns True when the modify succeeded; the results of the custom-field
    ''' calls do not affect the return value. The row is passed ByRef and its EditSequence is
    ''' replaced on success, so the same row can be modified again without reading it back.
    ''' </summary>
    Public Overrides Function UpdateCustomer(ByRef vendor As CommonTables.VendorsRow) As Boolean
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim ve As VendorsDataTable
        Dim vr As VendorsRow
        Dim sStatus As String

        Dim bResult As Boolean = False
        Dim sMessage As String = ""

        Dim iCount As Integer
        Try
            ' Every request goes through QBSessionMgr, so without a session the method fails
            ' before building anything it could not send.
            If IsNothing(QBSessionMgr) Then
                Throw New System.Exception("Connection to QB required for QB Get Items retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest
            requestMsgSet = GetLatestMsgSetRequest()

            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            Dim resMsgSet As IMsgSetResponse
            Dim pRes As IResponse

            Dim customerMod As ICustomerMod

            customerMod = requestMsgSet.AppendCustomerModRq()

            ' ListID picks the record to change. The optional fields below are set only when the
            ' row has text, so an empty column is left out of the request instead of being sent as
            ' a blank.
            customerMod.ListID.SetValue(vendor.ListID)
            If Not String.IsNullOrEmpty(vendor.Email) Then
                customerMod.Email.SetValue(vendor.Email)
            End If
            If Not String.IsNullOrEmpty(vendor.FirstName) Then
                customerMod.FirstName.SetValue(vendor.FirstName)
            End If
            If Not String.IsNullOrEmpty(vendor.LastName) Then
                customerMod.LastName.SetValue(vendor.LastName)
            End If
            If Not String.IsNullOrEmpty(vendor.Contact) Then
                customerMod.Contact.SetValue(vendor.Contact)
            End If
            If Not String.IsNullOrEmpty(vendor.BillAddr1) Then
                customerMod.BillAddress.Addr1.SetValue(vendor.BillAddr1)
            End If
            If Not String.IsNullOrEmpty(vendor.BillAddr2) Then
                customerMod.BillAddress.Addr2.SetValue(vendor.BillAddr2)
            End If
            If Not String.IsNullOrEmpty(vendor.BillAddr3) Then
                customerMod.BillAddress.Addr3.SetValue(vendor.BillAddr3)
            End If
            If Not String.IsNullOrEmpty(vendor.BillCity) Then
                customerMod.BillAddress.City.SetValue(vendor.BillCity)
            End If
            If Not String.IsNullOrEmpty(vendor.BillState) Then
                customerMod.BillAddress.State.SetValue(vendor.BillState)
            End If
            If Not String.IsNullOrEmpty(vendor.BillPostalCode) Then
                customerMod.BillAddress.PostalCode.SetValue(vendor.BillPostalCode)
            End If
            If Not String.IsNullOrEmpty(vendor.Country) Then
                customerMod.BillAddress.Country.SetValue(vendor.Country)
            End If
            ' EditSequence is always sent. QuickBooks rejects a modify whose EditSequence no
            ' longer matches the record's current one, which stops a change made since the row was
            ' read from being overwritten.
            customerMod.EditSequence.SetValue(vendor.EditSequence)
            ' The row's mobile number is stored in the customer's AltPhone field.
            If Not String.IsNullOrEmpty(vendor.MobilePhone) Then
                customerMod.AltPhone.SetValue(vendor.MobilePhone)
            End If
            log.Debug(requestMsgSet.ToXMLString)
            resMsgSet = QBSessionMgr.DoRequests(requestMsgSet)

            ' Without a response list there is no status to read, so the call is treated as
            ' failed.
            If IsNothing(resMsgSet.ResponseList) Then
                Return False
            End If
            log.Debug(resMsgSet.ToXMLString)

            pRes = resMsgSet.ResponseList.GetAt(0)
            ' Only status code 0 counts as success. Any other code leaves bResult False and skips
            ' the custom fields.
            bResult = pRes.StatusCode = 0
            If bResult Then
                Dim response As ICustomerRet
                response = pRes.Detail
                ' Keep the EditSequence that QuickBooks assigned after this change, so the next
                ' modify of this row matches.
                vendor.EditSequence = response.EditSequence.GetValue

                ' Each custom field is addressed by name on the customer's FullName. An empty
                ' value in the row makes SetDataExtension delete that field's value instead of
                ' storing a blank.
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-PaymentType", vendor.PaymentType, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-BillPayment", vendor.BillPayment, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-BankName", vendor.BankName, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-AccountType", vendor.AccountType, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-VendorType", vendor.VendorType, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-BankAccountNumber", vendor.BankAccountNumber, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-RoutingNumber", vendor.RoutingNumber, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-ACHCompanyNumber", vendor.ACHCompanyNumber, vendor.FullName)
                Call SetDataExtension(ENAssignToObject.atoCustomer, "c-PaymentInstructions", vendor.PaymentInstructions, vendor.FullName)
            Else
                log.Error("Error updating vendor. Error: " & pRes.StatusMessage)
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Global.System.Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            log.Debug("Exception thrown in Update Vendor", ex)
            ' Exceptions are logged at both Error and Debug level and then passed on to the
            ' caller.
            Throw (ex)
        End Try
        Return bResult
    End Function
    ''' <summary>
    ''' Writes or clears one custom field on a named list object in its own round trip. An empty or
    ''' Nothing value sends a single delete request. Any other value sends three requests in one
    ''' set: define the field as a 255-character string, add the value, and modify the value.
    ''' Returns True when the status that decides the outcome is 0.
    ''' </summary>
    Public Function SetDataExtension(ByVal type As ENAssignToObject, ByVal extensionname As String, _
                            ByVal extensionvalue As String, ByVal objectName As String) _
                            As Boolean
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim bResult As Boolean = False
        Try
            If IsNothing(QBSessionMgr) Then
                Throw New System.Exception("Connection to QB required for QB Get Items retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest
            requestMsgSet = GetLatestMsgSetRequest()

            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            Dim resMsgSet As IMsgSetResponse
            Dim pRes As IResponse
            ' For example, c-BankName with an empty value sends only a DataExtDel, so one response
            ' comes back and its status alone gives the result.
            If String.IsNullOrEmpty(extensionvalue) Then
                Dim datextdelrq As IDataExtDel = requestMsgSet.AppendDataExtDelRq
                datextdelrq.DataExtName.SetValue(extensionname)
                ' The owner ID is DataExtensionGUI when IsQBOE() or GetPrivateData is set, and "0"
                ' otherwise. Every request makes the same choice, so all of them refer to the same
                ' field.
                If IsQBOE() Or GetPrivateData Then
                    datextdelrq.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextdelrq.OwnerID.SetValue("0")
                End If
                ' Only vendor, other-name, customer and employee targets set ListDataExtType. Any
                ' other enum value leaves it unset.
                Select Case type
                    Case ENAssignToObject.atoVendor
                        datextdelrq.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetVendor)
                    Case ENAssignToObject.atoOtherName
                        datextdelrq.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetOtherName)
                    Case ENAssignToObject.atoCustomer
                        datextdelrq.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetCustomer)
                    Case ENAssignToObject.atoEmployee
                        datextdelrq.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetEmployee)
                End Select
                datextdelrq.ORListTxn.ListDataExt.ListObjRef.FullName.SetValue(objectName)

            Else
                ' The definition is queued first so the field exists before the add and the modify
                ' that follow in the same set are processed.
                Dim datextdefadd As IDataExtDefAdd = requestMsgSet.AppendDataExtDefAddRq
                If IsQBOE() Or GetPrivateData Then
                    datextdefadd.DataExtType.SetAsString("STR255TYPE")
                    datextdefadd.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextdefadd.OwnerID.SetValue("0")
                    datextdefadd.DataExtType.SetAsString("STR255TYPE")
                End If
                ' The ENAssignToObject value itself goes into the definition's object list, tying
                ' the field to that kind of record.
                datextdefadd.AssignToObjectList.Add(type)
                datextdefadd.DataExtName.SetValue(extensionname)

                ' Both an add and a modify carry the same value. With roeContinue both are tried,
                ' and the check below accepts either one succeeding, so the call works whether or
                ' not the object already had a value.
                Dim datextadd As IDataExtAdd = requestMsgSet.AppendDataExtAddRq
                datextadd.DataExtName.SetValue(extensionname)
                If IsQBOE() Or GetPrivateData Then
                    datextadd.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextadd.OwnerID.SetValue("0")
                End If
                datextadd.ORListTxnWithMacro.ListDataExt.ListObjRef.FullName.SetValue(objectName)
                datextadd.DataExtValue.SetValue(extensionvalue)
                Select Case type
                    Case ENAssignToObject.atoVendor
                        datextadd.ORListTxnWithMacro.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetVendor)
                    Case ENAssignToObject.atoOtherName
                        datextadd.ORListTxnWithMacro.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetOtherName)
                    Case ENAssignToObject.atoCustomer
                        datextadd.ORListTxnWithMacro.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetCustomer)
                    Case ENAssignToObject.atoEmployee
                        datextadd.ORListTxnWithMacro.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetEmployee)
                End Select

                Dim datextmod As IDataExtMod = requestMsgSet.AppendDataExtModRq
                datextmod.DataExtName.SetValue(extensionname)
                datextmod.DataExtValue.SetValue(extensionvalue)
                If IsQBOE() Or GetPrivateData Then
                    datextmod.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextmod.OwnerID.SetValue("0")
                End If
                Select Case type
                    Case ENAssignToObject.atoVendor
                        datextmod.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetVendor)
                    Case ENAssignToObject.atoOtherName
                        datextmod.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetOtherName)
                    Case ENAssignToObject.atoCustomer
                        datextmod.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetCustomer)
                    Case ENAssignToObject.atoEmployee
                        datextmod.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetEmployee)
                End Select
                datextmod.ORListTxn.ListDataExt.ListObjRef.FullName.SetValue(objectName)
            End If

            log.Debug(requestMsgSet.ToXMLString)
            resMsgSet = QBSessionMgr.DoRequests(requestMsgSet)

            If IsNothing(resMsgSet.ResponseList) Then
                Return False
            End If
            log.Debug(resMsgSet.ToXMLString)

            pRes = resMsgSet.ResponseList.GetAt(0)
            ' One response means the delete path was taken. Otherwise responses 0, 1 and 2 are the
            ' definition, the add and the modify, in that order, and the definition's status is
            ' never checked. For example, statuses [error, error, 0] still give True because the
            ' modify succeeded.
            If resMsgSet.ResponseList.Count = 1 Then
                bResult = resMsgSet.ResponseList.GetAt(0).StatusCode = 0
            Else
                bResult = (resMsgSet.ResponseList.GetAt(1).StatusCode = 0 Or resMsgSet.ResponseList.GetAt(2).StatusCode = 0)
            End If
            If bResult Then
                log.Info("Updated extension: " & "  " & objectName & ":" & extensionname)
            Else
                log.Error("Error updating vendor. Error: " & pRes.StatusMessage)
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Global.System.Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            log.Debug("Exception thrown in Update Vendor", ex)
            Throw (ex)
        End Try
        Return bResult
    End Function
    ''' <summary>
    ''' Appends the same delete requests, or define, add and modify requests, to a message set the
    ''' caller owns, without sending it. This lets several fields share one round trip. The caller
    ''' sends the set and reads the responses, and must allow for one or three requests per call
    ''' when matching responses to fields. Here the type mapping covers vendor, other-name and
    ''' customer targets.
    ''' </summary>
    Public Function SetDataExtension(ByRef requestMsgSet As IMsgSetRequest, ByVal type As ENAssignToObject, ByVal extensionname As String, _
                            ByVal extensionvalue As String, ByVal objectName As String) _
                            As Boolean
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim bResult As Boolean = False

        Try
            If String.IsNullOrEmpty(extensionvalue) Then
                Dim datextdelrq As IDataExtDel = requestMsgSet.AppendDataExtDelRq
                datextdelrq.DataExtName.SetValue(extensionname)
                If IsQBOE() Or GetPrivateData Then
                    datextdelrq.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextdelrq.OwnerID.SetValue("0")
                End If
                Select Case type
                    Case ENAssignToObject.atoVendor
                        datextdelrq.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetVendor)
                    Case ENAssignToObject.atoOtherName
                        datextdelrq.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetOtherName)
                    Case ENAssignToObject.atoCustomer
                        datextdelrq.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetCustomer)
                End Select

                datextdelrq.ORListTxn.ListDataExt.ListObjRef.FullName.SetValue(objectName)

            Else
                Dim datextdefadd As IDataExtDefAdd = requestMsgSet.AppendDataExtDefAddRq
                If IsQBOE() Or GetPrivateData Then
                    datextdefadd.DataExtType.SetAsString("STR255TYPE")
                    datextdefadd.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextdefadd.OwnerID.SetValue("0")
                    datextdefadd.DataExtType.SetAsString("STR255TYPE")
                End If
                datextdefadd.AssignToObjectList.Add(type)
                datextdefadd.DataExtName.SetValue(extensionname)

                Dim datextadd As IDataExtAdd = requestMsgSet.AppendDataExtAddRq
                datextadd.DataExtName.SetValue(extensionname)
                If IsQBOE() Or GetPrivateData Then
                    datextadd.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextadd.OwnerID.SetValue("0")
                End If
                datextadd.ORListTxnWithMacro.ListDataExt.ListObjRef.FullName.SetValue(objectName)
                datextadd.DataExtValue.SetValue(extensionvalue)
                Select Case type
                    Case ENAssignToObject.atoVendor
                        datextadd.ORListTxnWithMacro.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetVendor)
                    Case ENAssignToObject.atoOtherName
                        datextadd.ORListTxnWithMacro.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetOtherName)
                    Case ENAssignToObject.atoCustomer
                        datextadd.ORListTxnWithMacro.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetCustomer)
                End Select

                Dim datextmod As IDataExtMod = requestMsgSet.AppendDataExtModRq
                datextmod.DataExtName.SetValue(extensionname)
                datextmod.DataExtValue.SetValue(extensionvalue)
                If IsQBOE() Or GetPrivateData Then
                    datextmod.OwnerID.SetValue(DataExtensionGUI)
                Else
                    datextmod.OwnerID.SetValue("0")
                End If
                Select Case type
                    Case ENAssignToObject.atoVendor
                        datextmod.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetVendor)
                    Case ENAssignToObject.atoOtherName
                        datextmod.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetOtherName)
                    Case ENAssignToObject.atoCustomer
                        datextmod.ORListTxn.ListDataExt.ListDataExtType.SetValue(ENListDataExtType.ldetCustomer)
                End Select

                datextmod.ORListTxn.ListDataExt.ListObjRef.FullName.SetValue(objectName)
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Catch ex As Global.System.Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            log.Debug("Exception thrown in Update Vendor", ex)
            Throw (ex)
        End Try
        Return bResult
    End Function
#End Region

    Public Enum InvoiceTypes
        CreditMemo
        Invoice
        SalesReceipt
        Payment
    End Enum
    ''' <summary>
    ''' Queries QuickBooks for active wage payroll items and returns one combo display row per item,
    ''' in the order returned. Returns Nothing when no response set comes back. Returns an empty
    ''' table when the response has no detail or is not a wage item list.
    ''' </summary>
    Public Overrides Function GetPayrollItems() As VelvoTix.CommonClasses.CommonTables.ComboDisplayDataTable
        Dim dt As New VelvoTix.CommonClasses.CommonTables.ComboDisplayDataTable
        Dim sMessage As String = ""

        Dim iCount As Integer
        Dim iTypeCount As Integer
        If dt.Count = 0 Then
            If IsNothing(QBSessionMgr) Then
                Throw New System.Exception("Connection to QB required for QB Get PayrollItems retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest
            requestMsgSet = GetLatestMsgSetRequest()

            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            Dim resMsgSet As IMsgSetResponse
            Dim pRes As IResponse

            Dim payrollitemQuery As IPayrollItemWageQuery

            payrollitemQuery = requestMsgSet.AppendPayrollItemWageQueryRq()
            ' Only active items are requested, so inactive wage items never appear in the list.
            payrollitemQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)

            log.Debug("XML String for Get PayrollItem request:" & vbLf & requestMsgSet.ToXMLString)
            resMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
            If resMsgSet Is Nothing Then
                Return Nothing
            End If

            pRes = resMsgSet.ResponseList.GetAt(0)
            log.Debug("XML String for GetPayrollItem response:" & vbLf & resMsgSet.ToXMLString)
            ' Any non-negative status passes this check. The Detail check below is what skips
            ' responses that carry no list.
            If pRes.StatusCode >= 0 Then
                If Not pRes.Detail Is Nothing Then
                    Dim responseType As Short = pRes.Type.GetValue()
                    If responseType = ENResponseType.rtPayrollItemWageRetList Then
                        Dim payrollitemRetList As IPayrollItemWageRetList
                        payrollitemRetList = pRes.Detail
                        For iCount = 0 To payrollitemRetList.Count - 1
                            Dim payrollitemret As IPayrollItemWageRet
                            payrollitemret = payrollitemRetList.GetAt(iCount)
                            ' The item name fills the first two arguments, the fixed label
                            ' "Payroll Item" the third, the loop index as text the sixth, and the
                            ' item's EditSequence the last. For the third item returned, the index
                            ' text is "2".
                            dt.AddComboDisplayRow(payrollitemret.Name.GetValue, payrollitemret.Name.GetValue,
                                                  "Payroll Item", 0, 0, iCount.ToString, "", "", "", "",
                                                  payrollitemret.EditSequence.GetValue.ToString)
                        Next
                    End If
                End If
            End If
        End If
        log.Info("GetPayrollItems returned: " & dt.Count.ToString)

        Return dt
    End Function

    ''' <summary>
    ''' Looks up QuickBooks time entries for the row's Employee on the row's TransDate. Returns True
    ''' at the first entry whose duration equals the row's duration rounded to the minute, and whose
    ''' payroll item and customer also match when those columns hold text. The row must have
    ''' TransDate, Employee and Duration; PayrollItem and CustomerJobs are optional columns.
    ''' </summary>
    Public Overrides Function HasTimeEntry(row As DataRow) As Boolean
        Dim dtEntries As New DataTable
        Dim bHasTimeEntry = False
        If IsNothing(QBSessionMgr) Then
            Throw New System.Exception("Connection to QB required for QB Get PayrollItems retrieval")
        End If

        Dim requestMsgSet As IMsgSetRequest
        requestMsgSet = GetLatestMsgSetRequest()

        requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        Dim responseMsgSet As IMsgSetResponse

        Dim dtTransDate As Date = row("TransDate")

        Dim timeTrackingQuery As ITimeTrackingQuery

        timeTrackingQuery = requestMsgSet.AppendTimeTrackingQueryRq()

        ' The filter spans the whole calendar day, 00:00:00 to 23:59:59, so entries match by date
        ' whatever time the row's TransDate carries.
        Dim FromTransDate = New DateTime(dtTransDate.Year, dtTransDate.Month, dtTransDate.Day, 0, 0, 0)
        Dim ToTransDate = New DateTime(dtTransDate.Year, dtTransDate.Month, dtTransDate.Day, 23, 59, 59)


        timeTrackingQuery.ORTimeTrackingTxnQuery.TimeTrackingTxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(FromTransDate)
        timeTrackingQuery.ORTimeTrackingTxnQuery.TimeTrackingTxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(ToTransDate)

        ' The Employee text is used as a QuickBooks full name, so only that entity's entries come
        ' back.
        timeTrackingQuery.ORTimeTrackingTxnQuery.TimeTrackingTxnFilter.TimeTrackingEntityFilter.ORTimeTrackingEntityFilter.FullNameList.Add(row("Employee").ToString)


        ' Any failure from here on is logged and passed on to the caller.
        Try
            responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
            If Not responseMsgSet Is Nothing Then

                Dim responseList As IResponseList
                responseList = responseMsgSet.ResponseList
                If Not responseList Is Nothing Then
                    Dim responseCount As Integer
                    For responseCount = 0 To responseList.Count - 1
                        Dim response As IResponse
                        response = responseList.GetAt(responseCount)
                        If response.StatusCode >= 0 Then
                            If Not response.Detail Is Nothing Then
                                Dim responseType As Short
                                responseType = response.Type.GetValue()
                                Dim TimeTrackingList As ITimeTrackingRetList
                                TimeTrackingList = response.Detail
                                Dim timetrackingret As ITimeTrackingRet
                                Dim iTimeCount As Int32
                                For iTimeCount = 0 To TimeTrackingList.Count - 1
                                    timetrackingret = TimeTrackingList.GetAt(iTimeCount)
                                    Dim iHours As Short
                                    Dim iMinutes As Short
                                    Dim iSeconds As Short
                                    Dim isNegative As Boolean
                                    ' The stored duration is read as separate hours, minutes and
                                    ' seconds. The sign flag is read but plays no part in the
                                    ' comparison.
                                    timetrackingret.Duration.GetValue(iHours, iMinutes, iSeconds, isNegative)
                                    Dim ImportTimeSpan As TimeSpan

                                    ' The row's duration is rounded to the nearest minute. 1:15:29
                                    ' becomes 1:15:00, while 1:15:30 becomes New TimeSpan(1, 15,
                                    ' 60), which is 1:16:00.
                                    If DirectCast(row("Duration"), TimeSpan).Seconds < 30 Then
                                        ImportTimeSpan = New TimeSpan(DirectCast(row("Duration"), TimeSpan).Hours,
                                                                      DirectCast(row("Duration"), TimeSpan).Minutes, 0)
                                    Else
                                        ImportTimeSpan = New TimeSpan(DirectCast(row("Duration"), TimeSpan).Hours,
                                                                     DirectCast(row("Duration"), TimeSpan).Minutes, 60)
                                    End If
                                    ' With a non-empty PayrollItem, the entry must also have a
                                    ' payroll wage reference whose full name equals it exactly,
                                    ' case included. Without one, the duration alone decides.
                                    If row.Table.Columns.Contains("PayrollItem") AndAlso _
                                        Not String.IsNullOrEmpty(row("PayrollItem").ToString) Then
                                        bHasTimeEntry = ((New TimeSpan(iHours, iMinutes, iSeconds) = ImportTimeSpan) AndAlso
                                                        timetrackingret.PayrollItemWageRef IsNot Nothing AndAlso
                                                        row("PayrollItem").ToString.Equals(timetrackingret.
                                                        PayrollItemWageRef.FullName.GetValue))
                                    Else
                                        bHasTimeEntry = (New TimeSpan(iHours, iMinutes, iSeconds) = ImportTimeSpan)
                                    End If
                                    ' CustomerJobs narrows the match the same way, requiring a
                                    ' customer reference with the same full name. It can turn a
                                    ' match off but never on.
                                    If row.Table.Columns.Contains("CustomerJobs") AndAlso _
                                        Not String.IsNullOrEmpty(row("CustomerJobs").ToString) Then
                                        bHasTimeEntry = bHasTimeEntry AndAlso
                                                        timetrackingret.CustomerRef IsNot Nothing AndAlso
                                                        row("CustomerJobs").ToString.Equals(timetrackingret.CustomerRef.FullName.GetValue)
                                    End If
                                    ' bHasTimeEntry is overwritten for each entry, so leaving at
                                    ' the first match keeps a True from being replaced by a later
                                    ' entry. The set holds one request, so the outer loop sees a
                                    ' single response.
                                    If bHasTimeEntry Then
                                        Exit For
                                    End If

                                Next

                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Throw
        End Try

        Return bHasTimeEntry
    End Function

    ''' <summary>
    ''' Adds one QuickBooks time entry from the row unless its Status is already "Imported". The
    ''' outcome goes into the row's Status column: "Imported" on success, or "Error:" followed by
    ''' QuickBooks' status message. If no response set or response list comes back, Status is left
    ''' unchanged.
    ''' </summary>
    Public Overrides Sub AddTimeTracking(ByRef row As DataRow)

        ' A row already marked "Imported" is skipped, so running the import again over the same
        ' rows does not add it a second time.
        If Not row("Status").ToString.Equals("Imported") Then

            If IsNothing(QBSessionMgr) Then
                Throw New System.Exception("Connection to QB required for QB Get PayrollItems retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest
            requestMsgSet = GetLatestMsgSetRequest()

            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

            Dim timeTrackingAdd As ITimeTrackingAdd

            timeTrackingAdd = requestMsgSet.AppendTimeTrackingAddRq()

            timeTrackingAdd.EntityRef.FullName.SetValue(row("Employee").ToString)
            If row.Table.Columns.Contains("PayrollItem") Then
                If Not String.IsNullOrEmpty(row("PayrollItem").ToString) Then
                    timeTrackingAdd.PayrollItemWageRef.FullName.SetValue(row("PayrollItem").ToString)
                End If
            End If
            Dim ImportTimeSpan As TimeSpan
            ImportTimeSpan = row("Duration")

            ' Hours include whole days, so a Duration of 1.02:30:00 is sent as 26 hours, 30
            ' minutes and 0 seconds. The negative flag is always False.
            timeTrackingAdd.Duration.SetValue(ImportTimeSpan.Hours + ImportTimeSpan.Days * 24, ImportTimeSpan.Minutes, ImportTimeSpan.Seconds, False)
            timeTrackingAdd.TxnDate.SetValue(row("TransDate"))

            ' A customer is set only from a non-empty CustomerJobs. Billable status then follows
            ' the Billable column, where only the exact text "True" means billable, and stays
            ' unset if that column is missing. With no customer the entry is marked not billable.
            If row.Table.Columns.Contains("CustomerJobs") Then
                If row("CustomerJobs").ToString.Length > 0 Then
                    timeTrackingAdd.CustomerRef.FullName.SetValue(row("CustomerJobs").ToString)
                    If row.Table.Columns.Contains("Billable") Then
                        If row("Billable").ToString.Equals("True") Then
                            timeTrackingAdd.BillableStatus.SetValue(ENBillableStatus.bsBillable)
                        Else
                            timeTrackingAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                        End If
                    End If
                Else
                    timeTrackingAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)

                End If
            Else
                timeTrackingAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)

            End If
            ' ServiceItem, ClassRef and Notes are each sent only when the column exists and holds
            ' text. Their values are used as QuickBooks full names, except Notes, which is free
            ' text.
            If row.Table.Columns.Contains("ServiceItem") Then
                If row("ServiceItem").ToString.Length > 0 Then
                    timeTrackingAdd.ItemServiceRef.FullName.SetValue(row("ServiceItem").ToString)
                End If
            End If
            If row.Table.Columns.Contains("ClassRef") Then
                If row("ClassRef").ToString.Length > 0 Then
                    timeTrackingAdd.ClassRef.FullName.SetValue(row("ClassRef").ToString)
                End If
            End If
            If row.Table.Columns.Contains("Notes") Then
                If row("Notes").ToString.Length > 0 Then
                    timeTrackingAdd.Notes.SetValue(row("Notes").ToString)
                End If
            End If

            log.Debug("XML String for Add Time Entry request:" & vbLf & requestMsgSet.ToXMLString)
            Dim responseMsgSet As IMsgSetResponse
            responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
            If responseMsgSet Is Nothing Then Return
            Dim responseList As IResponseList
            responseList = responseMsgSet.ResponseList
            If responseList Is Nothing Then Return
            log.Debug("XML String for Add Time Entry response:" & vbLf & responseMsgSet.ToXMLString)
            Dim response As IResponse
            response = responseMsgSet.ResponseList.GetAt(0)
            ' Status 0 means success. A positive code has its message copied into Status so the
            ' row shows why it was not imported.
            If response.StatusCode > 0 Then
                ' The message is cut out of the response XML text. The start skips the 14
                ' characters of statusMessage= plus the opening quote, and the length runs to the
                ' next double quote. For statusMessage="Bad name" the extracted text is Bad name.
                Dim iStatusstart As Int32 = responseMsgSet.ToXMLString.IndexOf("statusMessage=") + 15
                Dim iStatusLength As Int32 = responseMsgSet.ToXMLString.Substring(iStatusstart).IndexOf("""")
                ' HtmlDecode turns XML entities in the message, such as &amp; and &quot;, back
                ' into plain text before it is stored in Status.
                row("Status") = "Error:   " & System.Net.WebUtility.HtmlDecode(
                    responseMsgSet.ToXMLString.Substring(iStatusstart, iStatusLength))

                log.Debug(row("Status").ToString)
            Else
                ' Writing to the ByRef row lets the caller see the result, and this value makes
                ' any later call skip the row.
                row("Status") = "Imported"
            End If
        End If
    End Sub
End Class
