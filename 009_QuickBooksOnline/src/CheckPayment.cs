namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class CheckPayment {
        
        private string checkNumField;
        
        private string statusField;
        
        private string nameOnAcctField;
        
        private string acctNumField;
        
        private string bankNameField;
        
        private IntuitAnyType checkPaymentExField;
        
        /// <remarks/>
        public string CheckNum {
            get {
                return this.checkNumField;
            }
            set {
                this.checkNumField = value;
            }
        }
        
        /// <remarks/>
        public string Status {
            get {
                return this.statusField;
            }
            set {
                this.statusField = value;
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
        public string AcctNum {
            get {
                return this.acctNumField;
            }
            set {
                this.acctNumField = value;
            }
        }
        
        /// <remarks/>
        public string BankName {
            get {
                return this.bankNameField;
            }
            set {
                this.bankNameField = value;
            }
        }
        
        /// <remarks/>
        public IntuitAnyType CheckPaymentEx {
            get {
                return this.checkPaymentExField;
            }
            set {
                this.checkPaymentExField = value;
            }
        }
    }
}
