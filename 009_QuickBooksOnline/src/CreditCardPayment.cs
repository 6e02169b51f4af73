namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class CreditCardPayment {
        
        private CreditChargeInfo creditChargeInfoField;
        
        private CreditChargeResponse creditChargeResponseField;
        
        /// <remarks/>
        public CreditChargeInfo CreditChargeInfo {
            get {
                return this.creditChargeInfoField;
            }
            set {
                this.creditChargeInfoField = value;
            }
        }
        
        /// <remarks/>
        public CreditChargeResponse CreditChargeResponse {
            get {
                return this.creditChargeResponseField;
            }
            set {
                this.creditChargeResponseField = value;
            }
        }
    }
}
