namespace QuickBooksOnline
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RefundReceipt))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CreditMemo))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesOrder))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Estimate))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesReceipt))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Invoice))]
    public partial class SalesTransaction : Transaction
    {
        private bool autoDocNumberField;

        private bool autoDocNumberFieldSpecified;

        private ReferenceType customerRefField;

        private MemoRef customerMemoField;

        private PhysicalAddress billAddrField;

        private PhysicalAddress shipAddrField;

        private bool freeFormAddressField;

        private bool freeFormAddressFieldSpecified;

        private ReferenceType remitToRefField;

        private ReferenceType classRefField;

        private ReferenceType salesTermRefField;

        private System.DateTime dueDateField;

        private bool dueDateFieldSpecified;

        private ReferenceType salesRepRefField;

        private string pONumberField;

        private string fOBField;

        private ReferenceType shipMethodRefField;

        private System.DateTime shipDateField;

        private bool shipDateFieldSpecified;

        private string trackingNumField;

        private GlobalTaxCalculationEnum globalTaxCalculationField;

        private bool globalTaxCalculationFieldSpecified;

        private decimal totalAmtField;

        private bool totalAmtFieldSpecified;

        private decimal homeTotalAmtField;

        private bool homeTotalAmtFieldSpecified;

        private bool applyTaxAfterDiscountField;

        private bool applyTaxAfterDiscountFieldSpecified;

        private ReferenceType templateRefField;

        private PrintStatusEnum printStatusField;

        private bool printStatusFieldSpecified;

        private EmailStatusEnum emailStatusField;

        private bool emailStatusFieldSpecified;

        private EmailAddress billEmailField;

        private EmailAddress billEmailCcField;

        private EmailAddress billEmailBccField;

        private ReferenceType aRAccountRefField;

        private decimal balanceField;

        private bool balanceFieldSpecified;

        private decimal homeBalanceField;

        private bool homeBalanceFieldSpecified;

        private bool financeChargeField;

        private bool financeChargeFieldSpecified;

        private ReferenceType paymentMethodRefField;

        private string paymentRefNumField;

        private PaymentTypeEnum paymentTypeField;

        private bool paymentTypeFieldSpecified;

        private object itemField;

        private ReferenceType depositToAccountRefField;

        private TransactionDeliveryInfo deliveryInfoField;

        private decimal discountRateField;

        private bool discountRateFieldSpecified;

        private decimal discountAmtField;

        private bool discountAmtFieldSpecified;

        private string govtTxnRefIdentifierField;

        private ReferenceType taxExemptionRefField;

        /// <remarks/>
        public bool AutoDocNumber
        {
            get
            {
                return this.autoDocNumberField;
            }
            set
            {
                this.autoDocNumberField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AutoDocNumberSpecified
        {
            get
            {
                return this.autoDocNumberFieldSpecified;
            }
            set
            {
                this.autoDocNumberFieldSpecified = value;
            }
        }

        /// <remarks/>
        public ReferenceType CustomerRef
        {
            get
            {
                return this.customerRefField;
            }
            set
            {
                this.customerRefField = value;
            }
        }

        /// <remarks/>
        public MemoRef CustomerMemo
        {
            get
            {
                return this.customerMemoField;
            }
            set
            {
                this.customerMemoField = value;
            }
        }

        /// <remarks/>
        public PhysicalAddress BillAddr
        {
            get
            {
                return this.billAddrField;
            }
            set
            {
                this.billAddrField = value;
            }
        }

        /// <remarks/>
        public PhysicalAddress ShipAddr
        {
            get
            {
                return this.shipAddrField;
            }
            set
            {
                this.shipAddrField = value;
            }
        }

        /// <remarks/>
        public bool FreeFormAddress
        {
            get
            {
                return this.freeFormAddressField;
            }
            set
            {
                this.freeFormAddressField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool FreeFormAddressSpecified
        {
            get
            {
                return this.freeFormAddressFieldSpecified;
            }
            set
            {
                this.freeFormAddressFieldSpecified = value;
            }
        }

        /// <remarks/>
        public ReferenceType RemitToRef
        {
            get
            {
                return this.remitToRefField;
            }
            set
            {
                this.remitToRefField = value;
            }
        }

        /// <remarks/>
        public ReferenceType ClassRef
        {
            get
            {
                return this.classRefField;
            }
            set
            {
                this.classRefField = value;
            }
        }

        /// <remarks/>
        public ReferenceType SalesTermRef
        {
            get
            {
                return this.salesTermRefField;
            }
            set
            {
                this.salesTermRefField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime DueDate
        {
            get
            {
                return this.dueDateField;
            }
            set
            {
                this.dueDateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DueDateSpecified
        {
            get
            {
                return this.dueDateFieldSpecified;
            }
            set
            {
                this.dueDateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public ReferenceType SalesRepRef
        {
            get
            {
                return this.salesRepRefField;
            }
            set
            {
                this.salesRepRefField = value;
            }
        }

        /// <remarks/>
        public string PONumber
        {
            get
            {
                return this.pONumberField;
            }
            set
            {
                this.pONumberField = value;
            }
        }

        /// <remarks/>
        public string FOB
        {
            get
            {
                return this.fOBField;
            }
            set
            {
                this.fOBField = value;
            }
        }

        /// <remarks/>
        public ReferenceType ShipMethodRef
        {
            get
            {
                return this.shipMethodRefField;
            }
            set
            {
                this.shipMethodRefField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime ShipDate
        {
            get
            {
                return this.shipDateField;
            }
            set
            {
                this.shipDateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ShipDateSpecified
        {
            get
            {
                return this.shipDateFieldSpecified;
            }
            set
            {
                this.shipDateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string TrackingNum
        {
            get
            {
                return this.trackingNumField;
            }
            set
            {
                this.trackingNumField = value;
            }
        }

        /// <remarks/>
        public GlobalTaxCalculationEnum GlobalTaxCalculation
        {
            get
            {
                return this.globalTaxCalculationField;
            }
            set
            {
                this.globalTaxCalculationField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GlobalTaxCalculationSpecified
        {
            get
            {
                return this.globalTaxCalculationFieldSpecified;
            }
            set
            {
                this.globalTaxCalculationFieldSpecified = value;
            }
        }

        /// <remarks/>
        public decimal TotalAmt
        {
            get
            {
                return this.totalAmtField;
            }
            set
            {
                this.totalAmtField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TotalAmtSpecified
        {
            get
            {
                return this.totalAmtFieldSpecified;
            }
            set
            {
                this.totalAmtFieldSpecified = value;
            }
        }

        /// <remarks/>
        public decimal HomeTotalAmt
        {
            get
            {
                return this.homeTotalAmtField;
            }
            set
            {
                this.homeTotalAmtField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool HomeTotalAmtSpecified
        {
            get
            {
                return this.homeTotalAmtFieldSpecified;
            }
            set
            {
                this.homeTotalAmtFieldSpecified = value;
            }
        }

        /// <remarks/>
        public bool ApplyTaxAfterDiscount
        {
            get
            {
                return this.applyTaxAfterDiscountField;
            }
            set
            {
                this.applyTaxAfterDiscountField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ApplyTaxAfterDiscountSpecified
        {
            get
            {
                return this.applyTaxAfterDiscountFieldSpecified;
            }
            set
            {
                this.applyTaxAfterDiscountFieldSpecified = value;
            }
        }

        /// <remarks/>
        public ReferenceType TemplateRef
        {
            get
            {
                return this.templateRefField;
            }
            set
            {
                this.templateRefField = value;
            }
        }

        /// <remarks/>
        public PrintStatusEnum PrintStatus
        {
            get
            {
                return this.printStatusField;
            }
            set
            {
                this.printStatusField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PrintStatusSpecified
        {
            get
            {
                return this.printStatusFieldSpecified;
            }
            set
            {
                this.printStatusFieldSpecified = value;
            }
        }

        /// <remarks/>
        public EmailStatusEnum EmailStatus
        {
            get
            {
                return this.emailStatusField;
            }
            set
            {
                this.emailStatusField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmailStatusSpecified
        {
            get
            {
                return this.emailStatusFieldSpecified;
            }
            set
            {
                this.emailStatusFieldSpecified = value;
            }
        }

        /// <remarks/>
        public EmailAddress BillEmail
        {
            get
            {
                return this.billEmailField;
            }
            set
            {
                this.billEmailField = value;
            }
        }

        /// <remarks/>
        public EmailAddress BillEmailCc
        {
            get
            {
                return this.billEmailCcField;
            }
            set
            {
                this.billEmailCcField = value;
            }
        }

        /// <remarks/>
        public EmailAddress BillEmailBcc
        {
            get
            {
                return this.billEmailBccField;
            }
            set
            {
                this.billEmailBccField = value;
            }
        }

        /// <remarks/>
        public ReferenceType ARAccountRef
        {
            get
            {
                return this.aRAccountRefField;
            }
            set
            {
                this.aRAccountRefField = value;
            }
        }

        /// <remarks/>
        public decimal Balance
        {
            get
            {
                return this.balanceField;
            }
            set
            {
                this.balanceField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BalanceSpecified
        {
            get
            {
                return this.balanceFieldSpecified;
            }
            set
            {
                this.balanceFieldSpecified = value;
            }
        }

        /// <remarks/>
        public decimal HomeBalance
        {
            get
            {
                return this.homeBalanceField;
            }
            set
            {
                this.homeBalanceField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool HomeBalanceSpecified
        {
            get
            {
                return this.homeBalanceFieldSpecified;
            }
            set
            {
                this.homeBalanceFieldSpecified = value;
            }
        }

        /// <remarks/>
        public bool FinanceCharge
        {
            get
            {
                return this.financeChargeField;
            }
            set
            {
                this.financeChargeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool FinanceChargeSpecified
        {
            get
            {
                return this.financeChargeFieldSpecified;
            }
            set
            {
                this.financeChargeFieldSpecified = value;
            }
        }

        /// <remarks/>
        public ReferenceType PaymentMethodRef
        {
            get
            {
                return this.paymentMethodRefField;
            }
            set
            {
                this.paymentMethodRefField = value;
            }
        }

        /// <remarks/>
        public string PaymentRefNum
        {
            get
            {
                return this.paymentRefNumField;
            }
            set
            {
                this.paymentRefNumField = value;
            }
        }

        /// <remarks/>
        public PaymentTypeEnum PaymentType
        {
            get
            {
                return this.paymentTypeField;
            }
            set
            {
                this.paymentTypeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PaymentTypeSpecified
        {
            get
            {
                return this.paymentTypeFieldSpecified;
            }
            set
            {
                this.paymentTypeFieldSpecified = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("CheckPayment", typeof(CheckPayment))]
        [System.Xml.Serialization.XmlElementAttribute("CreditCardPayment", typeof(CreditCardPayment))]
        public object Item
        {
            get
            {
                return this.itemField;
            }
            set
            {
                this.itemField = value;
            }
        }

        /// <remarks/>
        public ReferenceType DepositToAccountRef
        {
            get
            {
                return this.depositToAccountRefField;
            }
            set
            {
                this.depositToAccountRefField = value;
            }
        }

        /// <remarks/>
        public TransactionDeliveryInfo DeliveryInfo
        {
            get
            {
                return this.deliveryInfoField;
            }
            set
            {
                this.deliveryInfoField = value;
            }
        }

        /// <remarks/>
        public decimal DiscountRate
        {
            get
            {
                return this.discountRateField;
            }
            set
            {
                this.discountRateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DiscountRateSpecified
        {
            get
            {
                return this.discountRateFieldSpecified;
            }
            set
            {
                this.discountRateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public decimal DiscountAmt
        {
            get
            {
                return this.discountAmtField;
            }
            set
            {
                this.discountAmtField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DiscountAmtSpecified
        {
            get
            {
                return this.discountAmtFieldSpecified;
            }
            set
            {
                this.discountAmtFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string GovtTxnRefIdentifier
        {
            get
            {
                return this.govtTxnRefIdentifierField;
            }
            set
            {
                this.govtTxnRefIdentifierField = value;
            }
        }

        /// <remarks/>
        public ReferenceType TaxExemptionRef
        {
            get
            {
                return this.taxExemptionRefField;
            }
            set
            {
                this.taxExemptionRefField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class MemoRef
    {
        private string idField;

        private string valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string id
        {
            get
            {
                return this.idField;
            }
            set
            {
                this.idField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class RefundReceipt : SalesTransaction
    {
        private decimal remainingCreditField;

        private bool remainingCreditFieldSpecified;

        private IntuitAnyType refundReceiptExField;

        /// <remarks/>
        public decimal RemainingCredit
        {
            get
            {
                return this.remainingCreditField;
            }
            set
            {
                this.remainingCreditField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool RemainingCreditSpecified
        {
            get
            {
                return this.remainingCreditFieldSpecified;
            }
            set
            {
                this.remainingCreditFieldSpecified = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType RefundReceiptEx
        {
            get
            {
                return this.refundReceiptExField;
            }
            set
            {
                this.refundReceiptExField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class CreditMemo : SalesTransaction
    {
        private decimal remainingCreditField;

        private bool remainingCreditFieldSpecified;

        private IntuitAnyType creditMemoExField;

        /// <remarks/>
        public decimal RemainingCredit
        {
            get
            {
                return this.remainingCreditField;
            }
            set
            {
                this.remainingCreditField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool RemainingCreditSpecified
        {
            get
            {
                return this.remainingCreditFieldSpecified;
            }
            set
            {
                this.remainingCreditFieldSpecified = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType CreditMemoEx
        {
            get
            {
                return this.creditMemoExField;
            }
            set
            {
                this.creditMemoExField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class SalesOrder : SalesTransaction
    {
        private bool manuallyClosedField;

        private bool manuallyClosedFieldSpecified;

        private IntuitAnyType salesOrderExField;

        /// <remarks/>
        public bool ManuallyClosed
        {
            get
            {
                return this.manuallyClosedField;
            }
            set
            {
                this.manuallyClosedField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ManuallyClosedSpecified
        {
            get
            {
                return this.manuallyClosedFieldSpecified;
            }
            set
            {
                this.manuallyClosedFieldSpecified = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType SalesOrderEx
        {
            get
            {
                return this.salesOrderExField;
            }
            set
            {
                this.salesOrderExField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class Estimate : SalesTransaction
    {
        private System.DateTime expirationDateField;

        private bool expirationDateFieldSpecified;

        private string acceptedByField;

        private System.DateTime acceptedDateField;

        private bool acceptedDateFieldSpecified;

        private IntuitAnyType estimateExField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime ExpirationDate
        {
            get
            {
                return this.expirationDateField;
            }
            set
            {
                this.expirationDateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ExpirationDateSpecified
        {
            get
            {
                return this.expirationDateFieldSpecified;
            }
            set
            {
                this.expirationDateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string AcceptedBy
        {
            get
            {
                return this.acceptedByField;
            }
            set
            {
                this.acceptedByField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime AcceptedDate
        {
            get
            {
                return this.acceptedDateField;
            }
            set
            {
                this.acceptedDateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AcceptedDateSpecified
        {
            get
            {
                return this.acceptedDateFieldSpecified;
            }
            set
            {
                this.acceptedDateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType EstimateEx
        {
            get
            {
                return this.estimateExField;
            }
            set
            {
                this.estimateExField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class SalesReceipt : SalesTransaction
    {
        private IntuitAnyType salesReceiptExField;

        /// <remarks/>
        public IntuitAnyType SalesReceiptEx
        {
            get
            {
                return this.salesReceiptExField;
            }
            set
            {
                this.salesReceiptExField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class Invoice : SalesTransaction
    {
        private decimal depositField;

        private bool depositFieldSpecified;

        private bool allowIPNPaymentField;

        private bool allowIPNPaymentFieldSpecified;

        private bool allowOnlinePaymentField;

        private bool allowOnlinePaymentFieldSpecified;

        private bool allowOnlineCreditCardPaymentField;

        private bool allowOnlineCreditCardPaymentFieldSpecified;

        private bool allowOnlineACHPaymentField;

        private bool allowOnlineACHPaymentFieldSpecified;

        private ETransactionStatusEnum eInvoiceStatusField;

        private bool eInvoiceStatusFieldSpecified;

        private System.DateTime eCloudStatusTimeStampField;

        private bool eCloudStatusTimeStampFieldSpecified;

        private string invoiceStatusField;

        private string callToActionField;

        private StatusInfo[] invoiceStatusLogField;

        private IntuitAnyType invoiceExField;

        /// <remarks/>
        public decimal Deposit
        {
            get
            {
                return this.depositField;
            }
            set
            {
                this.depositField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DepositSpecified
        {
            get
            {
                return this.depositFieldSpecified;
            }
            set
            {
                this.depositFieldSpecified = value;
            }
        }

        /// <remarks/>
        public bool AllowIPNPayment
        {
            get
            {
                return this.allowIPNPaymentField;
            }
            set
            {
                this.allowIPNPaymentField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AllowIPNPaymentSpecified
        {
            get
            {
                return this.allowIPNPaymentFieldSpecified;
            }
            set
            {
                this.allowIPNPaymentFieldSpecified = value;
            }
        }

        /// <remarks/>
        public bool AllowOnlinePayment
        {
            get
            {
                return this.allowOnlinePaymentField;
            }
            set
            {
                this.allowOnlinePaymentField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AllowOnlinePaymentSpecified
        {
            get
            {
                return this.allowOnlinePaymentFieldSpecified;
            }
            set
            {
                this.allowOnlinePaymentFieldSpecified = value;
            }
        }

        /// <remarks/>
        public bool AllowOnlineCreditCardPayment
        {
            get
            {
                return this.allowOnlineCreditCardPaymentField;
            }
            set
            {
                this.allowOnlineCreditCardPaymentField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AllowOnlineCreditCardPaymentSpecified
        {
            get
            {
                return this.allowOnlineCreditCardPaymentFieldSpecified;
            }
            set
            {
                this.allowOnlineCreditCardPaymentFieldSpecified = value;
            }
        }

        /// <remarks/>
        public bool AllowOnlineACHPayment
        {
            get
            {
                return this.allowOnlineACHPaymentField;
            }
            set
            {
                this.allowOnlineACHPaymentField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AllowOnlineACHPaymentSpecified
        {
            get
            {
                return this.allowOnlineACHPaymentFieldSpecified;
            }
            set
            {
                this.allowOnlineACHPaymentFieldSpecified = value;
            }
        }

        /// <remarks/>
        public ETransactionStatusEnum EInvoiceStatus
        {
            get
            {
                return this.eInvoiceStatusField;
            }
            set
            {
                this.eInvoiceStatusField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EInvoiceStatusSpecified
        {
            get
            {
                return this.eInvoiceStatusFieldSpecified;
            }
            set
            {
                this.eInvoiceStatusFieldSpecified = value;
            }
        }

        /// <remarks/>
        public System.DateTime ECloudStatusTimeStamp
        {
            get
            {
                return this.eCloudStatusTimeStampField;
            }
            set
            {
                this.eCloudStatusTimeStampField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ECloudStatusTimeStampSpecified
        {
            get
            {
                return this.eCloudStatusTimeStampFieldSpecified;
            }
            set
            {
                this.eCloudStatusTimeStampFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string invoiceStatus
        {
            get
            {
                return this.invoiceStatusField;
            }
            set
            {
                this.invoiceStatusField = value;
            }
        }

        /// <remarks/>
        public string callToAction
        {
            get
            {
                return this.callToActionField;
            }
            set
            {
                this.callToActionField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("invoiceStatusLog")]
        public StatusInfo[] invoiceStatusLog
        {
            get
            {
                return this.invoiceStatusLogField;
            }
            set
            {
                this.invoiceStatusLogField = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType InvoiceEx
        {
            get
            {
                return this.invoiceExField;
            }
            set
            {
                this.invoiceExField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class StatusInfo
    {
        private string statusField;

        private System.DateTime statusDateField;

        private bool statusDateFieldSpecified;

        private string callToActionField;

        /// <remarks/>
        public string status
        {
            get
            {
                return this.statusField;
            }
            set
            {
                this.statusField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime statusDate
        {
            get
            {
                return this.statusDateField;
            }
            set
            {
                this.statusDateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool statusDateSpecified
        {
            get
            {
                return this.statusDateFieldSpecified;
            }
            set
            {
                this.statusDateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string callToAction
        {
            get
            {
                return this.callToActionField;
            }
            set
            {
                this.callToActionField = value;
            }
        }
    }
}
