namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class JournalEntry : Transaction {
        
        private bool adjustmentField;
        
        private bool adjustmentFieldSpecified;
        
        private bool homeCurrencyAdjustmentField;
        
        private bool homeCurrencyAdjustmentFieldSpecified;
        
        private bool enteredInHomeCurrencyField;
        
        private bool enteredInHomeCurrencyFieldSpecified;
        
        private decimal totalAmtField;
        
        private bool totalAmtFieldSpecified;
        
        private decimal homeTotalAmtField;
        
        private bool homeTotalAmtFieldSpecified;
        
        private IntuitAnyType journalEntryExField;
        
        /// <remarks/>
        public bool Adjustment {
            get {
                return this.adjustmentField;
            }
            set {
                this.adjustmentField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AdjustmentSpecified {
            get {
                return this.adjustmentFieldSpecified;
            }
            set {
                this.adjustmentFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool HomeCurrencyAdjustment {
            get {
                return this.homeCurrencyAdjustmentField;
            }
            set {
                this.homeCurrencyAdjustmentField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool HomeCurrencyAdjustmentSpecified {
            get {
                return this.homeCurrencyAdjustmentFieldSpecified;
            }
            set {
                this.homeCurrencyAdjustmentFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool EnteredInHomeCurrency {
            get {
                return this.enteredInHomeCurrencyField;
            }
            set {
                this.enteredInHomeCurrencyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EnteredInHomeCurrencySpecified {
            get {
                return this.enteredInHomeCurrencyFieldSpecified;
            }
            set {
                this.enteredInHomeCurrencyFieldSpecified = value;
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
        public decimal HomeTotalAmt {
            get {
                return this.homeTotalAmtField;
            }
            set {
                this.homeTotalAmtField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool HomeTotalAmtSpecified {
            get {
                return this.homeTotalAmtFieldSpecified;
            }
            set {
                this.homeTotalAmtFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public IntuitAnyType JournalEntryEx {
            get {
                return this.journalEntryExField;
            }
            set {
                this.journalEntryExField = value;
            }
        }
    }
}
