Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BillPaymentPreferencesDataTable
        Inherits Global.System.Data.TypedTableBase(Of BillPaymentPreferencesRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddBillPaymentPreferencesRow(ByVal Name As String, ByVal QBAccount As String, ByVal BankName As String, ByVal AccountNumber As String, ByVal RoutingNumber As String, ByVal ExportFormat As String, ByVal QBVersion As String, ByVal CompanyFile As String, ByVal LastExportDate As String, ByVal ReturnAddr1 As String, ByVal ReturnName2 As String, ByVal ReturnAddr2 As String, ByVal ReturnAddr3 As String, ByVal ReturnAddr4 As String, ByVal City As String, ByVal State As String, ByVal PostalCode As String, ByVal ACHCompanyID As String, ByVal CheckStyle As String, ByVal Country As String, ByVal BillerID As String, ByVal StartDate As String, ByVal SourceType As String, ByVal FilePrefix As String, ByVal FileTypeName As String, ByVal FileTypeFileName As String, ByVal EnhancedRemittance As String, ByVal ACHPlus As String, ByVal UseExpenseLines As String, ByVal AccountType As String, ByVal ContactName As String, ByVal ContactEmail As String, ByVal CCRDivision As String, ByVal ContactPhone As String, ByVal UseVendors As String, ByVal UseOtherNames As String, ByVal UseEmployees As String, ByVal UseCustomers As String, ByVal PaymentTypes As String, ByVal OvernightCarrier As String, ByVal CheckNumber As String, ByVal InvMgrBusinessUnit As String, ByVal GetBillDetails As String, ByVal UploadDirectory As String, ByVal SummarySendEnabled As String, ByVal SummaryToEmail As String, ByVal MailServer As String, ByVal MailUserID As String, ByVal MailPassword As String, ByVal MailUseSSL As String, ByVal VendorEmailHeader As String, ByVal VendorEmailFooter As String, ByVal VendorSendEnabled As String, ByVal VendorFromEmail As String, ByVal VendorEmailSubject As String, ByVal MailServerPort As String, ByVal VendorEmailSendCopy As String, ByVal VendorEmailCopyEmail As String, ByVal CompanyName As String, ByVal ZelleChecks As String, ByVal VendorWarn As String, ByVal HasInternationalWires As String, ByVal VendorChangeEmailEnabled As String, ByVal VendorChangeEmail As String, ByVal EmailType As String, ByVal CCRCompanyId As String, ByVal QBCCAccount As String, ByVal UseChecks As String, ByVal UseBillPaymentChecks As String, ByVal UseTransfers As String, ByVal UsePayrollChecks As String, ByVal ImmediateOrigin As String, ByVal ImmediateOriginName As String, ByVal ImmediateDestination As String, ByVal ImmediateDestinationName As String, ByVal BillRemittanceComponents As String, ByVal GenerateVendorId As String, ByVal VendorIdFormat As String, ByVal EmailPaymentTypes As String, ByVal Custom0 As String, ByVal Custom1 As String, ByVal Custom2 As String, ByVal Custom3 As String, ByVal Custom4 As String, ByVal UseDataFileOnly As String, ByVal DoNotUseQBFile As String, ByVal BankStreetName As String, ByVal BankCity As String, ByVal BankState As String, ByVal BankPostalCode As String, ByVal Custom5 As String, ByVal Custom6 As String, ByVal Custom7 As String, ByVal Custom8 As String, ByVal Custom9 As String) As BillPaymentPreferencesRow
            Dim rowBillPaymentPreferencesRow As BillPaymentPreferencesRow = CType(Me.NewRow,BillPaymentPreferencesRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, QBAccount, BankName, AccountNumber, RoutingNumber, ExportFormat, QBVersion, CompanyFile, LastExportDate, ReturnAddr1, ReturnName2, ReturnAddr2, ReturnAddr3, ReturnAddr4, City, State, PostalCode, ACHCompanyID, CheckStyle, Country, BillerID, StartDate, SourceType, FilePrefix, FileTypeName, FileTypeFileName, EnhancedRemittance, ACHPlus, UseExpenseLines, AccountType, ContactName, ContactEmail, CCRDivision, ContactPhone, UseVendors, UseOtherNames, UseEmployees, UseCustomers, PaymentTypes, OvernightCarrier, CheckNumber, InvMgrBusinessUnit, GetBillDetails, UploadDirectory, SummarySendEnabled, SummaryToEmail, MailServer, MailUserID, MailPassword, MailUseSSL, VendorEmailHeader, VendorEmailFooter, VendorSendEnabled, VendorFromEmail, VendorEmailSubject, MailServerPort, VendorEmailSendCopy, VendorEmailCopyEmail, CompanyName, ZelleChecks, VendorWarn, HasInternationalWires, VendorChangeEmailEnabled, VendorChangeEmail, EmailType, CCRCompanyId, QBCCAccount, UseChecks, UseBillPaymentChecks, UseTransfers, UsePayrollChecks, ImmediateOrigin, ImmediateOriginName, ImmediateDestination, ImmediateDestinationName, BillRemittanceComponents, GenerateVendorId, VendorIdFormat, EmailPaymentTypes, Custom0, Custom1, Custom2, Custom3, Custom4, UseDataFileOnly, DoNotUseQBFile, BankStreetName, BankCity, BankState, BankPostalCode, Custom5, Custom6, Custom7, Custom8, Custom9}
            rowBillPaymentPreferencesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowBillPaymentPreferencesRow)
            Return rowBillPaymentPreferencesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BillPaymentPreferencesDataTable = CType(MyBase.Clone,BillPaymentPreferencesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BillPaymentPreferencesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnQBAccount = MyBase.Columns("QBAccount")
            Me.columnBankName = MyBase.Columns("BankName")
            Me.columnAccountNumber = MyBase.Columns("AccountNumber")
            Me.columnRoutingNumber = MyBase.Columns("RoutingNumber")
            Me.columnExportFormat = MyBase.Columns("ExportFormat")
            Me.columnQBVersion = MyBase.Columns("QBVersion")
            Me.columnCompanyFile = MyBase.Columns("CompanyFile")
            Me.columnLastExportDate = MyBase.Columns("LastExportDate")
            Me.columnReturnAddr1 = MyBase.Columns("ReturnAddr1")
            Me.columnReturnName2 = MyBase.Columns("ReturnName2")
            Me.columnReturnAddr2 = MyBase.Columns("ReturnAddr2")
            Me.columnReturnAddr3 = MyBase.Columns("ReturnAddr3")
            Me.columnReturnAddr4 = MyBase.Columns("ReturnAddr4")
            Me.columnCity = MyBase.Columns("City")
            Me.columnState = MyBase.Columns("State")
            Me.columnPostalCode = MyBase.Columns("PostalCode")
            Me.columnACHCompanyID = MyBase.Columns("ACHCompanyID")
            Me.columnCheckStyle = MyBase.Columns("CheckStyle")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnBillerID = MyBase.Columns("BillerID")
            Me.columnStartDate = MyBase.Columns("StartDate")
            Me.columnSourceType = MyBase.Columns("SourceType")
            Me.columnFilePrefix = MyBase.Columns("FilePrefix")
            Me.columnFileTypeName = MyBase.Columns("FileTypeName")
            Me.columnFileTypeFileName = MyBase.Columns("FileTypeFileName")
            Me.columnEnhancedRemittance = MyBase.Columns("EnhancedRemittance")
            Me.columnACHPlus = MyBase.Columns("ACHPlus")
            Me.columnUseExpenseLines = MyBase.Columns("UseExpenseLines")
            Me.columnAccountType = MyBase.Columns("AccountType")
            Me.columnContactName = MyBase.Columns("ContactName")
            Me.columnContactEmail = MyBase.Columns("ContactEmail")
            Me.columnCCRDivision = MyBase.Columns("CCRDivision")
            Me.columnContactPhone = MyBase.Columns("ContactPhone")
            Me.columnUseVendors = MyBase.Columns("UseVendors")
            Me.columnUseOtherNames = MyBase.Columns("UseOtherNames")
            Me.columnUseEmployees = MyBase.Columns("UseEmployees")
            Me.columnUseCustomers = MyBase.Columns("UseCustomers")
            Me.columnPaymentTypes = MyBase.Columns("PaymentTypes")
            Me.columnOvernightCarrier = MyBase.Columns("OvernightCarrier")
            Me.columnCheckNumber = MyBase.Columns("CheckNumber")
            Me.columnInvMgrBusinessUnit = MyBase.Columns("InvMgrBusinessUnit")
            Me.columnGetBillDetails = MyBase.Columns("GetBillDetails")
            Me.columnUploadDirectory = MyBase.Columns("UploadDirectory")
            Me.columnSummarySendEnabled = MyBase.Columns("SummarySendEnabled")
            Me.columnSummaryToEmail = MyBase.Columns("SummaryToEmail")
            Me.columnMailServer = MyBase.Columns("MailServer")
            Me.columnMailUserID = MyBase.Columns("MailUserID")
            Me.columnMailPassword = MyBase.Columns("MailPassword")
            Me.columnMailUseSSL = MyBase.Columns("MailUseSSL")
            Me.columnVendorEmailHeader = MyBase.Columns("VendorEmailHeader")
            Me.columnVendorEmailFooter = MyBase.Columns("VendorEmailFooter")
            Me.columnVendorSendEnabled = MyBase.Columns("VendorSendEnabled")
            Me.columnVendorFromEmail = MyBase.Columns("VendorFromEmail")
            Me.columnVendorEmailSubject = MyBase.Columns("VendorEmailSubject")
            Me.columnMailServerPort = MyBase.Columns("MailServerPort")
            Me.columnVendorEmailSendCopy = MyBase.Columns("VendorEmailSendCopy")
            Me.columnVendorEmailCopyEmail = MyBase.Columns("VendorEmailCopyEmail")
            Me.columnCompanyName = MyBase.Columns("CompanyName")
            Me.columnZelleChecks = MyBase.Columns("ZelleChecks")
            Me.columnVendorWarn = MyBase.Columns("VendorWarn")
            Me.columnHasInternationalWires = MyBase.Columns("HasInternationalWires")
            Me.columnVendorChangeEmailEnabled = MyBase.Columns("VendorChangeEmailEnabled")
            Me.columnVendorChangeEmail = MyBase.Columns("VendorChangeEmail")
            Me.columnEmailType = MyBase.Columns("EmailType")
            Me.columnCCRCompanyId = MyBase.Columns("CCRCompanyId")
            Me.columnQBCCAccount = MyBase.Columns("QBCCAccount")
            Me.columnUseChecks = MyBase.Columns("UseChecks")
            Me.columnUseBillPaymentChecks = MyBase.Columns("UseBillPaymentChecks")
            Me.columnUseTransfers = MyBase.Columns("UseTransfers")
            Me.columnUsePayrollChecks = MyBase.Columns("UsePayrollChecks")
            Me.columnImmediateOrigin = MyBase.Columns("ImmediateOrigin")
            Me.columnImmediateOriginName = MyBase.Columns("ImmediateOriginName")
            Me.columnImmediateDestination = MyBase.Columns("ImmediateDestination")
            Me.columnImmediateDestinationName = MyBase.Columns("ImmediateDestinationName")
            Me.columnBillRemittanceComponents = MyBase.Columns("BillRemittanceComponents")
            Me.columnGenerateVendorId = MyBase.Columns("GenerateVendorId")
            Me.columnVendorIdFormat = MyBase.Columns("VendorIdFormat")
            Me.columnEmailPaymentTypes = MyBase.Columns("EmailPaymentTypes")
            Me.columnCustom0 = MyBase.Columns("Custom0")
            Me.columnCustom1 = MyBase.Columns("Custom1")
            Me.columnCustom2 = MyBase.Columns("Custom2")
            Me.columnCustom3 = MyBase.Columns("Custom3")
            Me.columnCustom4 = MyBase.Columns("Custom4")
            Me.columnUseDataFileOnly = MyBase.Columns("UseDataFileOnly")
            Me.columnDoNotUseQBFile = MyBase.Columns("DoNotUseQBFile")
            Me.columnBankStreetName = MyBase.Columns("BankStreetName")
            Me.columnBankCity = MyBase.Columns("BankCity")
            Me.columnBankState = MyBase.Columns("BankState")
            Me.columnBankPostalCode = MyBase.Columns("BankPostalCode")
            Me.columnCustom5 = MyBase.Columns("Custom5")
            Me.columnCustom6 = MyBase.Columns("Custom6")
            Me.columnCustom7 = MyBase.Columns("Custom7")
            Me.columnCustom8 = MyBase.Columns("Custom8")
            Me.columnCustom9 = MyBase.Columns("Custom9")
        End Sub
        
    End Class
    
End Class
