namespace QuickBooksOnline
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PurchaseOrder))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VendorCredit))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Bill))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class PurchaseByVendor : Transaction {
        
        private ReferenceType vendorRefField;
        
        private ReferenceType aPAccountRefField;
        
        private decimal totalAmtField;

        private bool totalAmtFieldSpecified;
        
        private EmailAddress billEmailField;
        
        private EmailAddress replyEmailField;
        
        private string memoField;
        
        private GlobalTaxCalculationEnum globalTaxCalculationField;

        private bool globalTaxCalculationFieldSpecified;

        public ReferenceType VendorRef {
            get {
                return this.vendorRefField;
            }
            set {
                this.vendorRefField = value;
            }
        }
        
        public ReferenceType APAccountRef {
            get {
                return this.aPAccountRefField;
            }
            set {
                this.aPAccountRefField = value;
            }
        }
        
        public decimal TotalAmt {
            get {
                return this.totalAmtField;
            }
            set {
                this.totalAmtField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TotalAmtSpecified {
            get {
                return this.totalAmtFieldSpecified;
            }
            set {
                this.totalAmtFieldSpecified = value;
            }
        }
        
        public EmailAddress BillEmail {
            get {
                return this.billEmailField;
            }
            set {
                this.billEmailField = value;
            }
        }
        
        public EmailAddress ReplyEmail {
            get {
                return this.replyEmailField;
            }
            set {
                this.replyEmailField = value;
            }
        }
        
        public string Memo {
            get {
                return this.memoField;
            }
            set {
                this.memoField = value;
            }
        }

        public GlobalTaxCalculationEnum GlobalTaxCalculation {
            get {
                return this.globalTaxCalculationField;
            }
            set {
                this.globalTaxCalculationField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GlobalTaxCalculationSpecified {
            get {
                return this.globalTaxCalculationFieldSpecified;
            }
            set {
                this.globalTaxCalculationFieldSpecified = value;
            }
        }
    }
}
