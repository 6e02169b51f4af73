' Reads vendor, customer, employee and other-name records from QuickBooks through the QBFC
' message-set API and copies them into the shared VendorsDataTable row shape. Each method builds a
' request with GetLatestMsgSetRequest, sends it through QBSessionMgr.DoRequests, and maps each
' returned record field by field into a new VendorsRow, adding a string column on the fly for each
' data extension name it meets. GetVendorsWithFullInfo pages through all active vendors by name
' range and returns a new table, while the four single-name methods look up one full name and
' append matches to a table the caller supplies. Every method needs QBSessionMgr set before it is
' called, logs and skips a record whose mapping fails, and logs then rethrows any other failure.
Imports QBFC13Lib
Imports VelvoTix.CommonClasses
Imports VelvoTix.CommonClasses.CommonTables
Imports QBClass.QBClassFunctions

Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass

#Region " Vendor List Functions"

    ''' <summary>
    ''' Builds a new table of every active vendor by repeating name-range queries until a batch
    ''' comes back shorter than the page size, so large lists are read in pages rather than in one
    ''' response. Returns Nothing, dropping rows already gathered, if any response set has no
    ''' response list.
    ''' </summary>
    Public Overrides Function GetVendorsWithFullInfo() As VendorsDataTable
        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            Dim vendorCounter As Integer
            Dim vendorList As New VendorsDataTable
            Dim moreVendorToGet As Boolean = True
            ' Paging cursor: the first query starts from "!" and each later query starts from the
            ' last vendor name read in the previous batch.
            Dim fromName As String = "!"
            ' Holds the last name added so the repeated first record of the next batch can be
            ' skipped; Nothing on the first batch, so nothing is skipped there.
            Dim lastNameRead As String = Nothing
            ' Page size sent as MaxReturned and also compared with each batch count to decide
            ' whether another page is needed.
            Dim maxReturn = 99999
            ' Row ID counter kept outside the paging loop, so IDs keep counting up across batches
            ' instead of restarting at 1 for each page.
            Dim id As Integer = 1
            ' For QBOE the page size drops from 99999 to 1000 records per query.
            If IsQBOE() Then
                maxReturn = 1000
            End If
            ' Each pass sends one query (two on the status-code retry below) and ends by deciding
            ' from the batch size whether to loop again.
            While moreVendorToGet
                ' Checked on every pass, so the method throws before any request is built when no
                ' session is open.
                If QBSessionMgr Is Nothing Then
                    Throw New Exception("Connection to QB required for QB vendor retrieval")
                End If
                ' A fresh message set is taken on each pass so every page is a separate request
                ' built from the current fromName.
                Dim oMsgSetRequest As IMsgSetRequest = GetLatestMsgSetRequest()

                ' roeContinue lets QuickBooks go on to later requests in the set when one fails,
                ' which the retry below relies on, since it appends a second query to the same
                ' set.
                oMsgSetRequest.Attributes.OnError = ENRqOnError.roeContinue

                Dim vendorQueryRq As IVendorQuery = oMsgSetRequest.AppendVendorQueryRq
                vendorQueryRq.ORVendorListQuery.VendorListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                ' With debug logging on, the page size becomes 10 on every pass, overriding both
                ' the default and the QBOE value, so paging is exercised with small batches.
                If log.IsDebugEnabled = True Then
                    maxReturn = 10
                End If
                ' The name range is inclusive of fromName, which is why each later batch begins
                ' with the last vendor of the previous one.
                vendorQueryRq.ORVendorListQuery.VendorListFilter.ORNameFilter.NameRangeFilter.FromName.SetValue(fromName)
                vendorQueryRq.ORVendorListQuery.VendorListFilter.MaxReturned.SetValue(maxReturn)
                ' Limits the returned elements to the ones mapped below; DataExtRet must be listed
                ' here for custom fields to come back at all.
                vendorQueryRq.IncludeRetElementList.Add("ListID")
                vendorQueryRq.IncludeRetElementList.Add("Name")
                vendorQueryRq.IncludeRetElementList.Add("AccountNumber")
                vendorQueryRq.IncludeRetElementList.Add("EditSequence")
                vendorQueryRq.IncludeRetElementList.Add("PrefillAccountRef")
                vendorQueryRq.IncludeRetElementList.Add("VendorAddress")
                vendorQueryRq.IncludeRetElementList.Add("DataExtRet")
                vendorQueryRq.IncludeRetElementList.Add("Contact")
                vendorQueryRq.IncludeRetElementList.Add("Email")
                vendorQueryRq.IncludeRetElementList.Add("NameOnCheck")
                vendorQueryRq.IncludeRetElementList.Add("QbVendorType")
                vendorQueryRq.IncludeRetElementList.Add("FirstName")
                vendorQueryRq.IncludeRetElementList.Add("LastName")
                vendorQueryRq.IncludeRetElementList.Add("CompanyName")
                vendorQueryRq.IncludeRetElementList.Add("AltPhone")
                vendorQueryRq.IncludeRetElementList.Add("Phone")

                vendorQueryRq.IncludeRetElementList.Add("TimeModified")
                vendorQueryRq.IncludeRetElementList.Add("TimeCreated")
                ' Owner ID "0" asks for public data extensions; the private owner ID is added only
                ' when GetPrivateData is set.
                vendorQueryRq.OwnerIDList.Add("0")
                If GetPrivateData Then
                    vendorQueryRq.OwnerIDList.Add(DataExtensionGUI)
                End If
                log.Debug(oMsgSetRequest.ToXMLString())
                ' The request XML is logged before sending and the response XML after, so both can
                ' be compared in debug logs.
                Dim oMsgSetResponse As IMsgSetResponse = QBSessionMgr.DoRequests(oMsgSetRequest)
                If oMsgSetResponse.ResponseList Is Nothing Then
                    Return Nothing
                End If
                log.Debug(oMsgSetResponse.ToXMLString())

                ' Only one query was appended, so its response is at index 0.
                Dim oResponse As IResponse = oMsgSetResponse.ResponseList.GetAt(0)

                ' On status code 3121 a second vendor query with the same name range and page size
                ' but no IncludeRetElementList and no private owner ID is appended to the same
                ' set; the whole set is sent again and the second response, at index 1, is read
                ' instead.
                If oResponse.StatusCode = 3121 Then
                    vendorQueryRq = oMsgSetRequest.AppendVendorQueryRq
                    vendorQueryRq.ORVendorListQuery.VendorListFilter.ORNameFilter.NameRangeFilter.FromName.SetValue(fromName)
                    vendorQueryRq.ORVendorListQuery.VendorListFilter.MaxReturned.SetValue(maxReturn)
                    vendorQueryRq.OwnerIDList.Add("0")
                    log.Debug(oMsgSetRequest.ToXMLString())
                    oMsgSetResponse = QBSessionMgr.DoRequests(oMsgSetRequest)
                    oResponse = oMsgSetResponse.ResponseList.GetAt(1)

                End If
                ' Detail is Nothing when the query returned no vendors, which ends the paging loop
                ' below.
                Dim vendorRetList As IVendorRetList = oResponse.Detail
                If vendorRetList IsNot Nothing Then
                    For vendorCounter = 0 To vendorRetList.Count - 1
                        ' Per-record guard: a failure while mapping one vendor is logged and that
                        ' vendor is left out, while the rest of the batch is still processed.
                        Try
                            Dim vendorRet = vendorRetList.GetAt(vendorCounter)
                            Dim vendorName As String = vendorRet.Name.GetValue
                            ' The name range is inclusive, so a new batch repeats the last
                            ' name of the previous batch.
                            If lastNameRead IsNot Nothing AndAlso vendorName = lastNameRead Then
                                Continue For
                            End If
                            ' A missing account number becomes an empty string rather than leaving
                            ' the field unset.
                            Dim vendorAccountNumber As String
                            If vendorRet.AccountNumber Is Nothing Then
                                vendorAccountNumber = ""
                            Else
                                vendorAccountNumber = vendorRet.AccountNumber.GetValue()
                            End If
                            Dim accountType As String
                            ' Prefill accounts are read only when QBXMLVersion, compared as a
                            ' string, is not below "8"; otherwise PrefillAccount is left empty.
                            If QBXMLVersion < "8" Then
                                accountType = ""
                            Else
                                If vendorRet.PrefillAccountRefList IsNot Nothing Then
                                    ' Only the first prefill account's full name is kept, even
                                    ' when the vendor has several.
                                    accountType = vendorRet.PrefillAccountRefList.GetAt(0).FullName.GetValue()
                                Else
                                    accountType = ""
                                End If

                            End If
                            ' The cursor and duplicate marker advance once the name and account
                            ' fields have been read, so a later failure in this record's mapping
                            ' still moves paging past it.
                            fromName = vendorName
                            lastNameRead = vendorName
                            Dim vendorsrw As VendorsRow
                            vendorsrw = vendorList.NewVendorsRow
                            vendorsrw.FullName = vendorName
                            vendorsrw.Name = vendorName
                            ' Vendors are flat here, so the sub level passed to CreateDisplayName
                            ' and stored in SubLevel is always 0.
                            vendorsrw.DisplayName = CreateDisplayName(vendorName, 0, "Vendor")

                            vendorsrw.AccountNumber = vendorAccountNumber
                            vendorsrw.SubLevel = 0
                            vendorsrw.PrefillAccount = accountType
                            vendorsrw.EditSequence = vendorRet.EditSequence.GetValue
                            vendorsrw.ListID = vendorRet.ListID.GetValue
                            vendorsrw.TypeOfQBObject = "Vendor"
                            vendorsrw.ModificationDate = vendorRet.TimeModified.GetValue
                            vendorsrw.CreationDate = vendorRet.TimeCreated.GetValue
                            If vendorRet.Email IsNot Nothing Then
                                vendorsrw.Email = vendorRet.Email.GetValue()
                            End If
                            If vendorRet.Contact IsNot Nothing Then
                                vendorsrw.Contact = vendorRet.Contact.GetValue()
                            End If
                            If vendorRet.Phone IsNot Nothing Then
                                vendorsrw.Phone = vendorRet.Phone.GetValue()
                            End If
                            If vendorRet.CompanyName IsNot Nothing Then
                                vendorsrw.Company = vendorRet.CompanyName.GetValue()
                            End If
                            If vendorRet.AltPhone IsNot Nothing Then
                                ' AltPhone is stored in the MobilePhone column.
                                vendorsrw.MobilePhone = vendorRet.AltPhone.GetValue()
                            End If
                            If vendorRet.NameOnCheck IsNot Nothing Then
                                vendorsrw.NameOnCheck = vendorRet.NameOnCheck.GetValue()
                            End If
                            If vendorRet.FirstName IsNot Nothing Then
                                vendorsrw.FirstName = vendorRet.FirstName.GetValue()
                            End If
                            If vendorRet.LastName IsNot Nothing Then
                                vendorsrw.LastName = vendorRet.LastName.GetValue()
                            End If

                            If Not vendorRet.VendorAddress Is Nothing Then
                                If vendorRet.VendorAddress.Addr1 IsNot Nothing Then
                                    vendorsrw.BillAddr1 = vendorRet.VendorAddress.Addr1.GetValue
                                End If
                                If vendorRet.VendorAddress.Addr2 IsNot Nothing Then
                                    vendorsrw.BillAddr2 = vendorRet.VendorAddress.Addr2.GetValue
                                End If
                                If vendorRet.VendorAddress.Addr3 IsNot Nothing Then
                                    vendorsrw.BillAddr3 = vendorRet.VendorAddress.Addr3.GetValue
                                End If
                                If vendorRet.VendorAddress.City IsNot Nothing Then
                                    vendorsrw.BillCity = vendorRet.VendorAddress.City.GetValue
                                End If
                                If vendorRet.VendorAddress.PostalCode IsNot Nothing Then
                                    vendorsrw.BillPostalCode = vendorRet.VendorAddress.PostalCode.GetValue
                                End If
                                If vendorRet.VendorAddress.State IsNot Nothing Then
                                    vendorsrw.BillState = vendorRet.VendorAddress.State.GetValue
                                End If
                                If vendorRet.VendorAddress.Country IsNot Nothing Then
                                    vendorsrw.Country = vendorRet.VendorAddress.Country.GetValue
                                End If
                                ' When the address has no country, a Note of exactly two
                                ' characters is used as the country; a Note of "US" becomes
                                ' Country "US", while a three-character Note is ignored.
                                If String.IsNullOrEmpty(vendorsrw.Country) And vendorRet.VendorAddress.Note IsNot Nothing Then
                                    If vendorRet.VendorAddress.Note.GetValue.Length = 2 Then
                                        vendorsrw.Country = vendorRet.VendorAddress.Note.GetValue()
                                    End If
                                End If
                            End If


                            If Not vendorRet.DataExtRetList Is Nothing Then
                                ' DataExtensions is reset to an empty string whenever the vendor
                                ' has any data extension list, even if every entry in it is
                                ' skipped.
                                vendorsrw.DataExtensions = ""
                                Dim iCnt As Integer
                                For iCnt = 0 To vendorRet.DataExtRetList.Count - 1
                                    Dim CustomData As IDataExtRet = vendorRet.DataExtRetList.GetAt(iCnt)
                                    ' Data extensions without a value are skipped, so they neither
                                    ' add a column nor set one.
                                    If Not CustomData.DataExtValue Is Nothing Then
                                        ' The table's columns grow as new data extension names
                                        ' appear, so rows added earlier keep DBNull in columns
                                        ' created later, and the caller's table shape depends on
                                        ' the data read.
                                        If (Not vendorList.Columns.Contains(CustomData.DataExtName.GetValue)) Then
                                            vendorList.Columns.Add(CustomData.DataExtName.GetValue(), GetType(String))
                                        End If
                                        ' Vendor data extension names are used as column names
                                        ' unchanged, with no prefix stripped.
                                        vendorsrw.Item(CustomData.DataExtName.GetValue()) = CustomData.DataExtValue.GetValue
                                    End If
                                Next
                            End If
                            ' IDs are assigned only to records that reach this point, so a record
                            ' that fails earlier does not use up a number.
                            vendorsrw.ID = id
                            id += 1
                            ' A BillPayment value of "No" clears PaymentType for this row.
                            If vendorsrw.BillPayment.Equals("No") Then
                                vendorsrw.PaymentType = ""
                            End If
                            vendorList.AddVendorsRow(vendorsrw)
                        Catch ex As Exception
                            ' The logged text is shared with the other lookups; the exception
                            ' carries the details.
                            log.Error("QB Provider Get Other Names", ex)

                        End Try

                    Next

                    ' A full batch means more vendors may follow; since each later batch includes
                    ' the repeated first name, with page size 10 a batch of 10 loops again and a
                    ' batch of 4 ends paging.
                    If vendorRetList IsNot Nothing And vendorRetList.Count = maxReturn Then
                        moreVendorToGet = True
                    Else
                        moreVendorToGet = False
                    End If
                Else
                    ' A query that returns no vendor list ends the loop with whatever rows were
                    ' gathered.
                    moreVendorToGet = False
                End If
            End While
            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return vendorList
        Catch ex As Exception
            ' Any failure outside the per-record guard, including a missing session, is logged and
            ' then rethrown to the caller.
            log.Error("Error returning vendor list.", ex)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Looks up one vendor by full name and appends each match to the caller's table, keeping
    ''' whatever rows and columns it already holds. Returns without adding rows if the response set
    ''' has no response list.
    ''' </summary>
    Public Overrides Sub GetVendorWithFullInfo(vendorName As String, ByRef vendors As CommonTables.VendorsDataTable)
        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            Dim vendorCounter As Integer
            ' IDs restart at 1 on every call, so repeated calls on the same table give rows that
            ' share ID values.
            Dim id As Integer = 1

            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB vendor retrieval")
            End If
            Dim oMsgSetRequest As IMsgSetRequest = GetLatestMsgSetRequest()

            oMsgSetRequest.Attributes.OnError = ENRqOnError.roeContinue

            Dim vendorQueryRq As IVendorQuery = oMsgSetRequest.AppendVendorQueryRq
            ' The query filters by exact full name rather than by name range, and has no
            ' active-status filter, so inactive vendors can also be returned.
            vendorQueryRq.ORVendorListQuery.FullNameList.Add(vendorName)
            vendorQueryRq.OwnerIDList.Add("0")

            ' Unlike the list method, the private owner ID is always requested here, whatever
            ' GetPrivateData holds.
            vendorQueryRq.OwnerIDList.Add(DataExtensionGUI)

            log.Debug(oMsgSetRequest.ToXMLString())
            Dim oMsgSetResponse As IMsgSetResponse = QBSessionMgr.DoRequests(oMsgSetRequest)
            If oMsgSetResponse.ResponseList Is Nothing Then
                Return
            End If
            log.Debug(oMsgSetResponse.ToXMLString())
            ' Only the single appended query's response is read; there is no status-code retry in
            ' this lookup.
            Dim oResponse As IResponse = oMsgSetResponse.ResponseList.GetAt(0)
            Dim vendorRetList As IVendorRetList = oResponse.Detail
            If vendorRetList IsNot Nothing Then
                For vendorCounter = 0 To vendorRetList.Count - 1
                    Try
                        Dim vendorRet = vendorRetList.GetAt(vendorCounter)
                        Dim foundVendorName As String = vendorRet.Name.GetValue
                        Dim vendorAccountNumber As String
                        If vendorRet.AccountNumber Is Nothing Then
                            vendorAccountNumber = ""
                        Else
                            vendorAccountNumber = vendorRet.AccountNumber.GetValue()
                        End If
                        Dim accountType As String
                        ' Same rule as in the list method: prefill accounts are read only when
                        ' QBXMLVersion, compared as a string, is not below "8".
                        If QBXMLVersion < "8" Then
                            accountType = ""
                        Else
                            If vendorRet.PrefillAccountRefList IsNot Nothing Then
                                accountType = vendorRet.PrefillAccountRefList.GetAt(0).FullName.GetValue()
                            Else
                                accountType = ""
                            End If

                        End If

                        Dim vendorsrw As VendorsRow
                        vendorsrw = vendors.NewVendorsRow
                        vendorsrw.FullName = foundVendorName
                        vendorsrw.Name = foundVendorName
                        vendorsrw.DisplayName = CreateDisplayName(foundVendorName, 0, "Vendor")
                        vendorsrw.AccountNumber = vendorAccountNumber
                        vendorsrw.SubLevel = 0
                        vendorsrw.PrefillAccount = accountType
                        vendorsrw.EditSequence = vendorRet.EditSequence.GetValue
                        vendorsrw.ListID = vendorRet.ListID.GetValue
                        vendorsrw.TypeOfQBObject = "Vendor"
                        If vendorRet.Email IsNot Nothing Then
                            vendorsrw.Email = vendorRet.Email.GetValue()
                        End If
                        ' Mobile is written first and AltPhone later writes the same MobilePhone
                        ' column, so AltPhone wins when both are present.
                        If vendorRet.Mobile IsNot Nothing Then
                            vendorsrw.MobilePhone = vendorRet.Mobile.GetValue()
                        End If
                        If vendorRet.Phone IsNot Nothing Then
                            vendorsrw.Phone = vendorRet.Phone.GetValue()
                        End If
                        If vendorRet.Contact IsNot Nothing Then
                            vendorsrw.Contact = vendorRet.Contact.GetValue()
                        End If
                        If vendorRet.NameOnCheck IsNot Nothing Then
                            vendorsrw.NameOnCheck = vendorRet.NameOnCheck.GetValue()
                        End If
                        If vendorRet.FirstName IsNot Nothing Then
                            vendorsrw.FirstName = vendorRet.FirstName.GetValue()
                        End If
                        If vendorRet.LastName IsNot Nothing Then
                            vendorsrw.LastName = vendorRet.LastName.GetValue()
                        End If
                        If vendorRet.AltPhone IsNot Nothing Then
                            vendorsrw.MobilePhone = vendorRet.AltPhone.GetValue()
                        End If
                        If vendorRet.CompanyName IsNot Nothing Then
                            vendorsrw.Company = vendorRet.CompanyName.GetValue()
                        End If
                        If Not vendorRet.VendorAddress Is Nothing Then
                            If vendorRet.VendorAddress.Addr1 IsNot Nothing Then
                                vendorsrw.BillAddr1 = vendorRet.VendorAddress.Addr1.GetValue
                            End If
                            If vendorRet.VendorAddress.Addr2 IsNot Nothing Then
                                vendorsrw.BillAddr2 = vendorRet.VendorAddress.Addr2.GetValue
                            End If
                            If vendorRet.VendorAddress.Addr3 IsNot Nothing Then
                                vendorsrw.BillAddr3 = vendorRet.VendorAddress.Addr3.GetValue
                            End If
                            If vendorRet.VendorAddress.City IsNot Nothing Then
                                vendorsrw.BillCity = vendorRet.VendorAddress.City.GetValue
                            End If
                            If vendorRet.VendorAddress.PostalCode IsNot Nothing Then
                                vendorsrw.BillPostalCode = vendorRet.VendorAddress.PostalCode.GetValue
                            End If
                            If vendorRet.VendorAddress.State IsNot Nothing Then
                                vendorsrw.BillState = vendorRet.VendorAddress.State.GetValue
                            End If
                            If vendorRet.VendorAddress.Country IsNot Nothing Then
                                vendorsrw.Country = vendorRet.VendorAddress.Country.GetValue
                            End If
                            ' Same two-character Note fallback as the list method, but here a
                            ' country made only of spaces also counts as missing.
                            If String.IsNullOrWhiteSpace(vendorsrw.Country) And vendorRet.VendorAddress.Note IsNot Nothing Then
                                If vendorRet.VendorAddress.Note.GetValue.ToString().Length = 2 Then
                                    vendorsrw.Country = vendorRet.VendorAddress.Note.GetValue()
                                End If
                            End If
                        End If

                        If Not vendorRet.DataExtRetList Is Nothing Then
                            vendorsrw.DataExtensions = ""
                            Dim iCnt As Integer
                            For iCnt = 0 To vendorRet.DataExtRetList.Count - 1
                                Dim CustomData As IDataExtRet = vendorRet.DataExtRetList.GetAt(iCnt)
                                If Not CustomData.DataExtValue Is Nothing Then
                                    ' Adds a string column for each new data extension name,
                                    ' changing the caller's table schema.
                                    If (Not vendors.Columns.Contains(CustomData.DataExtName.GetValue)) Then
                                        vendors.Columns.Add(CustomData.DataExtName.GetValue(), GetType(String))
                                    End If
                                    vendorsrw.Item(CustomData.DataExtName.GetValue()) = CustomData.DataExtValue.GetValue
                                End If
                            Next
                        End If
                        vendorsrw.ID = id
                        id += 1
                        ' BillPayment "No" clears PaymentType, as in the other lookups.
                        If vendorsrw.BillPayment.Equals("No") Then
                            vendorsrw.PaymentType = ""
                        End If
                        vendors.AddVendorsRow(vendorsrw)
                    Catch ex As Exception
                        ' Logs and skips only this record; the loop goes on with the next match.
                        log.Error("QB Provider Get Other Names", ex)

                    End Try

                Next

            End If


            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error returning vendor.", ex)
            ' Logged and rethrown so the caller sees the session check and request failures.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one customer by full name and writes it into a VendorsRow in the caller's table, so
    ''' customers can be handled like vendors; rows are marked with TypeOfQBObject "Customer".
    ''' </summary>
    Public Overrides Sub GetCustomerWithFullInfo(customerName As String, ByRef vendors As CommonTables.VendorsDataTable)
        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            Dim vendorCounter As Integer
            ' IDs start at 1 for each call, independent of any rows already in the table.
            Dim id As Integer = 1

            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB vendor retrieval")
            End If
            Dim oMsgSetRequest As IMsgSetRequest = GetLatestMsgSetRequest()

            oMsgSetRequest.Attributes.OnError = ENRqOnError.roeContinue

            Dim vendorQueryRq As ICustomerQuery = oMsgSetRequest.AppendCustomerQueryRq
            ' Exact full-name match through the customer list query, with public and private data
            ' extensions both requested.
            vendorQueryRq.ORCustomerListQuery.FullNameList.Add(customerName)
            vendorQueryRq.OwnerIDList.Add("0")

            vendorQueryRq.OwnerIDList.Add(DataExtensionGUI)

            log.Debug(oMsgSetRequest.ToXMLString())
            Dim oMsgSetResponse As IMsgSetResponse = QBSessionMgr.DoRequests(oMsgSetRequest)
            If oMsgSetResponse.ResponseList Is Nothing Then
                Return
            End If
            log.Debug(oMsgSetResponse.ToXMLString())
            ' Only the response at index 0 is read.
            Dim oResponse As IResponse = oMsgSetResponse.ResponseList.GetAt(0)
            Dim vendorRetList As ICustomerRetList = oResponse.Detail
            If vendorRetList IsNot Nothing Then
                For vendorCounter = 0 To vendorRetList.Count - 1
                    Try
                        Dim vendorRet = vendorRetList.GetAt(vendorCounter)
                        Dim vendorName As String = vendorRet.Name.GetValue
                        Dim vendorAccountNumber As String
                        If vendorRet.AccountNumber Is Nothing Then
                            vendorAccountNumber = ""
                        Else
                            vendorAccountNumber = vendorRet.AccountNumber.GetValue()
                        End If
                        Dim vendorsrw As VendorsRow
                        vendorsrw = vendors.NewVendorsRow
                        vendorsrw.FullName = vendorName
                        vendorsrw.Name = vendorName
                        ' CreateDisplayName is called with the "Vendor" type here even though the
                        ' row is marked as a customer.
                        vendorsrw.DisplayName = CreateDisplayName(vendorName, 0, "Vendor")
                        vendorsrw.AccountNumber = vendorAccountNumber
                        vendorsrw.SubLevel = 0
                        vendorsrw.EditSequence = vendorRet.EditSequence.GetValue
                        vendorsrw.ListID = vendorRet.ListID.GetValue
                        vendorsrw.TypeOfQBObject = "Customer"
                        If vendorRet.Email IsNot Nothing Then
                            vendorsrw.Email = vendorRet.Email.GetValue()
                        End If
                        If vendorRet.Contact IsNot Nothing Then
                            vendorsrw.Contact = vendorRet.Contact.GetValue()
                        End If
                        If vendorRet.FirstName IsNot Nothing Then
                            vendorsrw.FirstName = vendorRet.FirstName.GetValue()
                        End If
                        If vendorRet.LastName IsNot Nothing Then
                            vendorsrw.LastName = vendorRet.LastName.GetValue()
                        End If
                        ' AltPhone is the only phone value copied for customers, and it goes into
                        ' MobilePhone.
                        If vendorRet.AltPhone IsNot Nothing Then
                            vendorsrw.MobilePhone = vendorRet.AltPhone.GetValue()
                        End If
                        ' The customer's bill address fills the Bill* fields; there is no
                        ' Note-based country fallback for customers.
                        If Not vendorRet.BillAddress Is Nothing Then
                            If vendorRet.BillAddress.Addr1 IsNot Nothing Then
                                vendorsrw.BillAddr1 = vendorRet.BillAddress.Addr1.GetValue
                            End If
                            If vendorRet.BillAddress.Addr2 IsNot Nothing Then
                                vendorsrw.BillAddr2 = vendorRet.BillAddress.Addr2.GetValue
                            End If
                            If vendorRet.BillAddress.Addr3 IsNot Nothing Then
                                vendorsrw.BillAddr3 = vendorRet.BillAddress.Addr3.GetValue
                            End If
                            If vendorRet.BillAddress.City IsNot Nothing Then
                                vendorsrw.BillCity = vendorRet.BillAddress.City.GetValue
                            End If
                            If vendorRet.BillAddress.PostalCode IsNot Nothing Then
                                vendorsrw.BillPostalCode = vendorRet.BillAddress.PostalCode.GetValue
                            End If
                            If vendorRet.BillAddress.State IsNot Nothing Then
                                vendorsrw.BillState = vendorRet.BillAddress.State.GetValue
                            End If
                            If vendorRet.BillAddress.Country IsNot Nothing Then
                                vendorsrw.Country = vendorRet.BillAddress.Country.GetValue
                            End If


                        End If
                        If Not vendorRet.DataExtRetList Is Nothing Then
                            vendorsrw.DataExtensions = ""
                            Dim iCnt As Integer
                            For iCnt = 0 To vendorRet.DataExtRetList.Count - 1
                                Dim CustomData As IDataExtRet = vendorRet.DataExtRetList.GetAt(iCnt)
                                If Not CustomData.DataExtValue Is Nothing Then
                                    Dim outerName As String
                                    ' A leading "c-" is stripped from customer data extension
                                    ' names, so "c-Region" fills column "Region"; names without
                                    ' the prefix are used as they are, which lets a prefixed and
                                    ' an unprefixed extension share one column.
                                    If CustomData.DataExtName.GetValue().ToString().StartsWith("c-") Then
                                        outerName = CustomData.DataExtName.GetValue().ToString().Substring(2)
                                    Else
                                        outerName = CustomData.DataExtName.GetValue().ToString()

                                    End If

                                    ' The column is looked up by the stripped name, so the same
                                    ' column is reused for every customer carrying that extension.
                                    If (Not vendors.Columns.Contains(outerName)) Then
                                        vendors.Columns.Add(outerName, GetType(String))
                                    End If
                                    vendorsrw.Item(outerName) = CustomData.DataExtValue.GetValue

                                End If
                            Next
                        End If
                        vendorsrw.ID = id
                        id += 1
                        ' BillPayment "No" clears PaymentType.
                        If vendorsrw.BillPayment.Equals("No") Then
                            vendorsrw.PaymentType = ""
                        End If
                        vendors.AddVendorsRow(vendorsrw)
                    Catch ex As Exception
                        ' Logs and skips this record while the loop continues.
                        log.Error("QB Provider Get Other Names", ex)

                    End Try


                Next

            End If


            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error returning vendor.", ex)
            ' Logged and rethrown to the caller.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Looks up one employee by full name and writes it into a VendorsRow in the caller's table
    ''' marked "Employee", putting the print name first in the address block.
    ''' </summary>
    Public Overrides Sub GetEmployeeWithFullInfo(employeeName As String, ByRef vendors As CommonTables.VendorsDataTable)
        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            Dim vendorCounter As Integer
            ' IDs restart at 1 on each call.
            Dim id As Integer = 1
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB vendor retrieval")
            End If
            Dim oMsgSetRequest As IMsgSetRequest = GetLatestMsgSetRequest()
            oMsgSetRequest.Attributes.OnError = ENRqOnError.roeContinue

            Dim vendorQueryRq As IEmployeeQuery = oMsgSetRequest.AppendEmployeeQueryRq
            ' Exact full-name match through the employee list query, with public and private data
            ' extensions requested.
            vendorQueryRq.ORListQuery.FullNameList.Add(employeeName)
            vendorQueryRq.OwnerIDList.Add("0")

            vendorQueryRq.OwnerIDList.Add(DataExtensionGUI)

            log.Debug(oMsgSetRequest.ToXMLString())
            Dim oMsgSetResponse As IMsgSetResponse = QBSessionMgr.DoRequests(oMsgSetRequest)
            If oMsgSetResponse.ResponseList Is Nothing Then
                Return
            End If
            log.Debug(oMsgSetResponse.ToXMLString())
            ' Only the response at index 0 is read.
            Dim oResponse As IResponse = oMsgSetResponse.ResponseList.GetAt(0)
            Dim vendorRetList As IEmployeeRetList = oResponse.Detail
            If vendorRetList IsNot Nothing Then
                For vendorCounter = 0 To vendorRetList.Count - 1
                    Try
                        Dim vendorRet = vendorRetList.GetAt(vendorCounter)
                        Dim vendorName As String = vendorRet.Name.GetValue
                        Dim vendorAccountNumber As String
                        If vendorRet.AccountNumber Is Nothing Then
                            vendorAccountNumber = ""
                        Else
                            vendorAccountNumber = vendorRet.AccountNumber.GetValue()
                        End If
                        Dim vendorsrw As VendorsRow
                        vendorsrw = vendors.NewVendorsRow
                        vendorsrw.FullName = vendorName
                        vendorsrw.Name = vendorName
                        vendorsrw.DisplayName = CreateDisplayName(vendorName, 0, "Employee")
                        vendorsrw.AccountNumber = vendorAccountNumber
                        vendorsrw.SubLevel = 0
                        vendorsrw.EditSequence = vendorRet.EditSequence.GetValue
                        vendorsrw.ListID = vendorRet.ListID.GetValue
                        vendorsrw.TypeOfQBObject = "Employee"
                        If vendorRet.Email IsNot Nothing Then
                            vendorsrw.Email = vendorRet.Email.GetValue()
                        End If
                        If vendorRet.Mobile IsNot Nothing Then
                            vendorsrw.MobilePhone = vendorRet.Mobile.GetValue()
                        End If

                        If vendorRet.FirstName IsNot Nothing Then
                            vendorsrw.FirstName = vendorRet.FirstName.GetValue()
                        End If
                        If vendorRet.LastName IsNot Nothing Then
                            vendorsrw.LastName = vendorRet.LastName.GetValue()
                        End If
                        If vendorRet.Mobile IsNot Nothing Then
                            vendorsrw.MobilePhone = vendorRet.Mobile.GetValue()
                        End If
                        ' The print-as name, or the employee's name when there is none, becomes
                        ' both BillAddr1 and NameOnCheck, placing the name at the top of the
                        ' address block.
                        If vendorRet.PrintAs IsNot Nothing Then
                            vendorsrw.BillAddr1 = vendorRet.PrintAs.GetValue
                            vendorsrw.NameOnCheck = vendorRet.PrintAs.GetValue()
                        Else
                            vendorsrw.BillAddr1 = vendorsrw.Name
                            vendorsrw.NameOnCheck = vendorsrw.Name
                        End If
                        ' Address lines move down one slot to make room for the name: Addr1 goes
                        ' to BillAddr2 and Addr2 to BillAddr3, and Addr3, when present, then
                        ' replaces Addr2 in BillAddr3.
                        If Not vendorRet.EmployeeAddress Is Nothing Then
                            If vendorRet.EmployeeAddress.Addr1 IsNot Nothing Then
                                vendorsrw.BillAddr2 = vendorRet.EmployeeAddress.Addr1.GetValue
                            End If
                            If vendorRet.EmployeeAddress.Addr2 IsNot Nothing Then
                                vendorsrw.BillAddr3 = vendorRet.EmployeeAddress.Addr2.GetValue
                            End If
                            If vendorRet.EmployeeAddress.Addr3 IsNot Nothing Then
                                vendorsrw.BillAddr3 = vendorRet.EmployeeAddress.Addr3.GetValue
                            End If
                            If vendorRet.EmployeeAddress.City IsNot Nothing Then
                                vendorsrw.BillCity = vendorRet.EmployeeAddress.City.GetValue
                            End If
                            If vendorRet.EmployeeAddress.PostalCode IsNot Nothing Then
                                vendorsrw.BillPostalCode = vendorRet.EmployeeAddress.PostalCode.GetValue
                            End If
                            If vendorRet.EmployeeAddress.State IsNot Nothing Then
                                vendorsrw.BillState = vendorRet.EmployeeAddress.State.GetValue
                            End If
                            ' There is no Note-based country fallback for employees.
                            If vendorRet.EmployeeAddress.Country IsNot Nothing Then
                                vendorsrw.Country = vendorRet.EmployeeAddress.Country.GetValue
                            End If
                        End If

                        If Not vendorRet.DataExtRetList Is Nothing Then
                            vendorsrw.DataExtensions = ""
                            Dim iCnt As Integer
                            For iCnt = 0 To vendorRet.DataExtRetList.Count - 1
                                Dim CustomData As IDataExtRet = vendorRet.DataExtRetList.GetAt(iCnt)
                                If Not CustomData.DataExtValue Is Nothing Then
                                    Dim outerName As String
                                    ' A leading "e-" is stripped from employee data extension
                                    ' names, so "e-Dept" fills column "Dept"; other names are kept
                                    ' unchanged.
                                    If CustomData.DataExtName.GetValue().ToString().StartsWith("e-") Then
                                        outerName = CustomData.DataExtName.GetValue().ToString().Substring(2)
                                    Else
                                        outerName = CustomData.DataExtName.GetValue().ToString()

                                    End If

                                    ' Columns are added to the caller's table the first time a
                                    ' stripped name appears.
                                    If (Not vendors.Columns.Contains(outerName)) Then
                                        vendors.Columns.Add(outerName, GetType(String))
                                    End If
                                    vendorsrw.Item(outerName) = CustomData.DataExtValue.GetValue

                                End If
                            Next
                        End If
                        vendorsrw.ID = id
                        id += 1
                        ' BillPayment "No" clears PaymentType.
                        If vendorsrw.BillPayment.Equals("No") Then
                            vendorsrw.PaymentType = ""
                        End If
                        vendors.AddVendorsRow(vendorsrw)
                    Catch ex As Exception
                        ' Logs and skips this record; other matches are still processed.
                        log.Error("QB Provider Get Employee", ex)

                    End Try


                Next

            End If


            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error returning get employee .", ex)
            ' Logged and rethrown to the caller.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Looks up one other-name record by full name and writes it into a VendorsRow in the caller's
    ''' table marked "OtherName", using the same field mapping as the other lookups.
    ''' </summary>
    Public Overrides Sub GetOtherNameWithFullInfo(otherName As String, ByRef vendors As CommonTables.VendorsDataTable)
        log.Debug("Enter:" + System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            Dim vendorCounter As Integer
            ' IDs restart at 1 on each call.
            Dim id As Integer = 1
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB vendor retrieval")
            End If
            Dim oMsgSetRequest As IMsgSetRequest = GetLatestMsgSetRequest()
            oMsgSetRequest.Attributes.OnError = ENRqOnError.roeContinue

            Dim vendorQueryRq As IOtherNameQuery = oMsgSetRequest.AppendOtherNameQueryRq
            ' Exact full-name match through the other-name list query, requesting public and
            ' private data extensions.
            vendorQueryRq.ORListQuery.FullNameList.Add(otherName)
            vendorQueryRq.OwnerIDList.Add("0")
            vendorQueryRq.OwnerIDList.Add(DataExtensionGUI)

            log.Debug(oMsgSetRequest.ToXMLString())
            Dim oMsgSetResponse As IMsgSetResponse = QBSessionMgr.DoRequests(oMsgSetRequest)
            If oMsgSetResponse.ResponseList Is Nothing Then
                Return
            End If
            log.Debug(oMsgSetResponse.ToXMLString())
            ' Only the response at index 0 is read.
            Dim oResponse As IResponse = oMsgSetResponse.ResponseList.GetAt(0)
            Dim vendorRetList As IOtherNameRetList = oResponse.Detail
            If vendorRetList IsNot Nothing Then
                For vendorCounter = 0 To vendorRetList.Count - 1
                    Try
                        Dim vendorRet = vendorRetList.GetAt(vendorCounter)
                        Dim vendorName As String = vendorRet.Name.GetValue
                        Dim vendorAccountNumber As String
                        If vendorRet.AccountNumber Is Nothing Then
                            vendorAccountNumber = ""
                        Else
                            vendorAccountNumber = vendorRet.AccountNumber.GetValue()
                        End If
                        Dim vendorsrw As VendorsRow
                        vendorsrw = vendors.NewVendorsRow
                        vendorsrw.FullName = vendorName
                        vendorsrw.Name = vendorName
                        vendorsrw.DisplayName = CreateDisplayName(vendorName, 0, "OtherName")
                        vendorsrw.AccountNumber = vendorAccountNumber
                        vendorsrw.SubLevel = 0
                        vendorsrw.EditSequence = vendorRet.EditSequence.GetValue
                        vendorsrw.ListID = vendorRet.ListID.GetValue
                        vendorsrw.TypeOfQBObject = "OtherName"
                        If vendorRet.Email IsNot Nothing Then
                            vendorsrw.Email = vendorRet.Email.GetValue()
                        End If
                        ' Mobile is the only phone value copied for other names, stored in
                        ' MobilePhone.
                        If vendorRet.Mobile IsNot Nothing Then
                            vendorsrw.MobilePhone = vendorRet.Mobile.GetValue()
                        End If

                        If vendorRet.FirstName IsNot Nothing Then
                            vendorsrw.FirstName = vendorRet.FirstName.GetValue()
                        End If
                        If vendorRet.LastName IsNot Nothing Then
                            vendorsrw.LastName = vendorRet.LastName.GetValue()
                        End If


                        ' Address lines map one to one onto the Bill* fields, with no Note-based
                        ' country fallback.
                        If Not vendorRet.OtherNameAddress Is Nothing Then
                            If vendorRet.OtherNameAddress.Addr1 IsNot Nothing Then
                                vendorsrw.BillAddr1 = vendorRet.OtherNameAddress.Addr1.GetValue
                            End If
                            If vendorRet.OtherNameAddress.Addr2 IsNot Nothing Then
                                vendorsrw.BillAddr2 = vendorRet.OtherNameAddress.Addr2.GetValue
                            End If
                            If vendorRet.OtherNameAddress.Addr3 IsNot Nothing Then
                                vendorsrw.BillAddr3 = vendorRet.OtherNameAddress.Addr3.GetValue
                            End If
                            If vendorRet.OtherNameAddress.City IsNot Nothing Then
                                vendorsrw.BillCity = vendorRet.OtherNameAddress.City.GetValue
                            End If
                            If vendorRet.OtherNameAddress.PostalCode IsNot Nothing Then
                                vendorsrw.BillPostalCode = vendorRet.OtherNameAddress.PostalCode.GetValue
                            End If
                            If vendorRet.OtherNameAddress.State IsNot Nothing Then
                                vendorsrw.BillState = vendorRet.OtherNameAddress.State.GetValue
                            End If
                            If vendorRet.OtherNameAddress.Country IsNot Nothing Then
                                vendorsrw.Country = vendorRet.OtherNameAddress.Country.GetValue
                            End If
                        End If

                        If Not vendorRet.DataExtRetList Is Nothing Then
                            vendorsrw.DataExtensions = ""
                            Dim iCnt As Integer
                            For iCnt = 0 To vendorRet.DataExtRetList.Count - 1
                                Dim CustomData As IDataExtRet = vendorRet.DataExtRetList.GetAt(iCnt)
                                If Not CustomData.DataExtValue Is Nothing Then
                                    Dim outerName As String
                                    ' A leading "o-" is stripped from other-name data extension
                                    ' names, so "o-Code" fills column "Code"; names without the
                                    ' prefix are used unchanged.
                                    If CustomData.DataExtName.GetValue().ToString().StartsWith("o-") Then
                                        outerName = CustomData.DataExtName.GetValue().ToString().Substring(2)
                                    Else
                                        outerName = CustomData.DataExtName.GetValue().ToString()

                                    End If

                                    ' A missing column is created as a string column on the
                                    ' caller's table before the value is set.
                                    If (Not vendors.Columns.Contains(outerName)) Then
                                        vendors.Columns.Add(outerName, GetType(String))
                                    End If
                                    vendorsrw.Item(outerName) = CustomData.DataExtValue.GetValue

                                End If
                            Next
                        End If
                        vendorsrw.ID = id
                        id += 1
                        ' BillPayment "No" clears PaymentType.
                        If vendorsrw.BillPayment.Equals("No") Then
                            vendorsrw.PaymentType = ""
                        End If
                        vendors.AddVendorsRow(vendorsrw)
                    Catch ex As Exception
                        ' Logs and skips this record; the loop moves on to the next match.
                        log.Error("QB Provider Get Other Name", ex)

                    End Try


                Next

            End If


            log.Debug("Exit:" + System.Reflection.MethodBase.GetCurrentMethod.Name)

        Catch ex As Exception
            log.Error("Error returning get othername .", ex)
            ' Logged and rethrown so the caller sees the failure.
            Throw ex
        End Try
    End Sub
#End Region
End Class
