namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class BillPayment : Transaction {
        
        private ReferenceType vendorRefField;
        
        private ReferenceType aPAccountRefField;
        
        private BillPaymentTypeEnum payTypeField;
        
        private bool payTypeFieldSpecified;
        
        private object itemField;
        
        private decimal totalAmtField;
        
        private bool totalAmtFieldSpecified;
        
        private IntuitAnyType billPaymentExField;
        
        /// <remarks/>
        public ReferenceType VendorRef {
            get {
                return this.vendorRefField;
            }
            set {
                this.vendorRefField = value;
            }
        }
        
        /// <remarks/>
        public ReferenceType APAccountRef {
            get {
                return this.aPAccountRefField;
            }
            set {
                this.aPAccountRefField = value;
            }
        }
        
        /// <remarks/>
        public BillPaymentTypeEnum PayType {
            get {
                return this.payTypeField;
            }
            set {
                this.payTypeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PayTypeSpecified {
            get {
                return this.payTypeFieldSpecified;
            }
            set {
                this.payTypeFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("CheckPayment", typeof(BillPaymentCheck))]
        [System.Xml.Serialization.XmlElementAttribute("CreditCardPayment", typeof(BillPaymentCreditCard))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        /// <remarks/>
        public decimal TotalAmt {
            get {
                return this.totalAmtField;
            }
            set {
                this.totalAmtField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TotalAmtSpecified {
            get {
                return this.totalAmtFieldSpecified;
            }
            set {
                this.totalAmtFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public IntuitAnyType BillPaymentEx {
            get {
                return this.billPaymentExField;
            }
            set {
                this.billPaymentExField = value;
            }
        }
    }
}
