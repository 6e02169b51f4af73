Option Strict Off

''' <summary>
''' The row API that the review screens call (fmEntity for the name lists, fmARImport for the sales
''' imports). A screen's row names its columns by the request's field paths ("Name",
''' "BillAddress.City", "CustomerRef.FullName", ...). Each add or mod reads the row, sends one request
''' and writes the outcome back on it: Status "Imported" ("Updated" for a mod) or "Error" with the
''' company's message in StatusMessage. The sales and the customer and vendor adds go through the
''' typed-row request builders (BuildInvoiceAddRq, BuildCustomerAddRq, ...).
''' </summary>
Partial Public Class QBProvider
    Inherits AcctingBaseClass.AcctSoftBaseClass

#Region "Lists"

    ''' <summary>
    ''' The company's sites, its locations, for the screens' Location drop-downs. An empty table when
    ''' the company has none.
    ''' </summary>
    Public Overrides Function GetLocations() As VelvoTix.CommonClasses.CommonTables.ComboDisplayDataTable
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure

        Dim locations As New VelvoTix.CommonClasses.CommonTables.ComboDisplayDataTable
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendInventorySiteQueryRq()
        log.Debug(requestMsgSet.ToXMLString())
        Dim responseMsgSet As QBFC13Lib.IMsgSetResponse = QBSessionMgr.DoRequests(requestMsgSet)
        log.Debug(responseMsgSet.ToXMLString())
        ' Detail is Nothing when the company has no sites.
        Dim sites As QBFC13Lib.IInventorySiteRetList = responseMsgSet.ResponseList.GetAt(0).Detail
        If sites IsNot Nothing Then
            For i As Integer = 0 To sites.Count - 1
                Dim site As QBFC13Lib.IInventorySiteRet = sites.GetAt(i)
                locations.AddComboDisplayRow(site.Name.GetValue(), site.Name.GetValue(), "Location", "0", 0, site.ListID.GetValue(),
                                             "", "", "", "", site.EditSequence.GetValue())
            Next
        End If
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Return locations
    End Function

#End Region

