namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class CreditChargeResponse {
        
        private string cCProcessorField;
        
        private string cCTransIdField;

        private CCPaymentStatusEnum statusField;

        private bool statusFieldSpecified;

        private int resultCodeField;

        private bool resultCodeFieldSpecified;

        private string resultMsgField;

        private string merchantAcctNumField;

        private CCSecurityCodeMatchEnum cardSecurityCodeMatchField;

        private bool cardSecurityCodeMatchFieldSpecified;

        private string authCodeField;

        private CCAVSMatchEnum avsStreetField;

        private bool avsStreetFieldSpecified;

        private CCAVSMatchEnum avsZipField;

        private bool avsZipFieldSpecified;

        private string securityCodeField;

        private string reconBatchIdField;

        private int paymentGroupingCodeField;

        private bool paymentGroupingCodeFieldSpecified;

        private System.DateTime txnAuthorizationTimeField;

        private bool txnAuthorizationTimeFieldSpecified;

        private int txnAuthorizationStampField;

        private bool txnAuthorizationStampFieldSpecified;

        private string clientTransIDField;

        private IntuitAnyType creditChargeResponseExField;

        /// <remarks/>
        public string CCProcessor {
            get {
                return this.cCProcessorField;
            }
            set {
                this.cCProcessorField = value;
            }
        }
        
        /// <remarks/>
        public string CCTransId {
            get {
                return this.cCTransIdField;
            }
            set {
                this.cCTransIdField = value;
            }
        }

        /// <remarks/>
        public CCPaymentStatusEnum Status {
            get {
                return this.statusField;
            }
            set {
                this.statusField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool StatusSpecified {
            get {
                return this.statusFieldSpecified;
            }
            set {
                this.statusFieldSpecified = value;
            }
        }

        /// <remarks/>
        public int ResultCode {
            get {
                return this.resultCodeField;
            }
            set {
                this.resultCodeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ResultCodeSpecified {
            get {
                return this.resultCodeFieldSpecified;
            }
            set {
                this.resultCodeFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string ResultMsg {
            get {
                return this.resultMsgField;
            }
            set {
                this.resultMsgField = value;
            }
        }

        /// <remarks/>
        public string MerchantAcctNum {
            get {
                return this.merchantAcctNumField;
            }
            set {
                this.merchantAcctNumField = value;
            }
        }

        /// <remarks/>
        public CCSecurityCodeMatchEnum CardSecurityCodeMatch {
            get {
                return this.cardSecurityCodeMatchField;
            }
            set {
                this.cardSecurityCodeMatchField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CardSecurityCodeMatchSpecified {
            get {
                return this.cardSecurityCodeMatchFieldSpecified;
            }
            set {
                this.cardSecurityCodeMatchFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string AuthCode {
            get {
                return this.authCodeField;
            }
            set {
                this.authCodeField = value;
            }
        }

        /// <remarks/>
        public CCAVSMatchEnum AvsStreet {
            get {
                return this.avsStreetField;
            }
            set {
                this.avsStreetField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AvsStreetSpecified {
            get {
                return this.avsStreetFieldSpecified;
            }
            set {
                this.avsStreetFieldSpecified = value;
            }
        }

        /// <remarks/>
        public CCAVSMatchEnum AvsZip {
            get {
                return this.avsZipField;
            }
            set {
                this.avsZipField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AvsZipSpecified {
            get {
                return this.avsZipFieldSpecified;
            }
            set {
                this.avsZipFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string SecurityCode {
            get {
                return this.securityCodeField;
            }
            set {
                this.securityCodeField = value;
            }
        }
        
        /// <remarks/>
        public string ReconBatchId {
            get {
                return this.reconBatchIdField;
            }
            set {
                this.reconBatchIdField = value;
            }
        }

        /// <remarks/>
        public int PaymentGroupingCode {
            get {
                return this.paymentGroupingCodeField;
            }
            set {
                this.paymentGroupingCodeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PaymentGroupingCodeSpecified {
            get {
                return this.paymentGroupingCodeFieldSpecified;
            }
            set {
                this.paymentGroupingCodeFieldSpecified = value;
            }
        }

        /// <remarks/>
        public System.DateTime TxnAuthorizationTime {
            get {
                return this.txnAuthorizationTimeField;
            }
            set {
                this.txnAuthorizationTimeField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TxnAuthorizationTimeSpecified {
            get {
                return this.txnAuthorizationTimeFieldSpecified;
            }
            set {
                this.txnAuthorizationTimeFieldSpecified = value;
            }
        }

        /// <remarks/>
        public int TxnAuthorizationStamp {
            get {
                return this.txnAuthorizationStampField;
            }
            set {
                this.txnAuthorizationStampField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TxnAuthorizationStampSpecified {
            get {
                return this.txnAuthorizationStampFieldSpecified;
            }
            set {
                this.txnAuthorizationStampFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string ClientTransID {
            get {
                return this.clientTransIDField;
            }
            set {
                this.clientTransIDField = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType CreditChargeResponseEx {
            get {
                return this.creditChargeResponseExField;
            }
            set {
                this.creditChargeResponseExField = value;
            }
        }
    }
}
