' Reads lists and open bills from QB through the QBFC13Lib request/response API and turns them
' into the shared CommonTables data tables used by the accounting base class. Each method follows
' the same pipeline: check that QBSessionMgr is connected, build a message set from
' GetLatestMsgSetRequest, append one query with filters and the elements to return, send it with
' DoRequests, then walk the first response's Detail list into rows. Other-name, customer and
' employee records are all flattened into the same VendorsDataTable shape, and their data
' extensions become extra string columns added at run time. The three vendor-style readers retry
' once without the data-extension owner when the first answer has status 3121. The bills reader
' calls GetVendorCredits for each linked vendor credit, so it issues extra requests while it
' loops.
Imports VelvoTix.CommonClasses
Imports System.Data.SqlClient
Imports AcctingBaseClass
Imports VelvoTix.CommonClasses.CommonStructs
Partial Public Class QBProvider
    Inherits AcctSoftBaseClass

#Region " Member Variables "


    ' Accounting Software Specific Member Variables

#End Region

#Region " Constants "
    ' Quickbooks connection constants
    ' QB Data Extension GUID
#End Region

#Region "Class"
    ''' <summary>
    ''' Returns the active classes as a ClassesDataTable, or Nothing when the response set carries
    ''' no response list; any failure is logged and rethrown to the caller.
    ''' </summary>
    Public Overrides Function GetClasses() As CommonTables.ClassesDataTable
        Dim i As Integer
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim classeslist As New CommonTables.ClassesDataTable
            ' QBSessionMgr is shared state that must be connected before any call here; without it
            ' the method fails at once rather than building a request it cannot send.
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB OtherName retrieval")
            End If
            Dim msgsetrequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue makes the message set keep processing later requests after one fails, so
            ' the response list is still returned with an error status rather than aborting.
            msgsetrequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            Dim classquery As QBFC13Lib.IClassQuery = msgsetrequest.AppendClassQueryRq

            ' Only active classes are asked for, so inactive classes never reach the table.
            classquery.ORListQuery.ListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)

            Dim response As QBFC13Lib.IMsgSetResponse
            ' Do the request

            log.Debug(msgsetrequest.ToXMLString)
            response = QBSessionMgr.DoRequests(msgsetrequest)
            ' With no response list there is nothing to read, and the caller gets Nothing rather
            ' than an empty table, so callers must handle both.
            If response.ResponseList Is Nothing Then
                Return Nothing
            Else
                log.Debug(response.ToXMLString)
                ' Only one query was appended, so its answer is always at index 0; no status check
                ' is made, and an error answer simply yields a Nothing Detail and an empty table.
                Dim propResponse As QBFC13Lib.IResponse = response.ResponseList.GetAt(0)

                ' Loop through the returned classes
                Dim classlist As QBFC13Lib.IClassRetList = propResponse.Detail
                ' A Nothing Detail, which includes the case of zero matching classes, leaves the
                ' table empty but still returned.
                If Not classlist Is Nothing Then
                    'Add class records to data table
                    Dim classtemplate As QBFC13Lib.IClassRet
                    For i = 0 To classlist.Count - 1
                        ' Each class becomes one row holding its ListID, Name, FullName and
                        ' Sublevel; FullName is passed twice, filling two columns of the row with
                        ' the same value.
                        classtemplate = classlist.GetAt(i)

                        'add the returned classes to the datatable
                        classeslist.AddClassesRow(classtemplate.ListID.GetValue, classtemplate.Name.GetValue, classtemplate.FullName.GetValue, classtemplate.Sublevel.GetValue, classtemplate.FullName.GetValue)
                    Next
                End If
            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return classeslist
        Catch ex As Exception
            log.Debug("Error getting classes.", ex)
            Throw ex
        End Try
    End Function

#End Region

