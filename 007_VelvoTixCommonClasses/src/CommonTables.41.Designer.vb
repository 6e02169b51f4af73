Option Strict Off
Option Explicit On

Partial Public Class CommonTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BillPaymentPreferencesRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseVendors() As String
            Get
                If Me.IsUseVendorsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseVendorsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseVendorsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseOtherNames() As String
            Get
                If Me.IsUseOtherNamesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseOtherNamesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseOtherNamesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseEmployees() As String
            Get
                If Me.IsUseEmployeesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseEmployeesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseEmployeesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseCustomers() As String
            Get
                If Me.IsUseCustomersNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseCustomersColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseCustomersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PaymentTypes() As String
            Get
                If Me.IsPaymentTypesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.PaymentTypesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.PaymentTypesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property OvernightCarrier() As String
            Get
                If Me.IsOvernightCarrierNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.OvernightCarrierColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.OvernightCarrierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CheckNumber() As String
            Get
                If Me.IsCheckNumberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CheckNumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CheckNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property InvMgrBusinessUnit() As String
            Get
                If Me.IsInvMgrBusinessUnitNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.InvMgrBusinessUnitColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.InvMgrBusinessUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GetBillDetails() As String
            Get
                If Me.IsGetBillDetailsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.GetBillDetailsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.GetBillDetailsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UploadDirectory() As String
            Get
                If Me.IsUploadDirectoryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UploadDirectoryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UploadDirectoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SummarySendEnabled() As String
            Get
                If Me.IsSummarySendEnabledNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.SummarySendEnabledColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.SummarySendEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SummaryToEmail() As String
            Get
                If Me.IsSummaryToEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.SummaryToEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.SummaryToEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MailServer() As String
            Get
                If Me.IsMailServerNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.MailServerColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.MailServerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MailUserID() As String
            Get
                If Me.IsMailUserIDNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.MailUserIDColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.MailUserIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MailPassword() As String
            Get
                If Me.IsMailPasswordNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.MailPasswordColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.MailPasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MailUseSSL() As String
            Get
                If Me.IsMailUseSSLNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.MailUseSSLColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.MailUseSSLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorEmailHeader() As String
            Get
                If Me.IsVendorEmailHeaderNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorEmailHeaderColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorEmailHeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorEmailFooter() As String
            Get
                If Me.IsVendorEmailFooterNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorEmailFooterColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorEmailFooterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorSendEnabled() As String
            Get
                If Me.IsVendorSendEnabledNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorSendEnabledColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorSendEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorFromEmail() As String
            Get
                If Me.IsVendorFromEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorFromEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorFromEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorEmailSubject() As String
            Get
                If Me.IsVendorEmailSubjectNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorEmailSubjectColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorEmailSubjectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MailServerPort() As String
            Get
                If Me.IsMailServerPortNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.MailServerPortColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.MailServerPortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorEmailSendCopy() As String
            Get
                If Me.IsVendorEmailSendCopyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorEmailSendCopyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorEmailSendCopyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorEmailCopyEmail() As String
            Get
                If Me.IsVendorEmailCopyEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorEmailCopyEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorEmailCopyEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CompanyName() As String
            Get
                If Me.IsCompanyNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CompanyNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CompanyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ZelleChecks() As String
            Get
                If Me.IsZelleChecksNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ZelleChecksColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ZelleChecksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorWarn() As String
            Get
                If Me.IsVendorWarnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorWarnColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorWarnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HasInternationalWires() As String
            Get
                If Me.IsHasInternationalWiresNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.HasInternationalWiresColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.HasInternationalWiresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorChangeEmailEnabled() As String
            Get
                If Me.IsVendorChangeEmailEnabledNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorChangeEmailEnabledColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorChangeEmailEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorChangeEmail() As String
            Get
                If Me.IsVendorChangeEmailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorChangeEmailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorChangeEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EmailType() As String
            Get
                If Me.IsEmailTypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.EmailTypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.EmailTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CCRCompanyId() As String
            Get
                If Me.IsCCRCompanyIdNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.CCRCompanyIdColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.CCRCompanyIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property QBCCAccount() As String
            Get
                If Me.IsQBCCAccountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.QBCCAccountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.QBCCAccountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseChecks() As String
            Get
                If Me.IsUseChecksNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseChecksColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseChecksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseBillPaymentChecks() As String
            Get
                If Me.IsUseBillPaymentChecksNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseBillPaymentChecksColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseBillPaymentChecksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseTransfers() As String
            Get
                If Me.IsUseTransfersNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseTransfersColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseTransfersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UsePayrollChecks() As String
            Get
                If Me.IsUsePayrollChecksNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UsePayrollChecksColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UsePayrollChecksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ImmediateOrigin() As String
            Get
                If Me.IsImmediateOriginNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ImmediateOriginColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ImmediateOriginColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ImmediateOriginName() As String
            Get
                If Me.IsImmediateOriginNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ImmediateOriginNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ImmediateOriginNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ImmediateDestination() As String
            Get
                If Me.IsImmediateDestinationNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ImmediateDestinationColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ImmediateDestinationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ImmediateDestinationName() As String
            Get
                If Me.IsImmediateDestinationNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.ImmediateDestinationNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.ImmediateDestinationNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BillRemittanceComponents() As String
            Get
                If Me.IsBillRemittanceComponentsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.BillRemittanceComponentsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.BillRemittanceComponentsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GenerateVendorId() As String
            Get
                If Me.IsGenerateVendorIdNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.GenerateVendorIdColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.GenerateVendorIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorIdFormat() As String
            Get
                If Me.IsVendorIdFormatNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.VendorIdFormatColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.VendorIdFormatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EmailPaymentTypes() As String
            Get
                If Me.IsEmailPaymentTypesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.EmailPaymentTypesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.EmailPaymentTypesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom0() As String
            Get
                If Me.IsCustom0Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom0Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.Custom0Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom1() As String
            Get
                If Me.IsCustom1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom1Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.Custom1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom2() As String
            Get
                If Me.IsCustom2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom2Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.Custom2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom3() As String
            Get
                If Me.IsCustom3Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom3Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.Custom3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Custom4() As String
            Get
                If Me.IsCustom4Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.Custom4Column),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.Custom4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UseDataFileOnly() As String
            Get
                If Me.IsUseDataFileOnlyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.UseDataFileOnlyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.UseDataFileOnlyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DoNotUseQBFile() As String
            Get
                If Me.IsDoNotUseQBFileNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.DoNotUseQBFileColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.DoNotUseQBFileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankStreetName() As String
            Get
                If Me.IsBankStreetNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.BankStreetNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.BankStreetNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankCity() As String
            Get
                If Me.IsBankCityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.BankCityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.BankCityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BankState() As String
            Get
                If Me.IsBankStateNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableBillPaymentPreferences.BankStateColumn),String)
                End If
            End Get
            Set
                Me(Me.tableBillPaymentPreferences.BankStateColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
