' Sends customer, vendor, other-name and employee records to QuickBooks through the QBFC13 SDK and
' reads payment methods and bank-transaction results back. Each public method gets a new message
' set from GetLatestMsgSetRequest, appends one request, and sends it with QBSessionMgr.DoRequests.
' It then copies ListID and EditSequence from the first response back into the ByRef row. The
' update methods rely on that stored EditSequence: a modify must carry the value from the last
' read or add. After a successful modify, the vendor, other-name and employee updates also write
' nine custom data-extension fields keyed by the record's FullName.
Option Strict Off
Option Explicit On

Imports System.Reflection
Imports System.Windows.Forms
Imports AcctingBaseClass
Imports System.Data.SqlClient
Imports VelvoTix.CommonClasses
Imports System.Linq
Imports QBFC13Lib

Partial Public Class QBProvider
	Inherits AcctSoftBaseClass

    ''' <summary>
    ''' Appends a CustomerAdd request to the caller's message set without sending it. Blank fields
    ''' are left out of the request rather than sent as empty values.
    ''' </summary>
    Private Sub BuildCustomerAddRq(ByRef requestMsgSet As    _
      QBFC13Lib.IMsgSetRequest, iCustomer As CommonTables.CustomersRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        ' With no message set there is nothing to append to, so the row is silently ignored.
        If requestMsgSet Is Nothing Then Exit Sub

        Dim CustomerAdd As QBFC13Lib.ICustomerAdd


        CustomerAdd = requestMsgSet.AppendCustomerAddRq
        ' Name is set without a blank check, so an empty Name still reaches the request.
        CustomerAdd.Name.SetValue(iCustomer.Name)

        ' When FullName is longer than Name and ends with it, the text before the last separator
        ' becomes the parent reference. For example, FullName "Acme:Store" (10 characters) and
        ' Name "Store" (5) give Remove(10 - 5 - 1 = 4, 6), leaving "Acme". The code removes the
        ' last Name.Length + 1 characters, so it expects exactly one separator character before
        ' Name.
        If (Not iCustomer.FullName.Equals(iCustomer.Name) And iCustomer.FullName.Contains(iCustomer.Name)) Then
            Dim strFullName As String = iCustomer.FullName.Remove(iCustomer.FullName.Length() - iCustomer.Name.Length() - 1,
                                                      iCustomer.Name.Length() + 1)
            CustomerAdd.ParentRef.FullName.SetValue(strFullName)
        End If

        If Not String.IsNullOrEmpty(iCustomer.AccountNumber) Then
            CustomerAdd.AccountNumber.SetValue(iCustomer.AccountNumber)
        End If

        If Not String.IsNullOrEmpty(iCustomer.Company) Then
            CustomerAdd.CompanyName.SetValue(iCustomer.Company)
        End If

        If Not String.IsNullOrEmpty(iCustomer.Email) Then
            CustomerAdd.Email.SetValue(iCustomer.Email)
        End If

        If Not String.IsNullOrEmpty(iCustomer.Phone) Then
            CustomerAdd.Phone.SetValue(iCustomer.Phone)
        End If

        If Not String.IsNullOrEmpty(iCustomer.AltPhone) Then
            CustomerAdd.AltPhone.SetValue(iCustomer.AltPhone)
        End If

        If Not String.IsNullOrEmpty(iCustomer.Contact) Then
            CustomerAdd.Contact.SetValue(iCustomer.Contact)
        End If

        If Not String.IsNullOrEmpty(iCustomer.FirstName) Then
            CustomerAdd.FirstName.SetValue(iCustomer.FirstName)
        End If

        If Not String.IsNullOrEmpty(iCustomer.LastName) Then
            CustomerAdd.LastName.SetValue(iCustomer.LastName)
        End If

        If Not String.IsNullOrEmpty(iCustomer.SalesTaxItem) Then
            CustomerAdd.ItemSalesTaxRef.FullName.SetValue(iCustomer.SalesTaxItem)
        End If

        ' The customer's Name fills the first bill-address line, which shifts BillAddr1 to
        ' BillAddr3 down into Addr2 to Addr4.
        If Not String.IsNullOrEmpty(iCustomer.Name) Then
            CustomerAdd.BillAddress.Addr1.SetValue(iCustomer.Name)
        End If
        If Not String.IsNullOrEmpty(iCustomer.BillAddr1) Then
            CustomerAdd.BillAddress.Addr2.SetValue(iCustomer.BillAddr1)
        End If
        If Not String.IsNullOrEmpty(iCustomer.BillAddr2) Then
            CustomerAdd.BillAddress.Addr3.SetValue(iCustomer.BillAddr2)
        End If
        If Not String.IsNullOrEmpty(iCustomer.BillAddr3) Then
            CustomerAdd.BillAddress.Addr4.SetValue(iCustomer.BillAddr3)
        End If
        If Not String.IsNullOrEmpty(iCustomer.BillCity) Then
            CustomerAdd.BillAddress.City.SetValue(iCustomer.BillCity)
        End If
        If Not String.IsNullOrEmpty(iCustomer.BillState) Then
            CustomerAdd.BillAddress.State.SetValue(iCustomer.BillState)
        End If
        If Not String.IsNullOrEmpty(iCustomer.BillPostalCode) Then
            CustomerAdd.BillAddress.PostalCode.SetValue(iCustomer.BillPostalCode)
        End If
        If Not String.IsNullOrEmpty(iCustomer.Country) Then
            CustomerAdd.BillAddress.Country.SetValue(iCustomer.Country)
        End If

        log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub


	''' <summary>
	''' Adds one vendor, then writes the new ListID, EditSequence, AccountNumber, SubLevel and
	''' DisplayName back into the ByRef row. Returns True on success. Returns False only when no
	''' response set comes back, and throws on any other failure.
	''' </summary>
	Public Overrides Function AddVendor(ByRef iVendor As CommonTables.VendorsRow) As Boolean

		Dim retval As Boolean

		log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

		Try


			' Without a session manager there is no open QuickBooks connection, so
			' ConnectionFailure is raised. The catch block logs and rethrows it.
			If Not (QBSessionMgr Is Nothing) Then
				Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
				' With roeContinue, a failing request is reported through its status code in the
				' response instead of stopping processing of the set.
				requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue


                BuildVendorAddRq(requestMsgSet, iVendor)


                log.Debug(requestMsgSet.ToXMLString())
                ' The request and response XML are logged at debug level so the exchange can be
                ' traced.
                Dim responseMsgSet As IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)

                If responseMsgSet Is Nothing Then
                    Return False
                End If
                log.Debug(responseMsgSet.ToXMLString())

                Dim responseList As IResponseList = responseMsgSet.ResponseList

                If responseList Is Nothing Then
                    Throw New Exception("QuickBooks did not respond to your vendor add request.")
                End If

                ' Only the first response is checked, because the set holds exactly one VendorAdd
                ' request. Any nonzero status is raised with QuickBooks' own message.
                If responseList.GetAt(0).StatusCode <> 0 Then
                    Throw New Exception(responseList.GetAt(0).StatusMessage)
                End If

                Dim VendorRet As IVendorRet = responseList.GetAt(0).Detail

                ' A newly added vendor is treated as top level, and that level 0 is also passed to
                ' CreateDisplayName.
                iVendor.SubLevel = 0

                ' The returned AccountNumber can be Nothing when none was sent. In that case the
                ' row gets an empty string instead of a Nothing dereference.
                If VendorRet.AccountNumber Is Nothing Then
                    iVendor.AccountNumber = ""
                Else
                    iVendor.AccountNumber = VendorRet.AccountNumber.GetValue()
                End If
                iVendor.ListID = VendorRet.ListID.GetValue()
                ' The EditSequence stored here is what UpdateVendor later sends back so that its
                ' modify is accepted.
                iVendor.EditSequence = VendorRet.EditSequence.GetValue()
                iVendor.DisplayName = CreateDisplayName(iVendor.Name, iVendor.SubLevel, "Vendor")
                retval = True


            Else
                Throw New AcctSoftCommon.ConnectionFailure
            End If

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)

        Catch ex As Exception
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try

		Return retval


	End Function

    ''' <summary>
    ''' Appends a VendorAdd request to the caller's message set. Only non-blank row fields are set;
    ''' the caller sends the set.
    ''' </summary>
    Private Sub BuildVendorAddRq(ByRef requestMsgSet As    _
        QBFC13Lib.IMsgSetRequest, iVendor As CommonTables.VendorsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        If requestMsgSet Is Nothing Then Exit Sub

        Dim VendorAdd As QBFC13Lib.IVendorAdd


        VendorAdd = requestMsgSet.AppendVendorAddRq
        ' Name is always set, because an add request without it has no list name.
        VendorAdd.Name.SetValue(iVendor.Name)
        If Not String.IsNullOrEmpty(iVendor.Company) Then
            VendorAdd.CompanyName.SetValue(iVendor.Company)
        End If
        If Not String.IsNullOrEmpty(iVendor.AccountNumber) Then
            VendorAdd.AccountNumber.SetValue(iVendor.AccountNumber)
        End If
        If Not String.IsNullOrEmpty(iVendor.Email) Then
            VendorAdd.Email.SetValue(iVendor.Email)
        End If
        If Not String.IsNullOrEmpty(iVendor.Phone) Then
            VendorAdd.Phone.SetValue(iVendor.Phone)
        End If
        If Not String.IsNullOrEmpty(iVendor.NameOnCheck) Then
            VendorAdd.NameOnCheck.SetValue(iVendor.NameOnCheck)
        End If
        If Not String.IsNullOrEmpty(iVendor.QbVendorType) Then
            VendorAdd.VendorTypeRef.FullName.SetValue(iVendor.QbVendorType)
        End If

        If Not String.IsNullOrEmpty(iVendor.FirstName) Then
            VendorAdd.FirstName.SetValue(iVendor.FirstName)
        End If

        If Not String.IsNullOrEmpty(iVendor.LastName) Then
            VendorAdd.LastName.SetValue(iVendor.LastName)
        End If

        If Not String.IsNullOrEmpty(iVendor.Currency) Then
            ' The currency is trimmed and compared to "USD". That maps to "US Dollar", and any
            ' other non-blank code maps to "Canadian Dollar". "EUR" would therefore become
            ' "Canadian Dollar".
            If (iVendor.Currency.Trim() = "USD") Then
                VendorAdd.CurrencyRef.FullName.SetValue("US Dollar")
            Else
                VendorAdd.CurrencyRef.FullName.SetValue("Canadian Dollar")
            End If
        End If

        ' Unlike the customer builder, the vendor's bill lines map one to one, Addr1 to Addr3,
        ' with no name line in front.
        If Not String.IsNullOrEmpty(iVendor.BillAddr1) Then
            VendorAdd.VendorAddress.Addr1.SetValue(iVendor.BillAddr1)
        End If

        If Not String.IsNullOrEmpty(iVendor.BillAddr2) Then
            VendorAdd.VendorAddress.Addr2.SetValue(iVendor.BillAddr2)
        End If

        If Not String.IsNullOrEmpty(iVendor.BillAddr3) Then
            VendorAdd.VendorAddress.Addr3.SetValue(iVendor.BillAddr3)
        End If

        If Not String.IsNullOrEmpty(iVendor.BillCity) Then
            VendorAdd.VendorAddress.City.SetValue(iVendor.BillCity)
        End If

        If Not String.IsNullOrEmpty(iVendor.BillState) Then
            VendorAdd.VendorAddress.State.SetValue(iVendor.BillState)
        End If

        If Not String.IsNullOrEmpty(iVendor.BillPostalCode) Then
            VendorAdd.VendorAddress.PostalCode.SetValue(iVendor.BillPostalCode)
        End If

        If Not String.IsNullOrEmpty(iVendor.Country) Then
            VendorAdd.VendorAddress.Country.SetValue(iVendor.Country)
        End If

        If Not String.IsNullOrEmpty(iVendor.Contact) Then
            VendorAdd.Contact.SetValue(iVendor.Contact)
        End If
        If Not String.IsNullOrEmpty(iVendor.TaxID) Then
            VendorAdd.VendorTaxIdent.SetValue(iVendor.TaxID)
        End If


        log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Lists every payment method defined in QuickBooks as ComboDisplay rows. Each row uses the
    ''' method name as both of its first two values, the payment method type as the third, and the
    ''' EditSequence as the last; the other columns are fixed placeholders.
    ''' </summary>
    Public Overrides Function GetPaymentMethods() As CommonTables.ComboDisplayDataTable
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Try

            ' The message names item retrieval, but the check only guards against a missing
            ' session.
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Get Items retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            Dim responseMsgSet As IMsgSetResponse
            Dim response As IResponse
            ' The query carries no filters, so all payment methods are requested in one response.
            Dim PaymentMethodQuery As IPaymentMethodQuery = requestMsgSet.AppendPaymentMethodQueryRq()


            log.Debug(requestMsgSet.ToXMLString())
            responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)

            ' A missing response list gives Nothing, not an empty table, so callers must check for
            ' Nothing.
            If responseMsgSet.ResponseList Is Nothing Then
                Return Nothing
            End If

            log.Debug(responseMsgSet.ToXMLString())
            ' The response's status code is not read; the method relies on Detail alone.
            response = responseMsgSet.ResponseList.GetAt(0)


            Dim PayMethods As New CommonTables.ComboDisplayDataTable
            Dim PMList As IPaymentMethodRetList
            Dim pmMethodRet As IPaymentMethodRet
            PMList = response.Detail

            ' When Detail is Nothing, the empty table built above is returned, not Nothing.
            If Not (PMList Is Nothing) Then
                For i As Integer = 0 To PMList.Count - 1
                    pmMethodRet = PMList.GetAt(i)
                    ' GetValue is called directly on Name, PaymentMethodType and EditSequence, so
                    ' each returned method is expected to carry all three.
                    PayMethods.AddComboDisplayRow(pmMethodRet.Name.GetValue(), pmMethodRet.Name.GetValue(), pmMethodRet.PaymentMethodType.GetAsString(),
                                         "0", 0, CStr(0), "", "", "", "", pmMethodRet.EditSequence.GetValue().ToString())
                Next
            End If

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)

            Return PayMethods

        Catch ex As Exception
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Copies the outcome of the first response in a bank-transaction request set into the ByRef
    ''' row. It sets Status, and on success the QuickBooks transaction id; on failure it sets Status
    ''' and Message.
    ''' </summary>
    Private Sub ParseRspStatus(ByVal responseMsgSet As IMsgSetResponse, ByRef iBankTran As CommonTables.BankTransactionsRow)
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        ' A missing response set or response list leaves the row completely untouched, including
        ' its Status.
        If responseMsgSet Is Nothing Then Exit Sub
        Dim responseList As IResponseList

        responseList = responseMsgSet.ResponseList
        If responseList Is Nothing Then Exit Sub
        ' Success starts as "Imported". Only a check-modify response changes it to "Updated". A
        ' success of any type not listed below keeps "Imported" and gets no transaction id.
        If responseList.GetAt(0).StatusCode = 0 Then
            iBankTran.Status = "Imported"
            If responseList.GetAt(0).Type.GetValue = ENResponseType.rtCheckAddRs Then
                Dim ckRet As ICheckRet
                ckRet = responseList.GetAt(0).Detail

                ' AcctSoftID and TxnID both receive the same QuickBooks TxnID in every branch.
                iBankTran.AcctSoftID = ckRet.TxnID.GetValue
                iBankTran.TxnID = ckRet.TxnID.GetValue

            ElseIf responseList.GetAt(0).Type.GetValue = ENResponseType.rtCheckModRs Then
                ' This branch runs after Status was set to "Imported", so the order of these
                ' assignments decides the final status.
                iBankTran.Status = "Updated"
                Dim ckRet As ICheckRet
                ckRet = responseList.GetAt(0).Detail

                iBankTran.AcctSoftID = ckRet.TxnID.GetValue
                iBankTran.TxnID = ckRet.TxnID.GetValue

            ElseIf responseList.GetAt(0).Type.GetValue = ENResponseType.rtDepositAddRs Then
                Dim DepositRet As IDepositRet
                DepositRet = responseList.GetAt(0).Detail

                iBankTran.AcctSoftID = DepositRet.TxnID.GetValue
                iBankTran.TxnID = DepositRet.TxnID.GetValue
            ElseIf responseList.GetAt(0).Type.GetValue = ENResponseType.rtReceivePaymentAddRs Then
                Dim rpRet As IReceivePaymentRet
                rpRet = responseList.GetAt(0).Detail

                iBankTran.AcctSoftID = rpRet.TxnID.GetValue
                iBankTran.TxnID = rpRet.TxnID.GetValue
            ElseIf responseList.GetAt(0).Type.GetValue = ENResponseType.rtBillPaymentCheckAddRs Then
                Dim bpRet As IBillPaymentCheckRet
                bpRet = responseList.GetAt(0).Detail

                iBankTran.AcctSoftID = bpRet.TxnID.GetValue
                iBankTran.TxnID = bpRet.TxnID.GetValue
            ElseIf responseList.GetAt(0).Type.GetValue = ENResponseType.rtCreditCardChargeAddRs Then
                Dim ccRet As ICreditCardChargeRet
                ccRet = responseList.GetAt(0).Detail

                iBankTran.AcctSoftID = ccRet.TxnID.GetValue
                iBankTran.TxnID = ccRet.TxnID.GetValue
            ElseIf responseList.GetAt(0).Type.GetValue = ENResponseType.rtCreditCardCreditAddRs Then
                Dim rccRet As ICreditCardCreditRet
                rccRet = responseList.GetAt(0).Detail

                iBankTran.AcctSoftID = rccRet.TxnID.GetValue
                iBankTran.TxnID = rccRet.TxnID.GetValue
            End If

        Else
            ' On failure, only Status and Message change, so earlier AcctSoftID and TxnID values
            ' stay as they were.
            iBankTran.Status = "Error"

            iBankTran.Message = responseList.GetAt(0).StatusMessage
        End If
        log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Modifies an existing vendor in two round trips. The first sends the standard fields; the
    ''' second, sent only if the first succeeds, sets nine custom data extensions. A failed modify
    ''' throws. A failing data-extension response shows a message box and returns False.
    ''' </summary>
    Public Overrides Function UpdateVendor(ByRef vendor As VelvoTix.CommonClasses.CommonTables.VendorsRow) As Boolean
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)

        Dim retval As Boolean = False

        Try
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Get Items retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            Dim responseMsgSet As IMsgSetResponse
            Dim response As IResponse
            Dim VendorMod As IVendorMod = requestMsgSet.AppendVendorModRq()

            ' ListID identifies the record to change. Fields left blank in the row are not sent,
            ' so QuickBooks keeps their current values.
            VendorMod.ListID.SetValue(vendor.ListID)
            If Not String.IsNullOrEmpty(vendor.Email) Then VendorMod.Email.SetValue(vendor.Email)
            If Not String.IsNullOrEmpty(vendor.Contact) Then VendorMod.Contact.SetValue(vendor.Contact)
            ' The row's MobilePhone is sent as the vendor's AltPhone.
            If Not String.IsNullOrEmpty(vendor.MobilePhone) Then VendorMod.AltPhone.SetValue(vendor.MobilePhone)


            If Not String.IsNullOrEmpty(vendor.BillAddr1) Then VendorMod.VendorAddress.Addr1.SetValue(vendor.BillAddr1)
            If Not String.IsNullOrEmpty(vendor.BillAddr2) Then VendorMod.VendorAddress.Addr2.SetValue(vendor.BillAddr2)
            If Not String.IsNullOrEmpty(vendor.BillAddr3) Then VendorMod.VendorAddress.Addr3.SetValue(vendor.BillAddr3)

            If Not String.IsNullOrEmpty(vendor.BillCity) Then VendorMod.VendorAddress.City.SetValue(vendor.BillCity)
            If Not String.IsNullOrEmpty(vendor.BillState) Then VendorMod.VendorAddress.State.SetValue(vendor.BillState)
            If Not String.IsNullOrEmpty(vendor.BillPostalCode) Then VendorMod.VendorAddress.PostalCode.SetValue(vendor.BillPostalCode)

            ' Country is the only address field cleared when blank. SetEmpty asks QuickBooks to
            ' remove the stored country, while other blank fields are simply left unchanged.
            If String.IsNullOrEmpty(vendor.Country) Then
                VendorMod.VendorAddress.Country.SetEmpty()
            Else
                VendorMod.VendorAddress.Country.SetValue(vendor.Country)
            End If
            If Not String.IsNullOrEmpty(vendor.TaxID) Then VendorMod.VendorTaxIdent.SetValue(vendor.TaxID)
            If Not String.IsNullOrEmpty(vendor.NameOnCheck) Then VendorMod.NameOnCheck.SetValue(vendor.NameOnCheck)
            If Not String.IsNullOrEmpty(vendor.QbVendorType) Then VendorMod.VendorTypeRef.FullName.SetValue(vendor.QbVendorType)
            If Not String.IsNullOrEmpty(vendor.FirstName) Then VendorMod.FirstName.SetValue(vendor.FirstName)
            If Not String.IsNullOrEmpty(vendor.LastName) Then VendorMod.LastName.SetValue(vendor.LastName)
            If Not String.IsNullOrEmpty(vendor.Company) Then VendorMod.CompanyName.SetValue(vendor.Company)

            ' EditSequence must match QuickBooks' current value for the record. A stale one makes
            ' the modify fail with a nonzero status.
            VendorMod.EditSequence.SetValue(vendor.EditSequence)

            log.Debug(requestMsgSet.ToXMLString())
            responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
            If responseMsgSet.ResponseList Is Nothing Then
                Return False
            End If

            log.Debug(responseMsgSet.ToXMLString())
            response = responseMsgSet.ResponseList.GetAt(0)

            ' Success is judged from the first response alone, since the set holds a single
            ' VendorMod.
            retval = (response.StatusCode = 0)

            If retval Then
                Dim vendorRet As IVendorRet
                vendorRet = response.Detail
                ' The new EditSequence is stored back so the next modify of this vendor is not
                ' rejected as stale.
                vendor.EditSequence = vendorRet.EditSequence.GetValue()
                ' A separate message set is used for the data extensions. They are only sent after
                ' the vendor modify has succeeded.
                Dim requestMsgSet2 As IMsgSetRequest = GetLatestMsgSetRequest()
                requestMsgSet2.Attributes.OnError = ENRqOnError.roeContinue

                ' Need to add the vendor type to the update
                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "PaymentType",
                    vendor.PaymentType, vendor.FullName)

                ' Each SetDataExtension call here appends to requestMsgSet2 and targets the vendor
                ' by FullName. All nine go out together in one DoRequests call.
                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "BillPayment",
                    vendor.BillPayment, vendor.FullName)

                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "BankName",
                    vendor.BankName, vendor.FullName)

                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "AccountType",
                    vendor.AccountType, vendor.FullName)

                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "VendorType",
                    vendor.VendorType, vendor.FullName)

                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "BankAccountNumber",
                    vendor.BankAccountNumber, vendor.FullName)

                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "RoutingNumber",
                    vendor.RoutingNumber, vendor.FullName)

                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "ACHCompanyNumber",
                    vendor.ACHCompanyNumber, vendor.FullName)

                SetDataExtension(requestMsgSet2, ENAssignToObject.atoVendor, "PaymentInstructions",
                    vendor.PaymentInstructions, vendor.FullName)

                log.Debug(requestMsgSet2.ToXMLString())
                responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet2)
                ' If the second round trip gives no response list, False is returned even though
                ' the vendor modify itself already succeeded.
                If responseMsgSet.ResponseList Is Nothing Then
                    Return False
                End If
                log.Debug(responseMsgSet.ToXMLString())

                ' Now cycle through the responses
                For i As Integer = 0 To responseMsgSet.ResponseList.Count - 1
                    response = responseMsgSet.ResponseList.GetAt(i)
                    retval = (response.StatusCode = 0)
                    ' Failures that say the attribute already exists, is already in use or cannot
                    ' be found are treated as harmless. Any other failure shows a message box and
                    ' stops checking the rest. retval is set back to True after each accepted
                    ' response, so it is False only when the loop exits on a real failure.
                    If Not retval And Not (response.StatusMessage.Contains("Attribute with specified name already exists") Or
                            response.StatusMessage.Contains("element is already in use") Or
                            response.StatusMessage.Contains("Attribute with specified name cannot be found")) Then
                        MessageBox.Show(
                            $"Error updating vendor, {vendor.Name}, Setting the following element: {response.StatusMessage}")
                        Exit For
                    End If
                    retval = True
                Next

            Else
                log.Error("Error updating vendor. Error: " & response.StatusMessage)
                ' A failed vendor modify is raised as an exception carrying QuickBooks' status
                ' message. The catch block logs and rethrows it.
                Throw New Exception(response.StatusMessage)
            End If

            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            log.Debug("Exception thrown in Update Vendor", ex)
            Throw ex
        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Modifies an other-name record, then sets data extensions whose names carry an "o-" prefix.
    ''' Unlike UpdateVendor, a failed modify is only logged and returns False instead of throwing.
    ''' </summary>
    Public Overrides Function UpdateOtherName(ByRef vendor As CommonTables.VendorsRow) As Boolean
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim retval As Boolean = False
        Try
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Get Items retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            Dim responseMsgSet As IMsgSetResponse
            Dim response As IResponse
            Dim OtherNameMod As IOtherNameMod = requestMsgSet.AppendOtherNameModRq()

            ' As with vendors, ListID selects the record and blank row fields are omitted, so
            ' their stored values are kept. Country is not cleared here when blank.
            OtherNameMod.ListID.SetValue(vendor.ListID)
            If Not String.IsNullOrEmpty(vendor.Email) Then OtherNameMod.Email.SetValue(vendor.Email)
            If Not String.IsNullOrEmpty(vendor.Contact) Then OtherNameMod.Contact.SetValue(vendor.Contact)
            If Not String.IsNullOrEmpty(vendor.BillAddr1) Then OtherNameMod.OtherNameAddress.Addr1.SetValue(vendor.BillAddr1)
            If Not String.IsNullOrEmpty(vendor.BillAddr2) Then OtherNameMod.OtherNameAddress.Addr2.SetValue(vendor.BillAddr2)
            If Not String.IsNullOrEmpty(vendor.BillAddr3) Then OtherNameMod.OtherNameAddress.Addr3.SetValue(vendor.BillAddr3)
            If Not String.IsNullOrEmpty(vendor.BillCity) Then OtherNameMod.OtherNameAddress.City.SetValue(vendor.BillCity)
            If Not String.IsNullOrEmpty(vendor.BillState) Then OtherNameMod.OtherNameAddress.State.SetValue(vendor.BillState)
            If Not String.IsNullOrEmpty(vendor.BillPostalCode) Then OtherNameMod.OtherNameAddress.PostalCode.SetValue(vendor.BillPostalCode)
            If Not String.IsNullOrEmpty(vendor.Country) Then OtherNameMod.OtherNameAddress.Country.SetValue(vendor.Country)
            If Not String.IsNullOrEmpty(vendor.MobilePhone) Then OtherNameMod.AltPhone.SetValue(vendor.MobilePhone)
            If Not String.IsNullOrEmpty(vendor.FirstName) Then OtherNameMod.FirstName.SetValue(vendor.FirstName)
            If Not String.IsNullOrEmpty(vendor.LastName) Then OtherNameMod.LastName.SetValue(vendor.LastName)
            ' The EditSequence sent must be the current one, or the modify is rejected.
            OtherNameMod.EditSequence.SetValue(vendor.EditSequence)

            log.Debug(requestMsgSet.ToXMLString())
            responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
            If responseMsgSet.ResponseList Is Nothing Then
                Return False
            End If

            log.Debug(responseMsgSet.ToXMLString())
            response = responseMsgSet.ResponseList.GetAt(0)

            retval = (response.StatusCode = 0)

            If retval Then
                Dim otherNameRet As IOtherNameRet
                otherNameRet = response.Detail
                ' The new EditSequence is saved to the row before the data extensions are written.
                vendor.EditSequence = otherNameRet.EditSequence.GetValue()

                'Need to add the vendor type to the update
                SetDataExtension(ENAssignToObject.atoOtherName, "o-PaymentType",
                                                        vendor.PaymentType, vendor.FullName)

                ' These calls use the SetDataExtension overload without a message set. Their
                ' results are not collected here, so retval reflects only the modify response.
                SetDataExtension(ENAssignToObject.atoOtherName, "o-BillPayment",
                    vendor.BillPayment, vendor.FullName)

                SetDataExtension(ENAssignToObject.atoOtherName, "o-BankName",
                    vendor.BankName, vendor.FullName)

                SetDataExtension(ENAssignToObject.atoOtherName, "o-AccountType",
                                                        vendor.AccountType, vendor.FullName)

                SetDataExtension(ENAssignToObject.atoOtherName, "o-VendorType",
                                                        vendor.VendorType, vendor.FullName)

                SetDataExtension(ENAssignToObject.atoOtherName, "o-BankAccountNumber",
                                                        vendor.BankAccountNumber, vendor.FullName)

                SetDataExtension(ENAssignToObject.atoOtherName, "o-RoutingNumber",
                                                        vendor.RoutingNumber, vendor.FullName)

                SetDataExtension(ENAssignToObject.atoOtherName, "o-ACHCompanyNumber",
                                                        vendor.ACHCompanyNumber, vendor.FullName)

                SetDataExtension(ENAssignToObject.atoOtherName, "o-PaymentInstructions",
                                                        vendor.PaymentInstructions, vendor.FullName)
            Else
                ' No exception is raised on this path; the caller sees only the False return
                ' value.
                log.Error("Error updating vendor. Error: " & response.StatusMessage)
            End If
            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            log.Debug("Exception thrown in Update Vendor", ex)
            Throw ex
        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Modifies an employee record held in a VendorsRow, then writes data extensions prefixed "e-".
    ''' A failed modify is logged and returns False, as in UpdateOtherName.
    ''' </summary>
    Public Overrides Function UpdateEmployee(ByRef employee As VelvoTix.CommonClasses.CommonTables.VendorsRow) As Boolean
        log.Debug("Enter:" & MethodBase.GetCurrentMethod().Name)
        Dim retval As Boolean = False
        Try
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Get Items retrieval")
            End If

            Dim requestMsgSet As IMsgSetRequest = GetLatestMsgSetRequest()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            Dim responseMsgSet As IMsgSetResponse
            Dim response As IResponse
            Dim EmployeeMod As IEmployeeMod = requestMsgSet.AppendEmployeeModRq()

            EmployeeMod.ListID.SetValue(employee.ListID)
            If Not String.IsNullOrEmpty(employee.Email) Then EmployeeMod.Email.SetValue(employee.Email)
            ' The row's address lines are shifted for employees: BillAddr1 becomes the print-as
            ' name, BillAddr2 becomes the first address line, and BillAddr3 and Country are not
            ' sent.
            If Not String.IsNullOrEmpty(employee.BillAddr1) Then EmployeeMod.PrintAs.SetValue(employee.BillAddr1)
            If Not String.IsNullOrEmpty(employee.BillAddr2) Then EmployeeMod.EmployeeAddress.Addr1.SetValue(employee.BillAddr2)
            If Not String.IsNullOrEmpty(employee.BillCity) Then EmployeeMod.EmployeeAddress.City.SetValue(employee.BillCity)
            If Not String.IsNullOrEmpty(employee.BillState) Then EmployeeMod.EmployeeAddress.State.SetValue(employee.BillState)
            If Not String.IsNullOrEmpty(employee.BillPostalCode) Then EmployeeMod.EmployeeAddress.PostalCode.SetValue(employee.BillPostalCode)
            ' MobilePhone maps to the employee's Mobile field, not AltPhone as for vendors.
            If Not String.IsNullOrEmpty(employee.MobilePhone) Then EmployeeMod.Mobile.SetValue(employee.MobilePhone)
            If Not String.IsNullOrEmpty(employee.FirstName) Then EmployeeMod.FirstName.SetValue(employee.FirstName)
            If Not String.IsNullOrEmpty(employee.LastName) Then EmployeeMod.LastName.SetValue(employee.LastName)
            ' The current EditSequence is required for the modify to be accepted.
            EmployeeMod.EditSequence.SetValue(employee.EditSequence)

            log.Debug(requestMsgSet.ToXMLString())
            responseMsgSet = QBSessionMgr.DoRequests(requestMsgSet)
            If responseMsgSet.ResponseList Is Nothing Then
                Return False
            End If

            log.Debug(responseMsgSet.ToXMLString())
            response = responseMsgSet.ResponseList.GetAt(0)

            retval = (response.StatusCode = 0)
            If retval Then
                Dim employeeRet As IEmployeeRet
                employeeRet = response.Detail
                ' Storing the returned EditSequence keeps the row usable for the next employee
                ' update.
                employee.EditSequence = employeeRet.EditSequence.GetValue()

                'Need to add the employee type to the update
                SetDataExtension(ENAssignToObject.atoEmployee, "e-PaymentType",
                                                        employee.PaymentType, employee.FullName)

                ' Each extension targets the employee by FullName through the overload without a
                ' message set. Outcomes are not checked, so retval depends only on the modify.
                SetDataExtension(ENAssignToObject.atoEmployee, "e-BillPayment",
                    employee.BillPayment, employee.FullName)

                SetDataExtension(ENAssignToObject.atoEmployee, "e-BankName",
                    employee.BankName, employee.FullName)

                SetDataExtension(ENAssignToObject.atoEmployee, "e-AccountType",
                                                        employee.AccountType, employee.FullName)

                SetDataExtension(ENAssignToObject.atoEmployee, "e-VendorType",
                                                        employee.VendorType, employee.FullName)

                SetDataExtension(ENAssignToObject.atoEmployee, "e-BankAccountNumber",
                                                        employee.BankAccountNumber, employee.FullName)

                SetDataExtension(ENAssignToObject.atoEmployee, "e-RoutingNumber",
                                                        employee.RoutingNumber, employee.FullName)

                SetDataExtension(ENAssignToObject.atoEmployee, "e-ACHCompanyNumber",
                                                        employee.ACHCompanyNumber, employee.FullName)

                SetDataExtension(ENAssignToObject.atoEmployee, "e-PaymentInstructions",
                                                        employee.PaymentInstructions, employee.FullName)
            Else
                ' The failure is logged with a vendor wording but concerns the employee. The
                ' method returns False without throwing.
                log.Error("Error updating vendor. Error: " & response.StatusMessage)
            End If
            log.Debug("Exit:" & MethodBase.GetCurrentMethod().Name)
        Catch ex As Exception
            log.Error(MethodBase.GetCurrentMethod().Name, ex)
            log.Debug("Exception thrown in Update Vendor", ex)
            Throw ex
        End Try

        Return retval

    End Function

End Class