#Region "OtherNames"
    ''' <summary>
    ''' Returns active other-name records as VendorsDataTable rows marked "OtherName", with contact,
    ''' address and data-extension fields copied in when present. A record that fails to map is
    ''' logged and skipped while the rest continue; a failure outside the loop is logged and
    ''' rethrown, and Nothing is returned when the response set has no response list.
    ''' </summary>
    Public Overrides Function GetOtherNamesAsVendors() As CommonTables.VendorsDataTable
        Dim i As Integer
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            Dim vendorslist As New CommonTables.VendorsDataTable

            ' The session must already be open; this guard fails fast with a message before any
            ' request is built.
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB vendor retrieval")
            End If

            Dim msgsetrequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue matters for the 3121 retry below, where the first query stays in the set
            ' and may fail again without stopping the appended second query.
            msgsetrequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            ' Owner ID "0" asks QB for the public data extensions of each record, which the loop
            ' later turns into extra columns.
            Dim othernamequery As QBFC13Lib.IOtherNameQuery = msgsetrequest.AppendOtherNameQueryRq
            ' Return only non subchildren
            othernamequery.OwnerIDList.Add("0")

            ' Only active other names are requested, so inactive ones never become vendor rows.
            othernamequery.ORListQuery.ListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)


            ' IncludeRetElementList limits the returned elements to those listed; anything not
            ' named here comes back as Nothing, so a field read in the loop must also be added
            ' here.
            othernamequery.IncludeRetElementList.Add("ListID")
            othernamequery.IncludeRetElementList.Add("Name")
            othernamequery.IncludeRetElementList.Add("AccountNumber")
            othernamequery.IncludeRetElementList.Add("EditSequence")
            othernamequery.IncludeRetElementList.Add("OtherNameAddress")
            othernamequery.IncludeRetElementList.Add("DataExtRet")
            othernamequery.IncludeRetElementList.Add("Contact")
            othernamequery.IncludeRetElementList.Add("Email")
            othernamequery.IncludeRetElementList.Add("FirstName")
            othernamequery.IncludeRetElementList.Add("LastName")
            othernamequery.IncludeRetElementList.Add("AltPhone")
            othernamequery.IncludeRetElementList.Add("TimeModified")
            othernamequery.IncludeRetElementList.Add("TimeCreated")

            ' When private data is wanted, DataExtensionGUI is added as a second owner ID so data
            ' extensions owned by that ID come back alongside the public ones.
            If GetPrivateData Then
                'Add filter on data extension
                othernamequery.OwnerIDList.Add(DataExtensionGUI)
            End If

            Dim response As QBFC13Lib.IMsgSetResponse
            'Do the request
            log.Debug(msgsetrequest.ToXMLString)
            ' DoRequests sends the whole message set in one round trip and blocks until the
            ' response set returns.
            response = QBSessionMgr.DoRequests(msgsetrequest)
            If response.ResponseList Is Nothing Then
                Return Nothing
            End If

            log.Debug(response.ToXMLString)

            ' The first query's answer is at index 0; any later retry appends a second query, so
            ' its answer lands at index 1.
            Dim propResponse As QBFC13Lib.IResponse = response.ResponseList.GetAt(0)


            ' On status 3121 a second query with only owner ID "0" and the active filter is
            ' appended to the same set and the set is sent again; the new query has no element
            ' list, so full records come back, and its answer is read from index 1 while index 0
            ' holds the repeated first query.
            If propResponse.StatusCode = 3121 Then
                ' we have a request for private data that is old
                othernamequery = msgsetrequest.AppendOtherNameQueryRq
                ' Return only non subchildren
                othernamequery.OwnerIDList.Add("0")
                othernamequery.ORListQuery.ListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)
                log.Debug(msgsetrequest.ToXMLString)
                response = QBSessionMgr.DoRequests(msgsetrequest)
                propResponse = response.ResponseList.GetAt(1)
            End If

            ' Detail is cast to the other-name list; it is Nothing when QB returns no matching
            ' records, in which case the table is returned empty.
            Dim othernamelist As QBFC13Lib.IOtherNameRetList = propResponse.Detail
            Dim vendorsrow As CommonTables.VendorsRow
            Dim othernamretdetail As QBFC13Lib.IOtherNameRet
            ' A running counter gives each row added here a sequential ID starting at 0, unique
            ' only within this one returned table.
            Dim vendorid As Integer = 0
            If Not othernamelist Is Nothing Then

                'Add other name records to data table
                For i = 0 To othernamelist.Count - 1
                    ' The per-record Try means one bad record, for example a missing required
                    ' element, is logged and skipped instead of abandoning the whole list.
                    Try
                        othernamretdetail = othernamelist.GetAt(i)
                        Dim othernamename As String
                        Dim accountnumber As String

                        othernamename = othernamretdetail.Name.GetValue
                        ' AccountNumber is optional in the response, so a missing value becomes an
                        ' empty string rather than a null in the row.
                        If othernamretdetail.AccountNumber Is Nothing Then
                            accountnumber = ""
                        Else
                            accountnumber = othernamretdetail.AccountNumber.GetValue
                        End If

                        ' add row for other name
                        vendorsrow = vendorslist.NewVendorsRow()
                        ' Other names have no hierarchy here, so Name and FullName both take the
                        ' same value and SubLevel is fixed at 0 below.
                        vendorsrow.FullName = othernamename
                        vendorsrow.Name = othernamename
                        ' The display name is built from the record's name with level 0 and the
                        ' type string "OtherName".
                        vendorsrow.DisplayName = CreateDisplayName(othernamename, 0, "OtherName")
                        vendorsrow.AccountNumber = accountnumber
                        vendorsrow.SubLevel = 0
                        ' EditSequence and ListID are read without a null check, so they must be
                        ' in the returned elements; a record without them throws and is skipped by
                        ' the inner catch.
                        vendorsrow.EditSequence = othernamretdetail.EditSequence.GetValue
                        vendorsrow.ListID = othernamretdetail.ListID.GetValue
                        ' This is new type of vendor
                        vendorsrow.TypeOfQBObject = "OtherName"
                        ' TimeModified and TimeCreated are read unguarded; they must stay in
                        ' IncludeRetElementList above or every record would fail here.
                        vendorsrow.ModificationDate = othernamretdetail.TimeModified.GetValue
                        vendorsrow.CreationDate = othernamretdetail.TimeCreated.GetValue
                        ' Add contact information if present

                        If Not othernamretdetail.Email Is Nothing Then
                            vendorsrow.Email = othernamretdetail.Email.GetValue
                        End If
                        If Not othernamretdetail.Contact Is Nothing Then
                            vendorsrow.Contact = othernamretdetail.Contact.GetValue
                        End If
                        If Not othernamretdetail.FirstName Is Nothing Then
                            vendorsrow.FirstName = othernamretdetail.FirstName.GetValue
                        End If
                        If Not othernamretdetail.LastName Is Nothing Then
                            vendorsrow.LastName = othernamretdetail.LastName.GetValue
                        End If
                        If Not othernamretdetail.AltPhone Is Nothing Then
                            ' The other name's alternate phone is stored in the row's MobilePhone
                            ' column.
                            vendorsrow.MobilePhone = othernamretdetail.AltPhone.GetValue
                        End If


                        'Add bill address if present
                        If Not othernamretdetail.OtherNameAddress Is Nothing Then
                            ' Each address line is copied only when QB returned it; columns for
                            ' missing parts are left untouched in the new row.
                            If Not othernamretdetail.OtherNameAddress.Addr1 Is Nothing Then
                                vendorsrow.BillAddr1 = othernamretdetail.OtherNameAddress.Addr1.GetValue
                            End If

                            If Not othernamretdetail.OtherNameAddress.Addr2 Is Nothing Then
                                vendorsrow.BillAddr2 = othernamretdetail.OtherNameAddress.Addr2.GetValue
                            End If

                            If Not othernamretdetail.OtherNameAddress.Addr3 Is Nothing Then
                                vendorsrow.BillAddr3 = othernamretdetail.OtherNameAddress.Addr3.GetValue
                            End If


                            If Not othernamretdetail.OtherNameAddress.City Is Nothing Then
                                vendorsrow.BillCity = othernamretdetail.OtherNameAddress.City.GetValue
                            End If
                            If Not othernamretdetail.OtherNameAddress.PostalCode Is Nothing Then
                                vendorsrow.BillPostalCode = othernamretdetail.OtherNameAddress.PostalCode.GetValue
                            End If
                            If Not othernamretdetail.OtherNameAddress.State Is Nothing Then
                                vendorsrow.BillState = othernamretdetail.OtherNameAddress.State.GetValue
                            End If
                            If Not othernamretdetail.OtherNameAddress.Country Is Nothing Then
                                ' The address country goes to the shared Country column, not a
                                ' Bill-prefixed one.
                                vendorsrow.Country = othernamretdetail.OtherNameAddress.Country.GetValue
                            End If
                        End If

                        'Add data extensions if asked for
                        If Not othernamretdetail.DataExtRetList Is Nothing Then
                            ' initialize the payment details field
                            vendorsrow.DataExtensions = ""
                            Dim datetemplate As QBFC13Lib.IDataExtRet
                            Dim j As Integer
                            Dim datakey As String
                            ' Each data extension becomes a string column keyed by its name, so
                            ' records with different extensions still fit the same table.
                            For j = 0 To othernamretdetail.DataExtRetList.Count - 1

                                datetemplate = othernamretdetail.DataExtRetList.GetAt(j)
                                ' An "o-" prefix is stripped from the extension name; for example
                                ' "o-Terms" becomes column "Terms" while an unprefixed "Terms"
                                ' maps to the same column.
                                If datetemplate.DataExtName.GetValue.ToString.StartsWith("o-") Then
                                    datakey = datetemplate.DataExtName.GetValue.ToString.Substring(2)
                                Else
                                    datakey = datetemplate.DataExtName.GetValue.ToString
                                End If
                                ' Extensions with no value are skipped entirely, so they add no
                                ' column and write nothing.
                                If Not datetemplate.DataExtValue Is Nothing Then
                                    ' The column is created the first time any record uses that
                                    ' key; rows added earlier keep a null in it. A key that
                                    ' matches an existing typed column writes into that column
                                    ' instead of adding one.
                                    If Not vendorslist.Columns.Contains(datakey) Then
                                        vendorslist.Columns.Add(datakey, GetType(String))
                                    End If
                                    ' The value is written by column name, so two extensions that
                                    ' reduce to the same key leave the later one's value in the
                                    ' row.
                                    vendorsrow(datakey) = datetemplate.DataExtValue.GetValue
                                End If
                            Next
                        End If
                        ' The ID is assigned and the counter advanced only after mapping succeeds;
                        ' a record that throws earlier uses no ID, so IDs stay contiguous, such as
                        ' 0, 1, 2 when the middle record of four fails.
                        vendorsrow.ID = vendorid
                        vendorid = vendorid + 1
                        vendorslist.AddVendorsRow(vendorsrow)

                    Catch ex As Exception
                        ' Per-record errors are logged at error level and the loop moves on to the
                        ' next record.
                        log.Error("QB Provider Get Other Names", ex)
                    End Try
                Next

            End If
            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return vendorslist

        Catch ex As Exception
            ' Failures outside the record loop, such as a missing session or request error, are
            ' logged and rethrown to the caller.
            log.Error("Error returning vendor list.", ex)
            Throw ex
        End Try

    End Function