#Region "Customers, vendors, employees and other names"

    ''' <summary>The screen's columns that the typed customer row holds, for BuildCustomerAddRq.</summary>
    Private Shared ReadOnly CustomerColumns As String(,) = {
        {"Name", "Name"}, {"FullName", "FullName"}, {"AccountNumber", "AccountNumber"}, {"CompanyName", "Company"},
        {"Email", "Email"}, {"Phone", "Phone"}, {"AltPhone", "AltPhone"}, {"Contact", "Contact"}, {"FirstName", "FirstName"},
        {"LastName", "LastName"}, {"ItemSalesTaxRef.FullName", "SalesTaxItem"}, {"BillAddress.Addr1", "BillAddr1"},
        {"BillAddress.Addr2", "BillAddr2"}, {"BillAddress.Addr3", "BillAddr3"}, {"BillAddress.City", "BillCity"},
        {"BillAddress.State", "BillState"}, {"BillAddress.PostalCode", "BillPostalCode"}, {"BillAddress.Country", "Country"}}

    ''' <summary>The screen's columns that the typed vendor row holds, for BuildVendorAddRq.</summary>
    Private Shared ReadOnly VendorColumns As String(,) = {
        {"Name", "Name"}, {"CompanyName", "Company"}, {"AccountNumber", "AccountNumber"}, {"Email", "Email"}, {"Phone", "Phone"},
        {"NameOnCheck", "NameOnCheck"}, {"VendorTypeRef.FullName", "QbVendorType"}, {"FirstName", "FirstName"},
        {"LastName", "LastName"}, {"Contact", "Contact"}, {"VendorTaxIdent", "TaxID"}, {"VendorAddress.Addr1", "BillAddr1"},
        {"VendorAddress.Addr2", "BillAddr2"}, {"VendorAddress.Addr3", "BillAddr3"}, {"VendorAddress.City", "BillCity"},
        {"VendorAddress.State", "BillState"}, {"VendorAddress.PostalCode", "BillPostalCode"}, {"VendorAddress.Country", "Country"}}

    ''' <summary>The fields a mod or a row-built add sends, each the request's field path and the screen's column.</summary>
    Private Shared ReadOnly ContactFields As String() = {"Name", "CompanyName", "AccountNumber", "FirstName", "LastName", "Contact", "Email", "Phone", "AltPhone"}
    Private Shared ReadOnly CustomerFields As String() = ContactFields.Concat(AddressFields("BillAddress")).ToArray()
    Private Shared ReadOnly VendorFields As String() = ContactFields.Concat({"NameOnCheck", "VendorTaxIdent", "VendorTypeRef.FullName"}).Concat(AddressFields("VendorAddress")).ToArray()
    Private Shared ReadOnly OtherNameFields As String() = ContactFields.Concat(AddressFields("OtherNameAddress")).ToArray()
    ''' <summary>An employee's name is its first, middle and last names; fmEntity reads the middle one as MiddleInitial.</summary>
    Private Shared ReadOnly EmployeeFields As String() = {"FirstName", "MiddleName", "MiddleName=MiddleInitial", "LastName", "PrintAs", "Email", "Phone", "Mobile"}.Concat(AddressFields("EmployeeAddress")).ToArray()
    ''' <summary>A mod names the object by the ListID and EditSequence the screen matched it with.</summary>
    Private Shared ReadOnly ModFields As String() = {"ListID", "EditSequence"}

    Private Shared Function AddressFields(address As String) As String()
        Return {"Addr1", "Addr2", "Addr3", "City", "State", "PostalCode", "Country"}.Select(Function(part) address & "." & part).ToArray()
    End Function

    Public Overrides Sub CustomerAdd(ByRef Customer As DataRow)
        Dim customers As New VelvoTix.CommonClasses.CommonTables.CustomersDataTable
        Dim newCustomer As VelvoTix.CommonClasses.CommonTables.CustomersRow = customers.NewCustomersRow()
        CopyRowValues(Customer, newCustomer, CustomerColumns)
        SendRowRequest(Customer, "Imported", Sub(requestMsgSet) BuildCustomerAddRq(requestMsgSet, newCustomer))
    End Sub

    Public Overrides Sub CustomerMod(ByRef Customer As DataRow)
        Dim row As DataRow = Customer
        SendRowRequest(row, "Updated", Sub(requestMsgSet) SetRowFields(requestMsgSet.AppendCustomerModRq(), row, ModFields.Concat(CustomerFields)))
    End Sub

    Public Overrides Sub VendorAdd(ByRef Vendor As DataRow)
        Dim vendors As New VelvoTix.CommonClasses.CommonTables.VendorsDataTable
        Dim newVendor As VelvoTix.CommonClasses.CommonTables.VendorsRow = vendors.NewVendorsRow()
        CopyRowValues(Vendor, newVendor, VendorColumns)
        SendRowRequest(Vendor, "Imported", Sub(requestMsgSet) BuildVendorAddRq(requestMsgSet, newVendor))
    End Sub

    Public Overrides Sub VendorMod(ByRef Vendor As DataRow)
        Dim row As DataRow = Vendor
        SendRowRequest(row, "Updated", Sub(requestMsgSet) SetRowFields(requestMsgSet.AppendVendorModRq(), row, ModFields.Concat(VendorFields)))
    End Sub

    Public Overrides Sub EmployeeAdd(ByRef employee As DataRow)
        Dim row As DataRow = employee
        SendRowRequest(row, "Imported", Sub(requestMsgSet) SetRowFields(requestMsgSet.AppendEmployeeAddRq(), row, EmployeeFields))
    End Sub

    Public Overrides Sub EmployeeMod(ByRef employee As DataRow)
        Dim row As DataRow = employee
        SendRowRequest(row, "Updated", Sub(requestMsgSet) SetRowFields(requestMsgSet.AppendEmployeeModRq(), row, ModFields.Concat(EmployeeFields)))
    End Sub

    Public Overrides Sub OtherNameAdd(ByRef otherName As DataRow)
        Dim row As DataRow = otherName
        SendRowRequest(row, "Imported", Sub(requestMsgSet) SetRowFields(requestMsgSet.AppendOtherNameAddRq(), row, OtherNameFields))
    End Sub

    Public Overrides Sub OtherNameMod(ByRef otherName As DataRow)
        Dim row As DataRow = otherName
        SendRowRequest(row, "Updated", Sub(requestMsgSet) SetRowFields(requestMsgSet.AppendOtherNameModRq(), row, ModFields.Concat(OtherNameFields)))
    End Sub

    ''' <summary>
    ''' Sends the one add or mod of a list object that build appends, and writes the outcome on the
    ''' row: doneStatus and the object's new ListID and EditSequence, or "Error" and the message.
    ''' </summary>
    Private Sub SendRowRequest(row As DataRow, doneStatus As String, build As Action(Of QBFC13Lib.IMsgSetRequest))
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
            If response.StatusCode <> 0 Then
                row("Status") = "Error"
                row("StatusMessage") = response.StatusMessage
            Else
                ' Detail is the customer, vendor, employee or other name as stored.
                Dim listRet As Object = response.Detail
                row("Status") = doneStatus
                row("StatusMessage") = ""
                If row.Table.Columns.Contains("ListID") Then row("ListID") = listRet.ListID.GetValue()
                If row.Table.Columns.Contains("EditSequence") Then row("EditSequence") = listRet.EditSequence.GetValue()
            End If
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            row("Status") = "Error"
            row("StatusMessage") = ex.Message
        End Try
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Sets each field whose column holds a value: "Path" reads the column of that name, "Path=Column"
    ''' another. Fields without a value are left out, so a mod keeps what the company has.
    ''' </summary>
    Private Shared Sub SetRowFields(request As Object, row As DataRow, fields As IEnumerable(Of String))
        For Each field As String In fields
            Dim path() As String = field.Split("="c)
            Dim value As String = RowText(row, path(path.Length - 1))
            If value.Length = 0 Then Continue For
            Dim target As Object = request
            For Each part As String In path(0).Split("."c)
                target = CallByName(target, part, CallType.Get)
            Next
            target.SetValue(value)
        Next
    End Sub

#End Region

#Region "Invoices, sales orders and sales receipts"

    ''' <summary>The screen's header columns that the typed invoice row holds; a sales receipt's deposit account goes in ARAccount.</summary>
    Private Shared ReadOnly SaleColumns As String(,) = {
        {"CustomerRef.FullName", "CustomerRef"}, {"ARAccountRef.FullName", "ARAccount"}, {"DepositToAccountRef.FullName", "ARAccount"},
        {"TxnDate", "TxnDate"}, {"DueDate", "DueDate"}, {"RefNumber", "RefNumber"}, {"PONumber", "PONumber"}, {"Memo", "Memo"},
        {"ClassRef.FullName", "ClassRef"}, {"ShipMethodRef.FullName", "ShipMethod"}, {"SalesRepRef.FullName", "Rep"},
        {"TermsRef.FullName", "Terms"}, {"ItemSalesTaxRef.FullName", "SalesTaxRef"}, {"PaymentMethodRef.FullName", "PaymentMethod"},
        {"Other", "Other"}, {"ShipDate", "ShipDate"}}

    ''' <summary>The screen's line columns (its tax, shipping and discount lines included) that the typed line row holds.</summary>
    Private Shared ReadOnly LineColumns As String(,) = {
        {"ItemRef.FullName", "ItemRef"}, {"Desc", "Desc"}, {"Quantity", "Quantity"}, {"ORRatePriceLevel.Rate", "Rate"},
        {"Amount", "Amount"}, {"ClassRef.FullName", "ClassRef"}, {"OverrideItemAccountRef.FullName", "AccountRef"},
        {"SalesTaxCodeRef.FullName", "SalesTaxRef"}, {"ServiceDate", "ServiceDate"}, {"Other1", "Other_1"}, {"Other2", "Other_2"}}

    Public Overrides Function HasInvoice(refno As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendInvoiceQueryRq().ORInvoiceQuery.RefNumberList.Add(refno)
        Return HasAnswer(requestMsgSet)
    End Function

    Public Overrides Function HasSalesOrder(refno As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendSalesOrderQueryRq().ORTxnNoAccountQuery.RefNumberList.Add(refno)
        Return HasAnswer(requestMsgSet)
    End Function

    Public Overrides Function HasSalesReceipt(refno As String) As Boolean
        If QBSessionMgr Is Nothing Then Throw New AcctingBaseClass.AcctSoftCommon.ConnectionFailure
        Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = GetLatestMsgSetRequest()
        requestMsgSet.AppendSalesReceiptQueryRq().ORTxnQuery.RefNumberList.Add(refno)
        Return HasAnswer(requestMsgSet)
    End Function

    ''' <summary>True when the query finds a transaction (status 0; 1 means none matched).</summary>
    Private Function HasAnswer(requestMsgSet As QBFC13Lib.IMsgSetRequest) As Boolean
        log.Debug(requestMsgSet.ToXMLString())
        Dim response As QBFC13Lib.IResponse = QBSessionMgr.DoRequests(requestMsgSet).ResponseList.GetAt(0)
        Return response.StatusCode = 0 AndAlso response.Detail IsNot Nothing
    End Function

    Public Overrides Sub InvoiceAdd(ByRef invoice As DataRow, ByRef lineItems As DataView)
        AddSale(invoice, lineItems, Sub(header, addresses, items) AddInvoice(header, addresses, items, False))
    End Sub

    Public Overrides Sub SalesOrderAdd(ByRef invoice As DataRow, ByRef lineItems As DataView)
        AddSale(invoice, lineItems, Sub(header, addresses, items) AddSalesOrder(header, addresses, items, False))
    End Sub

    Public Overrides Sub SalesReceiptAdd(ByRef invoice As DataRow, ByRef lineItems As DataView)
        AddSale(invoice, lineItems, Sub(header, addresses, items) AddSalesReceipt(header, addresses, items, False))
    End Sub

    ''' <summary>
    ''' Moves the screen's header row, its bill-to and ship-to address and its lines into the typed
    ''' rows, has add send them and copies the outcome back to the header row.
    ''' </summary>
    Private Sub AddSale(sale As DataRow, lineItems As DataView,
                        add As Action(Of VelvoTix.CommonClasses.CommonTables.InvoiceRow, VelvoTix.CommonClasses.CommonTables.AddressDataTable, VelvoTix.CommonClasses.CommonTables.ItemLineDataTable))
        log.Debug("Enter:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim sales As New VelvoTix.CommonClasses.CommonTables.InvoiceDataTable
        Dim header As VelvoTix.CommonClasses.CommonTables.InvoiceRow = sales.NewInvoiceRow()
        CopyRowValues(sale, header, SaleColumns)
        sales.AddInvoiceRow(header)

        Dim addresses As New VelvoTix.CommonClasses.CommonTables.AddressDataTable
        AddAddress(addresses, sale, "BillAddress", "Billing")
        AddAddress(addresses, sale, "ShipAddress", "Shipping")

        Dim items As New VelvoTix.CommonClasses.CommonTables.ItemLineDataTable
        For Each line As DataRowView In lineItems
            Dim item As VelvoTix.CommonClasses.CommonTables.ItemLineRow = items.NewItemLineRow()
            item.Amount = 0
            item.Quantity = 0
            CopyRowValues(line.Row, item, LineColumns)
            ' A line priced by quantity and rate carries the amount the screen totals for it (the
            ' sales order builder sends no rate).
            If item.Amount = 0 AndAlso item.Quantity <> 0 AndAlso item.Rate.Length > 0 Then item.Amount = item.Quantity * CDbl(item.Rate)
            items.AddItemLineRow(item)
        Next

        Try
            add(header, addresses, items)
        Catch ex As Exception
            log.Error(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            header.Status = "Error"
            header.StatusMsg = ex.Message
        End Try
        sale("Status") = header.Status
        sale("StatusMessage") = header.StatusMsg
        log.Debug("Exit:" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>Adds the address whose parts the row's prefix.Addr1 ... prefix.Country columns hold, if any.</summary>
    Private Shared Sub AddAddress(addresses As VelvoTix.CommonClasses.CommonTables.AddressDataTable, row As DataRow, prefix As String, addrType As String)
        Dim parts() As String = {"Addr1", "Addr2", "Addr3", "City", "State", "PostalCode", "Country"}
        If Not parts.Any(Function(part) RowText(row, prefix & "." & part).Length > 0) Then Return
        Dim address As VelvoTix.CommonClasses.CommonTables.AddressRow = addresses.NewAddressRow()
        address.AddrType = addrType
        For Each part As String In parts
            address(part) = RowText(row, prefix & "." & part)
        Next
        addresses.AddAddressRow(address)
    End Sub

#End Region

    ''' <summary>The column's text, or "" when the row has no such column.</summary>
    Private Shared Function RowText(row As DataRow, column As String) As String
        If Not row.Table.Columns.Contains(column) Then Return ""
        Return row(column).ToString()
    End Function

    ''' <summary>
    ''' Copies each non-empty column named first in a pair to the typed row's column named second,
    ''' which converts the value to its own type.
    ''' </summary>
    Private Shared Sub CopyRowValues(row As DataRow, target As DataRow, columns As String(,))
        For i As Integer = 0 To columns.GetUpperBound(0)
            If RowText(row, columns(i, 0)).Length > 0 Then target(columns(i, 1)) = row(columns(i, 0))
        Next
    End Sub

End Class
