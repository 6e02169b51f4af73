namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class Transfer : Transaction {
        
        private ReferenceType fromAccountRefField;
        
        private ReferenceType toAccountRefField;
        
        private decimal amountField;
        
        private bool amountFieldSpecified;
        
        private ReferenceType classRefField;
        
        private IntuitAnyType transferExField;
        
        /// <remarks/>
        public ReferenceType FromAccountRef {
            get {
                return this.fromAccountRefField;
            }
            set {
                this.fromAccountRefField = value;
            }
        }
        
        /// <remarks/>
        public ReferenceType ToAccountRef {
            get {
                return this.toAccountRefField;
            }
            set {
                this.toAccountRefField = value;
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
        public ReferenceType ClassRef {
            get {
                return this.classRefField;
            }
            set {
                this.classRefField = value;
            }
        }
        
        /// <remarks/>
        public IntuitAnyType TransferEx {
            get {
                return this.transferExField;
            }
            set {
                this.transferExField = value;
            }
        }
    }
}