#End Region


#Region "Customers"
    ''' <summary>
    ''' Returns active customers as VendorsDataTable rows marked "Customer", keeping only top-level
    ''' customers; sub-customers are read but not added. Record errors are logged and skipped, other
    ''' errors are logged and rethrown, and Nothing is returned when the response set has no
    ''' response list.
    ''' </summary>
    Public Overrides Function GetCustomersAsVendors() As CommonTables.VendorsDataTable
        Dim i As Integer
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try


            Dim vendorslist As New CommonTables.VendorsDataTable

            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB vendor retrieval")
            End If

            Dim msgsetrequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue keeps the retry set running if its first query fails again.
            msgsetrequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            Dim customerquery As QBFC13Lib.ICustomerQuery = msgsetrequest.AppendCustomerQueryRq
            ' Return only non subchildren
            customerquery.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)
            ' Owner ID "0" requests the public data extensions for each customer.
            customerquery.OwnerIDList.Add("0")
            customerquery.IncludeRetElementList.Add("ListID")
            customerquery.IncludeRetElementList.Add("Name")
            customerquery.IncludeRetElementList.Add("AccountNumber")
            customerquery.IncludeRetElementList.Add("EditSequence")
            customerquery.IncludeRetElementList.Add("BillAddress")
            ' Sublevel is requested because the loop reads it unguarded and uses it to drop
            ' sub-customers; removing it from this list would make every record throw.
            customerquery.IncludeRetElementList.Add("Sublevel")
            customerquery.IncludeRetElementList.Add("DataExtRet")
            customerquery.IncludeRetElementList.Add("Contact")
            customerquery.IncludeRetElementList.Add("Email")
            customerquery.IncludeRetElementList.Add("Company")
            customerquery.IncludeRetElementList.Add("AltPhone")
            customerquery.IncludeRetElementList.Add("FirstName")
            customerquery.IncludeRetElementList.Add("LastName")

            customerquery.IncludeRetElementList.Add("TimeModified")
            customerquery.IncludeRetElementList.Add("TimeCreated")
            ' With GetPrivateData set, the extensions owned by DataExtensionGUI are asked for as
            ' well.
            If GetPrivateData Then
                'Add filter on data extension
                customerquery.OwnerIDList.Add(DataExtensionGUI)
            End If

            Dim response As QBFC13Lib.IMsgSetResponse
            ' Do the request

            log.Debug(msgsetrequest.ToXMLString)
            response = QBSessionMgr.DoRequests(msgsetrequest)
            ' No response list means nothing to read, and the caller receives Nothing.
            If response.ResponseList Is Nothing Then
                Return Nothing
            End If

            log.Debug(response.ToXMLString)

            Dim propResponse As QBFC13Lib.IResponse = response.ResponseList.GetAt(0)
            ' On status 3121 a plain customer query with owner ID "0" and no active filter or
            ' element list is appended and the whole set resent; its answer is taken from index 1
            ' because index 0 is the original query again.
            If propResponse.StatusCode = 3121 Then
                ' we have a request for private data that is old
                customerquery = msgsetrequest.AppendCustomerQueryRq
                ' Return only non subchildren
                customerquery.OwnerIDList.Add("0")
                log.Debug(msgsetrequest.ToXMLString)
                response = QBSessionMgr.DoRequests(msgsetrequest)
                ' Index 1 is valid only because the set now holds two queries; the original one is
                ' still first.
                propResponse = response.ResponseList.GetAt(1)
            End If

            ' Loop through the returned customers
            Dim customerlist As QBFC13Lib.ICustomerRetList = propResponse.Detail
            Dim vendorsrow As CommonTables.VendorsRow
            Dim customerretdetail As QBFC13Lib.ICustomerRet
            ' Sequential row IDs start at 0 and are local to this call's table.
            Dim vendorid As Integer = 0
            If Not customerlist Is Nothing Then

                'Add customer records to data table
                For i = 0 To customerlist.Count - 1
                    ' Each customer is mapped inside its own Try so a single failure does not stop
                    ' the list.
                    Try
                        customerretdetail = customerlist.GetAt(i)
                        Dim customername As String
                        Dim accountnumber As String

                        customername = customerretdetail.Name.GetValue
                        ' A missing AccountNumber becomes an empty string.
                        If customerretdetail.AccountNumber Is Nothing Then
                            accountnumber = ""
                        Else
                            accountnumber = customerretdetail.AccountNumber.GetValue
                        End If

                        ' add row for customer
                        vendorsrow = vendorslist.NewVendorsRow()
                        vendorsrow.FullName = customername
                        vendorsrow.Name = customername
                        ' The display name is built with level 0 and the type string "Customer",
                        ' whatever the customer's real sublevel.
                        vendorsrow.DisplayName = CreateDisplayName(customername, 0, "Customer")
                        vendorsrow.AccountNumber = accountnumber
                        ' SubLevel is stored as text, so the top-level test below compares against
                        ' the string "0".
                        vendorsrow.SubLevel = customerretdetail.Sublevel.GetValue.ToString
                        vendorsrow.EditSequence = customerretdetail.EditSequence.GetValue
                        vendorsrow.ListID = customerretdetail.ListID.GetValue
                        vendorsrow.ModificationDate = customerretdetail.TimeModified.GetValue
                        vendorsrow.CreationDate = customerretdetail.TimeCreated.GetValue
                        ' This row is a customer
                        vendorsrow.TypeOfQBObject = "Customer"
                        ' Add contact information if present
                        If Not customerretdetail.Email Is Nothing Then
                            vendorsrow.Email = customerretdetail.Email.GetValue
                        End If
                        If Not customerretdetail.Contact Is Nothing Then
                            vendorsrow.Contact = customerretdetail.Contact.GetValue
                        End If
                        ' The customer's alternate phone is stored in MobilePhone, as for other
                        ' names.
                        If Not customerretdetail.AltPhone Is Nothing Then
                            vendorsrow.MobilePhone = customerretdetail.AltPhone.GetValue
                        End If
                        If Not customerretdetail.FirstName Is Nothing Then
                            vendorsrow.FirstName = customerretdetail.FirstName.GetValue
                        End If
                        If Not customerretdetail.LastName Is Nothing Then
                            vendorsrow.LastName = customerretdetail.LastName.GetValue
                        End If


                        'Add bill address if present
                        If Not customerretdetail.BillAddress Is Nothing Then
                            ' Address parts are copied one by one only when present in the
                            ' response.
                            If Not customerretdetail.BillAddress.Addr1 Is Nothing Then
                                vendorsrow.BillAddr1 = customerretdetail.BillAddress.Addr1.GetValue
                            End If

                            If Not customerretdetail.BillAddress.Addr2 Is Nothing Then
                                vendorsrow.BillAddr2 = customerretdetail.BillAddress.Addr2.GetValue
                            End If

                            If Not customerretdetail.BillAddress.Addr3 Is Nothing Then
                                vendorsrow.BillAddr3 = customerretdetail.BillAddress.Addr3.GetValue
                            End If

                            If Not customerretdetail.BillAddress.City Is Nothing Then
                                vendorsrow.BillCity = customerretdetail.BillAddress.City.GetValue
                            End If
                            If Not customerretdetail.BillAddress.PostalCode Is Nothing Then
                                vendorsrow.BillPostalCode = customerretdetail.BillAddress.PostalCode.GetValue
                            End If
                            If Not customerretdetail.BillAddress.State Is Nothing Then
                                vendorsrow.BillState = customerretdetail.BillAddress.State.GetValue
                            End If

                            ' Country goes to the shared Country column.
                            If Not customerretdetail.BillAddress.Country Is Nothing Then
                                vendorsrow.Country = customerretdetail.BillAddress.Country.GetValue
                            End If
                        End If


                        'Add data extensions if asked for
                        Dim datakey As String
                        ' The extension loop mirrors the other-name one; it runs only when QB
                        ' returned any data extensions for this customer.
                        If Not customerretdetail.DataExtRetList Is Nothing Then
                            ' initialize the payment details field
                            vendorsrow.DataExtensions = ""
                            Dim datetemplate As QBFC13Lib.IDataExtRet
                            Dim j As Integer
                            For j = 0 To customerretdetail.DataExtRetList.Count - 1

                                datetemplate = customerretdetail.DataExtRetList.GetAt(j)
                                ' A "c-" prefix is removed from the extension name, so "c-Terms"
                                ' and "Terms" both fill column "Terms".
                                If datetemplate.DataExtName.GetValue.ToString.StartsWith("c-") Then
                                    datakey = datetemplate.DataExtName.GetValue.ToString.Substring(2)
                                Else
                                    datakey = datetemplate.DataExtName.GetValue.ToString
                                End If

                                If Not datetemplate.DataExtValue Is Nothing Then
                                    ' New keys add a string column to the whole table on first
                                    ' use.
                                    If Not vendorslist.Columns.Contains(datakey) Then
                                        vendorslist.Columns.Add(datakey, GetType(String))
                                    End If
                                    vendorsrow(datakey) = datetemplate.DataExtValue.GetValue
                                End If
                            Next
                        End If
                        ' The ID counter advances for every mapped customer, including
                        ' sub-customers that are not added, so IDs in the returned table can have
                        ' gaps; customers at sublevels 0, 1, 0 get IDs 0 and 2.
                        vendorsrow.ID = vendorid
                        vendorid = vendorid + 1
                        ' When BillPayment holds "No", PaymentType is cleared. BillPayment is read
                        ' after the extension loop, so an extension whose key is that column name
                        ' has already written to it.
                        If vendorsrow.BillPayment.Equals("No") Then
                            vendorsrow.PaymentType = ""
                        End If
                        ' Only rows whose SubLevel text is exactly "0" are added; deeper customers
                        ' are mapped and then dropped.
                        If vendorsrow.SubLevel.Equals("0") Then
                            vendorslist.AddVendorsRow(vendorsrow)
                        End If

                    Catch ex As Exception
                        ' Record-level errors are logged and the loop continues with the next
                        ' customer.
                        log.Error("QB Provider Get Other Names", ex)

                    End Try
                Next
            End If

            log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Return vendorslist

        Catch ex As Exception
            ' Errors outside the loop are logged and rethrown.
            log.Error("Error returning vendor list.", ex)
            Throw ex
        End Try

    End Function
