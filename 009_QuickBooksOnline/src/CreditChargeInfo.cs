namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class CreditChargeInfo {
        
        private string numberField;
        
        private string typeField;
        
        private string nameOnAcctField;
        
        private int ccExpiryMonthField;
        
        private bool ccExpiryMonthFieldSpecified;
        
        private int ccExpiryYearField;
        
        private bool ccExpiryYearFieldSpecified;
        
        private string billAddrStreetField;
        
        private string postalCodeField;

        private string commercialCardCodeField;

        private CCTxnModeEnum cCTxnModeField;

        private bool cCTxnModeFieldSpecified;

        private CCTxnTypeEnum cCTxnTypeField;

        private bool cCTxnTypeFieldSpecified;

        private string prevCCTransIdField;

        private decimal amountField;

        private bool amountFieldSpecified;

        private bool processPaymentField;

        private bool processPaymentFieldSpecified;

        private IntuitAnyType creditCardChargeInfoExField;

        /// <remarks/>
        public string Number {
            get {
                return this.numberField;
            }
            set {
                this.numberField = value;
            }
        }
        
        /// <remarks/>
        public string Type {
            get {
                return this.typeField;
            }
            set {
                this.typeField = value;
            }
        }
        
        /// <remarks/>
        public string NameOnAcct {
            get {
                return this.nameOnAcctField;
            }
            set {
                this.nameOnAcctField = value;
            }
        }
        
        /// <remarks/>
        public int CcExpiryMonth {
            get {
                return this.ccExpiryMonthField;
            }
            set {
                this.ccExpiryMonthField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CcExpiryMonthSpecified {
            get {
                return this.ccExpiryMonthFieldSpecified;
            }
            set {
                this.ccExpiryMonthFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int CcExpiryYear {
            get {
                return this.ccExpiryYearField;
            }
            set {
                this.ccExpiryYearField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CcExpiryYearSpecified {
            get {
                return this.ccExpiryYearFieldSpecified;
            }
            set {
                this.ccExpiryYearFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string BillAddrStreet {
            get {
                return this.billAddrStreetField;
            }
            set {
                this.billAddrStreetField = value;
            }
        }
        
        /// <remarks/>
        public string PostalCode {
            get {
                return this.postalCodeField;
            }
            set {
                this.postalCodeField = value;
            }
        }

        /// <remarks/>
        public string CommercialCardCode {
            get {
                return this.commercialCardCodeField;
            }
            set {
                this.commercialCardCodeField = value;
            }
        }

        /// <remarks/>
        public CCTxnModeEnum CCTxnMode {
            get {
                return this.cCTxnModeField;
            }
            set {
                this.cCTxnModeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CCTxnModeSpecified {
            get {
                return this.cCTxnModeFieldSpecified;
            }
            set {
                this.cCTxnModeFieldSpecified = value;
            }
        }

        /// <remarks/>
        public CCTxnTypeEnum CCTxnType {
            get {
                return this.cCTxnTypeField;
            }
            set {
                this.cCTxnTypeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CCTxnTypeSpecified {
            get {
                return this.cCTxnTypeFieldSpecified;
            }
            set {
                this.cCTxnTypeFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string PrevCCTransId {
            get {
                return this.prevCCTransIdField;
            }
            set {
                this.prevCCTransIdField = value;
            }
        }

        /// <remarks/>
        public decimal Amount {
            get {
                return this.amountField;
            }
            set {
                this.amountField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AmountSpecified {
            get {
                return this.amountFieldSpecified;
            }
            set {
                this.amountFieldSpecified = value;
            }
        }

        /// <remarks/>
        public bool ProcessPayment {
            get {
                return this.processPaymentField;
            }
            set {
                this.processPaymentField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ProcessPaymentSpecified {
            get {
                return this.processPaymentFieldSpecified;
            }
            set {
                this.processPaymentFieldSpecified = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType CreditCardChargeInfoEx {
            get {
                return this.creditCardChargeInfoExField;
            }
            set {
                this.creditCardChargeInfoExField = value;
            }
        }
    }
}
