namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class Deposit : Transaction {
        
        private ReferenceType depositToAccountRefField;
        
        private CashBackInfo cashBackField;
        
        private GlobalTaxCalculationEnum globalTaxCalculationField;
        
        private bool globalTaxCalculationFieldSpecified;
        
        private decimal totalAmtField;
        
        private bool totalAmtFieldSpecified;
        
        private decimal homeTotalAmtField;
        
        private bool homeTotalAmtFieldSpecified;
        
        private IntuitAnyType depositExField;
        
        /// <remarks/>
        public ReferenceType DepositToAccountRef {
            get {
                return this.depositToAccountRefField;
            }
            set {
                this.depositToAccountRefField = value;
            }
        }
        
        /// <remarks/>
        public CashBackInfo CashBack {
            get {
                return this.cashBackField;
            }
            set {
                this.cashBackField = value;
            }
        }
        
        /// <remarks/>
        public GlobalTaxCalculationEnum GlobalTaxCalculation {
            get {
                return this.globalTaxCalculationField;
            }
            set {
                this.globalTaxCalculationField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GlobalTaxCalculationSpecified {
            get {
                return this.globalTaxCalculationFieldSpecified;
            }
            set {
                this.globalTaxCalculationFieldSpecified = value;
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
        public IntuitAnyType DepositEx {
            get {
                return this.depositExField;
            }
            set {
                this.depositExField = value;
            }
        }
    }
}