#End Region


#Region "Employees"


    ''' <summary>
    ''' Returns active employees as VendorsDataTable rows marked "Employee", mapping the print-as
    ''' name and address into the vendor bill-address fields. Record errors are logged and skipped,
    ''' other errors logged and rethrown, and Nothing is returned when no response list comes back.
    ''' </summary>
    Public Overrides Function GetEmployeesAsVendors() As CommonTables.VendorsDataTable
        Dim i As Integer
        log.Debug("Enter Get Employees As Vendors")
        Try


            Dim vendorslist As New CommonTables.VendorsDataTable

            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB vendor retrieval")
            End If

            Dim msgsetrequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue lets the appended retry query run even if the first one fails again.
            msgsetrequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            Dim employeesquery As QBFC13Lib.IEmployeeQuery = msgsetrequest.AppendEmployeeQueryRq
            ' Return only non subchildren
            employeesquery.OwnerIDList.Add("0")
            employeesquery.ORListQuery.ListFilter.ActiveStatus.SetValue(QBFC13Lib.ENActiveStatus.asActiveOnly)

            employeesquery.IncludeRetElementList.Add("ListID")
            employeesquery.IncludeRetElementList.Add("Name")
            employeesquery.IncludeRetElementList.Add("AccountNumber")
            employeesquery.IncludeRetElementList.Add("EditSequence")
            ' Employees return their address as EmployeeAddress, which the loop reads in place of
            ' a bill address.
            employeesquery.IncludeRetElementList.Add("EmployeeAddress")

            employeesquery.IncludeRetElementList.Add("DataExtRet")
            employeesquery.IncludeRetElementList.Add("Contact")
            employeesquery.IncludeRetElementList.Add("Email")
            employeesquery.IncludeRetElementList.Add("FirstName")
            employeesquery.IncludeRetElementList.Add("LastName")
            employeesquery.IncludeRetElementList.Add("Mobile")
            ' PrintAs is requested because the loop uses it to fill both BillAddr1 and
            ' NameOnCheck.
            employeesquery.IncludeRetElementList.Add("PrintAs")
            employeesquery.IncludeRetElementList.Add("TimeModified")
            employeesquery.IncludeRetElementList.Add("TimeCreated")

            ' GetPrivateData also adds DataExtensionGUI as an owner so its private extensions come
            ' back.
            If GetPrivateData Then
                'Add filter on data extension
                employeesquery.OwnerIDList.Add(DataExtensionGUI)
            End If

            Dim response As QBFC13Lib.IMsgSetResponse
            ' Do the request
            log.Debug(msgsetrequest.ToXMLString)
            response = QBSessionMgr.DoRequests(msgsetrequest)
            If response.ResponseList Is Nothing Then
                Return Nothing
            End If

            log.Debug(response.ToXMLString)

            Dim propResponse As QBFC13Lib.IResponse = response.ResponseList.GetAt(0)

            ' On status 3121 a second employee query with only owner ID "0" is appended and the
            ' set resent; its answer is read from index 1 since the original query is still at
            ' index 0.
            If propResponse.StatusCode = 3121 Then
                ' we have a request for private data that is old
                employeesquery = msgsetrequest.AppendEmployeeQueryRq
                ' Return only non subchildren
                employeesquery.OwnerIDList.Add("0")
                log.Debug(msgsetrequest.ToXMLString)
                response = QBSessionMgr.DoRequests(msgsetrequest)
                propResponse = response.ResponseList.GetAt(1)
            End If

            ' Loop through the returned employees
            Dim employeelist As QBFC13Lib.IEmployeeRetList = propResponse.Detail
            Dim vendorsrow As CommonTables.VendorsRow
            Dim employeeretdetail As QBFC13Lib.IEmployeeRet
            ' Sequential IDs start at 0 and cover only employees mapped successfully.
            Dim vendorid As Integer = 0
            If Not employeelist Is Nothing Then

                'Add employee records to data table
                For i = 0 To employeelist.Count - 1
                    ' Each employee is mapped in its own Try so one failure skips only that
                    ' record.
                    Try
                        employeeretdetail = employeelist.GetAt(i)
                        Dim employeename As String
                        Dim accountnumber As String

                        employeename = employeeretdetail.Name.GetValue
                        If employeeretdetail.AccountNumber Is Nothing Then
                            accountnumber = ""
                        Else
                            accountnumber = employeeretdetail.AccountNumber.GetValue
                        End If

                        ' add row for employee
                        vendorsrow = vendorslist.NewVendorsRow()
                        vendorsrow.FullName = employeename
                        vendorsrow.Name = employeename
                        ' The display name is built with level 0 and the type string "OtherName",
                        ' while TypeOfQBObject below is set to "Employee".
                        vendorsrow.DisplayName = CreateDisplayName(employeename, 0, "OtherName")
                        vendorsrow.AccountNumber = accountnumber
                        ' Employees have no hierarchy, so SubLevel is fixed at 0 and no sublevel
                        ' filter is applied.
                        vendorsrow.SubLevel = 0
                        vendorsrow.EditSequence = employeeretdetail.EditSequence.GetValue
                        vendorsrow.ListID = employeeretdetail.ListID.GetValue
                        ' This is new type of vendor
                        vendorsrow.TypeOfQBObject = "Employee"
                        vendorsrow.ModificationDate = employeeretdetail.TimeModified.GetValue
                        vendorsrow.CreationDate = employeeretdetail.TimeCreated.GetValue
                        ' Employees do not have contacts

                        If Not employeeretdetail.Email Is Nothing Then
                            vendorsrow.Email = employeeretdetail.Email.GetValue
                        End If
                        If Not employeeretdetail.FirstName Is Nothing Then
                            vendorsrow.FirstName = employeeretdetail.FirstName.GetValue
                        End If
                        If Not employeeretdetail.LastName Is Nothing Then
                            vendorsrow.LastName = employeeretdetail.LastName.GetValue
                        End If
                        ' The employee's Mobile number fills MobilePhone directly.
                        If Not employeeretdetail.Mobile Is Nothing Then
                            vendorsrow.MobilePhone = employeeretdetail.Mobile.GetValue
                        End If
                        ' The print-as name fills both NameOnCheck and BillAddr1, so the address
                        ' lines below start at BillAddr2.
                        If Not employeeretdetail.PrintAs Is Nothing Then
                            vendorsrow.BillAddr1 = employeeretdetail.PrintAs.GetValue
                            vendorsrow.NameOnCheck = employeeretdetail.PrintAs.GetValue
                        End If
                        ' Only Addr1 of the employee address is copied, into BillAddr2; no further
                        ' address lines are read.
                        If Not employeeretdetail.EmployeeAddress Is Nothing Then
                            If Not employeeretdetail.EmployeeAddress.Addr1 Is Nothing Then
                                vendorsrow.BillAddr2 = employeeretdetail.EmployeeAddress.Addr1.GetValue
                            End If

                            If Not employeeretdetail.EmployeeAddress.City Is Nothing Then
                                vendorsrow.BillCity = employeeretdetail.EmployeeAddress.City.GetValue
                            End If
                            If Not employeeretdetail.EmployeeAddress.PostalCode Is Nothing Then
                                vendorsrow.BillPostalCode = employeeretdetail.EmployeeAddress.PostalCode.GetValue
                            End If
                            If Not employeeretdetail.EmployeeAddress.State Is Nothing Then
                                vendorsrow.BillState = employeeretdetail.EmployeeAddress.State.GetValue
                            End If
                            If Not employeeretdetail.EmployeeAddress.Country Is Nothing Then
                                ' Country goes to the shared Country column.
                                vendorsrow.Country = employeeretdetail.EmployeeAddress.Country.GetValue
                            End If
                        End If


                        'Add data extensions if asked for
                        If Not employeeretdetail.DataExtRetList Is Nothing Then
                            ' initialize the payment details field
                            vendorsrow.DataExtensions = ""
                            Dim datetemplate As QBFC13Lib.IDataExtRet
                            Dim j As Integer
                            Dim datakey As String
                            For j = 0 To employeeretdetail.DataExtRetList.Count - 1

                                datetemplate = employeeretdetail.DataExtRetList.GetAt(j)
                                ' An "e-" prefix is stripped from extension names before they
                                ' become column keys, for example "e-Terms" becomes "Terms".
                                If datetemplate.DataExtName.GetValue.ToString.StartsWith("e-") Then
                                    datakey = datetemplate.DataExtName.GetValue.ToString.Substring(2)
                                Else
                                    datakey = datetemplate.DataExtName.GetValue.ToString
                                End If
                                If Not datetemplate.DataExtValue Is Nothing Then
                                    ' A string column is added the first time a key appears;
                                    ' earlier rows hold null in it.
                                    If Not vendorslist.Columns.Contains(datakey) Then
                                        vendorslist.Columns.Add(datakey, GetType(String))
                                    End If
                                    vendorsrow(datakey) = datetemplate.DataExtValue.GetValue
                                End If
                            Next
                        End If
                        ' The ID is set only after every field has mapped, keeping the numbering
                        ' contiguous across skipped records.
                        vendorsrow.ID = vendorid
                        vendorid = vendorid + 1
                        vendorslist.AddVendorsRow(vendorsrow)

                    Catch ex As Exception
                        ' Per-record errors are logged and the loop continues.
                        log.Error("QB Provider Get Other Names", ex)

                    End Try
                Next

            End If
            log.Debug("Exit Get Employees as Vendors")
            Return vendorslist

        Catch ex As Exception
            ' Errors outside the loop are logged and rethrown to the caller.
            log.Error("Error returning employees as vendors.", ex)
            Throw ex
        End Try
    End Function

#End Region


#Region "Bills"


    ''' <summary>
    ''' Returns bills chosen by filter as BillsDataTable rows, each carrying a text summary of its
    ''' linked vendor credits. Unlike the list readers, any error is logged and Nothing is returned
    ''' instead of rethrowing, so callers must check for Nothing.
    ''' </summary>
    Public Overrides Function GetBills(ByVal filter As String, ByVal filtervalue As String) As CommonTables.BillsDataTable
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' The session must be connected first; the resulting exception is caught below and
            ' turns into a Nothing result.
            If QBSessionMgr Is Nothing Then
                Throw New Exception("Connection to QB required for QB Bill Retrieval")
            End If

            Dim billslist As New CommonTables.BillsDataTable

            Dim msgsetrequest As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
            ' roeContinue keeps the message set processing after an error response.
            msgsetrequest.Attributes.OnError = QBFC13Lib.ENRqOnError.roeContinue

            ' IncludeLinkedTxns is set so each returned bill lists its linked transactions, which
            ' the loop scans for vendor credits.
            Dim billquery As QBFC13Lib.IBillQuery = msgsetrequest.AppendBillQueryRq
            ' Get the linked transaction records

            billquery.IncludeLinkedTxns.SetValue(True)

            ' "Payee" matches by vendor full name and "RefNumber" by any reference number
            ' containing filtervalue, both for unpaid bills only. "RefNoOnly" matches exact
            ' reference numbers and "TxnId" one transaction ID, with no paid-status filter. Any
            ' other filter returns every unpaid bill. A Nothing filter throws here and the method
            ' returns Nothing.
            If filter.Equals("Payee") Then
                billquery.ORBillQuery.BillFilter.EntityFilter.OREntityFilter.FullNameList.Add(filtervalue)
                billquery.ORBillQuery.BillFilter.PaidStatus.SetValue(QBFC13Lib.ENPaidStatus.psNotPaidOnly)
            ElseIf filter.Equals("RefNumber") Then
                billquery.ORBillQuery.BillFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(filtervalue)
                billquery.ORBillQuery.BillFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(QBFC13Lib.ENMatchCriterion.mcContains)
                billquery.ORBillQuery.BillFilter.PaidStatus.SetValue(QBFC13Lib.ENPaidStatus.psNotPaidOnly)
            ElseIf filter.Equals("RefNoOnly") Then
                ' RefNumberList takes the place of the bill filter, so this choice finds the bill
                ' by exact reference whether paid or not.
                billquery.ORBillQuery.RefNumberList.Add(filtervalue)
            ElseIf filter.Equals("TxnId") Then
                billquery.ORBillQuery.TxnIDList.Add(filtervalue)
            Else
                ' The fallback ignores filtervalue entirely and returns all unpaid bills.
                billquery.ORBillQuery.BillFilter.PaidStatus.SetValue(QBFC13Lib.ENPaidStatus.psNotPaidOnly)
            End If

            Dim response As QBFC13Lib.IMsgSetResponse
            ' Do the request

            log.Debug(msgsetrequest.ToXMLString)
            response = QBSessionMgr.DoRequests(msgsetrequest)
            If response.ResponseList Is Nothing Then
                ' No response list gives Nothing, not an empty table.
                Return Nothing
            End If

            log.Debug(response.ToXMLString)

            Dim propResponse As QBFC13Lib.IResponse = response.ResponseList.GetAt(0)
            ' Only status 0 or 530 is read; any other status skips the loop and returns the
            ' still-empty table.
            If propResponse.StatusCode = 0 Or propResponse.StatusCode = 530 Then
                ' Loop through the returned Bills
                Dim billlist As QBFC13Lib.IBillRetList = propResponse.Detail
                Dim i As Integer
                Dim billtemplate As QBFC13Lib.IBillRet
                Dim billrow As CommonStructs.BillTransaction
                billrow = Nothing
                ' An accepted status with no bill list also returns Nothing rather than an empty
                ' table.
                If billlist Is Nothing Then
                    Return Nothing
                End If
                Dim billid As String, refnumber As String, vendorref As String, apref As String, memo As String
                Dim amount As Decimal, billdate As Date, duedate As Date


                For i = 0 To billlist.Count - 1
                    'Assign variable to individual returned bills
                    billtemplate = billlist.GetAt(i)
                    ' TxnID, vendor, AP account and TxnDate are read unguarded; a bill missing one
                    ' throws out of the whole method, which then returns Nothing, because this
                    ' loop has no per-record Try.
                    billid = billtemplate.TxnID.GetValue
                    vendorref = billtemplate.VendorRef.FullName.GetValue
                    apref = billtemplate.APAccountRef.FullName.GetValue
                    billdate = billtemplate.TxnDate.GetValue


                    ' A missing RefNumber becomes an empty string, which is also the fallback
                    ' invoice number for linked credits.
                    If Not billtemplate.RefNumber Is Nothing Then
                        refnumber = billtemplate.RefNumber.GetValue
                    Else
                        refnumber = ""
                    End If

                    ' A missing due date leaves duedate at the default Date value.
                    If Not billtemplate.DueDate Is Nothing Then
                        duedate = billtemplate.DueDate.GetValue
                    Else
                        duedate = Nothing
                    End If
                    If Not billtemplate.Memo Is Nothing Then
                        memo = billtemplate.Memo.GetValue
                    Else
                        memo = ""
                    End If

                    ' Amount is the bill's amount due rather than its original total, so partly
                    ' paid or credited bills show the remaining balance.
                    amount = billtemplate.AmountDue.GetValue
                    ' Add in the credit linked transactions
                    Dim linkedtxns As String = ""
                    Dim linkedtxnmemo As String = ""
                    ' The linked credit's invoice number starts as the bill's own reference, which
                    ' it keeps when the credit lookup does not give exactly one row.
                    Dim linkedtxnnum As String = refnumber
                    If Not billtemplate.LinkedTxnList Is Nothing Then
                        Dim k As Integer
                        Dim linkedtxntemplate As QBFC13Lib.ILinkedTxn
                        ' Only linked transactions of type vendor credit are summarised; payments
                        ' and other link types are skipped.
                        For k = 0 To billtemplate.LinkedTxnList.Count - 1
                            linkedtxntemplate = billtemplate.LinkedTxnList.GetAt(k)
                            If linkedtxntemplate.TxnType.GetValue = QBFC13Lib.ENTxnType.ttVendorCredit Then
                                ' GetVendorCredits is called once per linked credit with the
                                ' "TxnId" filter, so a bill with three credits triggers three
                                ' extra round trips to QB before its row is added.
                                Dim returneditems As CommonTables.BillsDataTable = GetVendorCredits("TxnId", linkedtxntemplate.TxnID.GetValue.ToString)
                                ' Only an exact single match supplies the credit's memo and
                                ' reference number; zero or several rows fall back to an empty
                                ' memo and the bill's own reference.
                                If returneditems.Count = 1 Then
                                    linkedtxnmemo = returneditems.Item(0).Memo
                                    linkedtxnnum = returneditems.Item(0).RefNo
                                Else
                                    linkedtxnmemo = ""
                                    linkedtxnnum = refnumber
                                End If
                                ' Each credit adds one segment ending in "|", so a bill with two
                                ' credits yields
                                ' "~Type:VendorCredit~InvoiceNbr:…~Memo:…~TotalAmount:…~Date:…|"
                                ' twice in a row; a bill with none yields an empty string.
                                linkedtxns = linkedtxns & "~Type:VendorCredit~InvoiceNbr:" & linkedtxnnum & "~Memo:" & linkedtxnmemo & "~TotalAmount:" & linkedtxntemplate.Amount.GetValue.ToString _
                                             & "~Date:" & linkedtxntemplate.TxnDate.GetValue.ToString & "|"

                            End If
                        Next
                    End If
                    ' Fields this reader does not fill are passed as empty strings or False, and
                    ' the credit summary goes in the linked-transactions position.
                    billslist.AddBillsRow(billid, refnumber, amount, "", memo, vendorref, "", "", "", False, "", apref, "", "", "", billdate, duedate, "", "", "", linkedtxns, "")
                Next
            End If
            ' Reached with a filled table on status 0 or 530, or an empty one on any other status.
            Return billslist
        Catch ex As Exception
            ' Errors are logged with the filter and value used, and swallowed; the caller sees
            ' only a Nothing result.
            log.Error("Error get filtered Bills. filter: " & filter & "filtervalue: " & filtervalue, ex)
            Return Nothing
        End Try

    End Function


#End Region


End Class
