namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class BillPaymentCreditCard {
        
        private ReferenceType cCAccountRefField;
        
        private CreditCardPayment cCDetailField;
        
        private IntuitAnyType billPaymentCreditCardExField;
        
        /// <remarks/>
        public ReferenceType CCAccountRef {
            get {
                return this.cCAccountRefField;
            }
            set {
                this.cCAccountRefField = value;
            }
        }
        
        /// <remarks/>
        public CreditCardPayment CCDetail {
            get {
                return this.cCDetailField;
            }
            set {
                this.cCDetailField = value;
            }
        }
        
        /// <remarks/>
        public IntuitAnyType BillPaymentCreditCardEx {
            get {
                return this.billPaymentCreditCardExField;
            }
            set {
                this.billPaymentCreditCardExField = value;
            }
        }
    }
}
