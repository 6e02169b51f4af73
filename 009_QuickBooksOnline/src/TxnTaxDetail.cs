using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class TxnTaxDetail
    {
        private ReferenceType defaultTaxCodeRefField;
        private ReferenceType txnTaxCodeRefField;
        private decimal totalTaxField;
        private bool totalTaxFieldSpecified;
        private Line[] taxLineField;
        
        public ReferenceType DefaultTaxCodeRef
        {
            get
            {
                return this.defaultTaxCodeRefField;
            }
            set
            {
                this.defaultTaxCodeRefField = value;
            }
        }
        
        public ReferenceType TxnTaxCodeRef
        {
            get
            {
                return this.txnTaxCodeRefField;
            }
            set
            {
                this.txnTaxCodeRefField = value;
            }
        }
        
        public decimal TotalTax
        {
            get
            {
                return this.totalTaxField;
            }
            set
            {
                this.totalTaxField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TotalTaxSpecified
        {
            get
            {
                return this.totalTaxFieldSpecified;
            }
            set
            {
                this.totalTaxFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("TaxLine")]
        public Line[] TaxLine
        {
            get
            {
                return this.taxLineField;
            }
            set
            {
                this.taxLineField = value;
            }
        }
    }
}
