Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BillPaymentPreferencesDataTable
        Inherits Global.System.Data.TypedTableBase(Of BillPaymentPreferencesRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnQBAccount = New Global.System.Data.DataColumn("QBAccount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBAccount)
            Me.columnBankName = New Global.System.Data.DataColumn("BankName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankName)
            Me.columnAccountNumber = New Global.System.Data.DataColumn("AccountNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountNumber)
            Me.columnRoutingNumber = New Global.System.Data.DataColumn("RoutingNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRoutingNumber)
            Me.columnExportFormat = New Global.System.Data.DataColumn("ExportFormat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExportFormat)
            Me.columnQBVersion = New Global.System.Data.DataColumn("QBVersion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBVersion)
            Me.columnCompanyFile = New Global.System.Data.DataColumn("CompanyFile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyFile)
            Me.columnLastExportDate = New Global.System.Data.DataColumn("LastExportDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastExportDate)
            Me.columnReturnAddr1 = New Global.System.Data.DataColumn("ReturnAddr1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnAddr1)
            Me.columnReturnName2 = New Global.System.Data.DataColumn("ReturnName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnName2)
            Me.columnReturnAddr2 = New Global.System.Data.DataColumn("ReturnAddr2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnAddr2)
            Me.columnReturnAddr3 = New Global.System.Data.DataColumn("ReturnAddr3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnAddr3)
            Me.columnReturnAddr4 = New Global.System.Data.DataColumn("ReturnAddr4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReturnAddr4)
            Me.columnCity = New Global.System.Data.DataColumn("City", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCity)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnPostalCode = New Global.System.Data.DataColumn("PostalCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostalCode)
            Me.columnACHCompanyID = New Global.System.Data.DataColumn("ACHCompanyID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACHCompanyID)
            Me.columnCheckStyle = New Global.System.Data.DataColumn("CheckStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckStyle)
            Me.columnCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnBillerID = New Global.System.Data.DataColumn("BillerID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillerID)
            Me.columnStartDate = New Global.System.Data.DataColumn("StartDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartDate)
            Me.columnSourceType = New Global.System.Data.DataColumn("SourceType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSourceType)
            Me.columnFilePrefix = New Global.System.Data.DataColumn("FilePrefix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilePrefix)
            Me.columnFileTypeName = New Global.System.Data.DataColumn("FileTypeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFileTypeName)
            Me.columnFileTypeFileName = New Global.System.Data.DataColumn("FileTypeFileName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFileTypeFileName)
            Me.columnEnhancedRemittance = New Global.System.Data.DataColumn("EnhancedRemittance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEnhancedRemittance)
            Me.columnACHPlus = New Global.System.Data.DataColumn("ACHPlus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACHPlus)
            Me.columnUseExpenseLines = New Global.System.Data.DataColumn("UseExpenseLines", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseExpenseLines)
            Me.columnAccountType = New Global.System.Data.DataColumn("AccountType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountType)
            Me.columnContactName = New Global.System.Data.DataColumn("ContactName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactName)
            Me.columnContactEmail = New Global.System.Data.DataColumn("ContactEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactEmail)
            Me.columnCCRDivision = New Global.System.Data.DataColumn("CCRDivision", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCCRDivision)
            Me.columnContactPhone = New Global.System.Data.DataColumn("ContactPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactPhone)
            Me.columnUseVendors = New Global.System.Data.DataColumn("UseVendors", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseVendors)
            Me.columnUseOtherNames = New Global.System.Data.DataColumn("UseOtherNames", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseOtherNames)
            Me.columnUseEmployees = New Global.System.Data.DataColumn("UseEmployees", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseEmployees)
            Me.columnUseCustomers = New Global.System.Data.DataColumn("UseCustomers", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseCustomers)
            Me.columnPaymentTypes = New Global.System.Data.DataColumn("PaymentTypes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentTypes)
            Me.columnOvernightCarrier = New Global.System.Data.DataColumn("OvernightCarrier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvernightCarrier)
            Me.columnCheckNumber = New Global.System.Data.DataColumn("CheckNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckNumber)
            Me.columnInvMgrBusinessUnit = New Global.System.Data.DataColumn("InvMgrBusinessUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvMgrBusinessUnit)
            Me.columnGetBillDetails = New Global.System.Data.DataColumn("GetBillDetails", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGetBillDetails)
            Me.columnUploadDirectory = New Global.System.Data.DataColumn("UploadDirectory", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUploadDirectory)
            Me.columnSummarySendEnabled = New Global.System.Data.DataColumn("SummarySendEnabled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummarySendEnabled)
            Me.columnSummaryToEmail = New Global.System.Data.DataColumn("SummaryToEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummaryToEmail)
            Me.columnMailServer = New Global.System.Data.DataColumn("MailServer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMailServer)
            Me.columnMailUserID = New Global.System.Data.DataColumn("MailUserID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMailUserID)
            Me.columnMailPassword = New Global.System.Data.DataColumn("MailPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMailPassword)
            Me.columnMailUseSSL = New Global.System.Data.DataColumn("MailUseSSL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMailUseSSL)
            Me.columnVendorEmailHeader = New Global.System.Data.DataColumn("VendorEmailHeader", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorEmailHeader)
            Me.columnVendorEmailFooter = New Global.System.Data.DataColumn("VendorEmailFooter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorEmailFooter)
            Me.columnVendorSendEnabled = New Global.System.Data.DataColumn("VendorSendEnabled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorSendEnabled)
            Me.columnVendorFromEmail = New Global.System.Data.DataColumn("VendorFromEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorFromEmail)
            Me.columnVendorEmailSubject = New Global.System.Data.DataColumn("VendorEmailSubject", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorEmailSubject)
            Me.columnMailServerPort = New Global.System.Data.DataColumn("MailServerPort", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMailServerPort)
            Me.columnVendorEmailSendCopy = New Global.System.Data.DataColumn("VendorEmailSendCopy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorEmailSendCopy)
            Me.columnVendorEmailCopyEmail = New Global.System.Data.DataColumn("VendorEmailCopyEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorEmailCopyEmail)
            Me.columnCompanyName = New Global.System.Data.DataColumn("CompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompanyName)
            Me.columnZelleChecks = New Global.System.Data.DataColumn("ZelleChecks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZelleChecks)
            Me.columnVendorWarn = New Global.System.Data.DataColumn("VendorWarn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorWarn)
            Me.columnHasInternationalWires = New Global.System.Data.DataColumn("HasInternationalWires", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHasInternationalWires)
            Me.columnVendorChangeEmailEnabled = New Global.System.Data.DataColumn("VendorChangeEmailEnabled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorChangeEmailEnabled)
            Me.columnVendorChangeEmail = New Global.System.Data.DataColumn("VendorChangeEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorChangeEmail)
            Me.columnEmailType = New Global.System.Data.DataColumn("EmailType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailType)
            Me.columnCCRCompanyId = New Global.System.Data.DataColumn("CCRCompanyId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCCRCompanyId)
            Me.columnQBCCAccount = New Global.System.Data.DataColumn("QBCCAccount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQBCCAccount)
            Me.columnUseChecks = New Global.System.Data.DataColumn("UseChecks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseChecks)
            Me.columnUseBillPaymentChecks = New Global.System.Data.DataColumn("UseBillPaymentChecks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseBillPaymentChecks)
            Me.columnUseTransfers = New Global.System.Data.DataColumn("UseTransfers", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseTransfers)
            Me.columnUsePayrollChecks = New Global.System.Data.DataColumn("UsePayrollChecks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsePayrollChecks)
            Me.columnImmediateOrigin = New Global.System.Data.DataColumn("ImmediateOrigin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImmediateOrigin)
            Me.columnImmediateOriginName = New Global.System.Data.DataColumn("ImmediateOriginName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImmediateOriginName)
            Me.columnImmediateDestination = New Global.System.Data.DataColumn("ImmediateDestination", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImmediateDestination)
            Me.columnImmediateDestinationName = New Global.System.Data.DataColumn("ImmediateDestinationName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImmediateDestinationName)
            Me.columnBillRemittanceComponents = New Global.System.Data.DataColumn("BillRemittanceComponents", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillRemittanceComponents)
            Me.columnGenerateVendorId = New Global.System.Data.DataColumn("GenerateVendorId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGenerateVendorId)
            Me.columnVendorIdFormat = New Global.System.Data.DataColumn("VendorIdFormat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorIdFormat)
            Me.columnEmailPaymentTypes = New Global.System.Data.DataColumn("EmailPaymentTypes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailPaymentTypes)
            Me.columnCustom0 = New Global.System.Data.DataColumn("Custom0", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom0)
            Me.columnCustom1 = New Global.System.Data.DataColumn("Custom1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom1)
            Me.columnCustom2 = New Global.System.Data.DataColumn("Custom2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom2)
            Me.columnCustom3 = New Global.System.Data.DataColumn("Custom3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom3)
            Me.columnCustom4 = New Global.System.Data.DataColumn("Custom4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom4)
            Me.columnUseDataFileOnly = New Global.System.Data.DataColumn("UseDataFileOnly", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseDataFileOnly)
            Me.columnDoNotUseQBFile = New Global.System.Data.DataColumn("DoNotUseQBFile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoNotUseQBFile)
            Me.columnBankStreetName = New Global.System.Data.DataColumn("BankStreetName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankStreetName)
            Me.columnBankCity = New Global.System.Data.DataColumn("BankCity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankCity)
            Me.columnBankState = New Global.System.Data.DataColumn("BankState", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankState)
            Me.columnBankPostalCode = New Global.System.Data.DataColumn("BankPostalCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankPostalCode)
            Me.columnCustom5 = New Global.System.Data.DataColumn("Custom5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom5)
            Me.columnCustom6 = New Global.System.Data.DataColumn("Custom6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom6)
            Me.columnCustom7 = New Global.System.Data.DataColumn("Custom7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom7)
            Me.columnCustom8 = New Global.System.Data.DataColumn("Custom8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom8)
            Me.columnCustom9 = New Global.System.Data.DataColumn("Custom9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom9)
            Me.columnID.AutoIncrement = true
            Me.columnName.DefaultValue = CType("", String)
            Me.columnQBAccount.DefaultValue = CType("", String)
            Me.columnBankName.DefaultValue = CType("", String)
            Me.columnBankName.MaxLength = 23
            Me.columnAccountNumber.DefaultValue = CType("", String)
            Me.columnRoutingNumber.DefaultValue = CType("", String)
            Me.columnExportFormat.DefaultValue = CType("", String)
            Me.columnQBVersion.DefaultValue = CType("", String)
            Me.columnCompanyFile.DefaultValue = CType("", String)
            Me.columnLastExportDate.DefaultValue = CType("", String)
            Me.columnReturnAddr1.DefaultValue = CType("", String)
            Me.columnReturnName2.DefaultValue = CType("", String)
            Me.columnReturnAddr2.DefaultValue = CType("", String)
            Me.columnReturnAddr3.DefaultValue = CType("", String)
            Me.columnReturnAddr4.DefaultValue = CType("", String)
            Me.columnCity.DefaultValue = CType("", String)
            Me.columnState.DefaultValue = CType("", String)
            Me.columnPostalCode.DefaultValue = CType("", String)
            Me.columnACHCompanyID.DefaultValue = CType("", String)
            Me.columnCheckStyle.DefaultValue = CType("", String)
            Me.columnCountry.DefaultValue = CType("", String)
            Me.columnBillerID.DefaultValue = CType("", String)
            Me.columnStartDate.DefaultValue = CType("", String)
            Me.columnSourceType.DefaultValue = CType("", String)
            Me.columnFilePrefix.DefaultValue = CType("", String)
            Me.columnFileTypeName.DefaultValue = CType("", String)
            Me.columnFileTypeFileName.DefaultValue = CType("", String)
            Me.columnEnhancedRemittance.DefaultValue = CType("Yes", String)
            Me.columnACHPlus.DefaultValue = CType("", String)
            Me.columnUseExpenseLines.DefaultValue = CType("", String)
            Me.columnAccountType.DefaultValue = CType("", String)
            Me.columnContactName.DefaultValue = CType("", String)
            Me.columnContactEmail.DefaultValue = CType("", String)
            Me.columnCCRDivision.DefaultValue = CType("", String)
            Me.columnContactPhone.DefaultValue = CType("", String)
            Me.columnUseVendors.DefaultValue = CType("True", String)
            Me.columnUseOtherNames.DefaultValue = CType("False", String)
            Me.columnUseEmployees.DefaultValue = CType("False", String)
            Me.columnUseCustomers.DefaultValue = CType("False", String)
            Me.columnPaymentTypes.DefaultValue = CType("Accounts Payable", String)
            Me.columnOvernightCarrier.DefaultValue = CType("", String)
            Me.columnCheckNumber.DefaultValue = CType("", String)
            Me.columnInvMgrBusinessUnit.DefaultValue = CType("", String)
            Me.columnGetBillDetails.DefaultValue = CType("True", String)
            Me.columnUploadDirectory.DefaultValue = CType("", String)
            Me.columnSummarySendEnabled.DefaultValue = CType("False", String)
            Me.columnSummaryToEmail.DefaultValue = CType("", String)
            Me.columnMailServer.DefaultValue = CType("", String)
            Me.columnMailUserID.DefaultValue = CType("", String)
            Me.columnMailPassword.DefaultValue = CType("", String)
            Me.columnMailUseSSL.DefaultValue = CType("Yes", String)
            Me.columnVendorEmailHeader.DefaultValue = CType("", String)
            Me.columnVendorEmailFooter.DefaultValue = CType("", String)
            Me.columnVendorSendEnabled.DefaultValue = CType("False", String)
            Me.columnVendorFromEmail.DefaultValue = CType("", String)
            Me.columnVendorEmailSubject.DefaultValue = CType("", String)
            Me.columnMailServerPort.DefaultValue = CType("", String)
            Me.columnVendorEmailSendCopy.DefaultValue = CType("False", String)
            Me.columnVendorEmailCopyEmail.DefaultValue = CType("", String)
            Me.columnCompanyName.DefaultValue = CType("", String)
            Me.columnCompanyName.MaxLength = 64
            Me.columnZelleChecks.DefaultValue = CType("", String)
            Me.columnVendorWarn.DefaultValue = CType("", String)
            Me.columnHasInternationalWires.DefaultValue = CType("", String)
            Me.columnVendorChangeEmailEnabled.DefaultValue = CType("False", String)
            Me.columnVendorChangeEmail.DefaultValue = CType("", String)
            Me.columnEmailType.DefaultValue = CType("", String)
            Me.columnCCRCompanyId.DefaultValue = CType("", String)
            Me.columnQBCCAccount.DefaultValue = CType("", String)
            Me.columnUseChecks.DefaultValue = CType("True", String)
            Me.columnUseBillPaymentChecks.DefaultValue = CType("True", String)
            Me.columnUseTransfers.DefaultValue = CType("False", String)
            Me.columnUsePayrollChecks.DefaultValue = CType("False", String)
            Me.columnImmediateOrigin.DefaultValue = CType("", String)
            Me.columnImmediateOriginName.DefaultValue = CType("", String)
            Me.columnImmediateDestination.DefaultValue = CType("", String)
            Me.columnImmediateDestinationName.DefaultValue = CType("", String)
            Me.columnBillRemittanceComponents.DefaultValue = CType("date;amount;refno;billmemo;checkmemo", String)
            Me.columnGenerateVendorId.DefaultValue = CType("No", String)
            Me.columnVendorIdFormat.DefaultValue = CType("", String)
            Me.columnEmailPaymentTypes.DefaultValue = CType("ach;wire;", String)
            Me.columnCustom0.DefaultValue = CType("", String)
            Me.columnCustom1.DefaultValue = CType("", String)
            Me.columnCustom2.DefaultValue = CType("", String)
            Me.columnCustom3.DefaultValue = CType("", String)
            Me.columnCustom4.DefaultValue = CType("", String)
            Me.columnUseDataFileOnly.DefaultValue = CType("", String)
            Me.columnDoNotUseQBFile.DefaultValue = CType("No", String)
            Me.columnBankStreetName.DefaultValue = CType("", String)
            Me.columnBankCity.DefaultValue = CType("", String)
            Me.columnBankState.DefaultValue = CType("", String)
            Me.columnBankPostalCode.DefaultValue = CType("", String)
            Me.columnCustom5.DefaultValue = CType("", String)
            Me.columnCustom6.DefaultValue = CType("", String)
            Me.columnCustom7.DefaultValue = CType("", String)
            Me.columnCustom8.DefaultValue = CType("", String)
            Me.columnCustom9.DefaultValue = CType("", String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewBillPaymentPreferencesRow() As BillPaymentPreferencesRow
            Return CType(Me.NewRow,BillPaymentPreferencesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BillPaymentPreferencesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BillPaymentPreferencesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.BillPaymentPreferencesRowChangedEvent) Is Nothing) Then
                RaiseEvent BillPaymentPreferencesRowChanged(Me, New BillPaymentPreferencesRowChangeEvent(CType(e.Row,BillPaymentPreferencesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.BillPaymentPreferencesRowChangingEvent) Is Nothing) Then
                RaiseEvent BillPaymentPreferencesRowChanging(Me, New BillPaymentPreferencesRowChangeEvent(CType(e.Row,BillPaymentPreferencesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.BillPaymentPreferencesRowDeletedEvent) Is Nothing) Then
                RaiseEvent BillPaymentPreferencesRowDeleted(Me, New BillPaymentPreferencesRowChangeEvent(CType(e.Row,BillPaymentPreferencesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.BillPaymentPreferencesRowDeletingEvent) Is Nothing) Then
                RaiseEvent BillPaymentPreferencesRowDeleting(Me, New BillPaymentPreferencesRowChangeEvent(CType(e.Row,BillPaymentPreferencesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveBillPaymentPreferencesRow(ByVal row As BillPaymentPreferencesRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As CommonTables = New CommonTables()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "BillPaymentPreferencesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
        
        Private Sub BillPaymentPrefncesDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            If (e.Column.ColumnName = Me.VendorEmailSendCopyColumn.ColumnName) Then
            End If
        End Sub
    End Class
End Class
