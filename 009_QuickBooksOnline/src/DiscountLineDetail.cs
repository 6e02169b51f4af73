using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class DiscountLineDetail : DiscountOverride
    {
        
        private System.DateTime serviceDateField;
        
        private bool serviceDateFieldSpecified;
        
        private ReferenceType classRefField;
        
        private ReferenceType taxCodeRefField;
        
        private IntuitAnyType discountLineDetailExField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime ServiceDate
        {
            get
            {
                return this.serviceDateField;
            }
            set
            {
                this.serviceDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ServiceDateSpecified
        {
            get
            {
                return this.serviceDateFieldSpecified;
            }
            set
            {
                this.serviceDateFieldSpecified = value;
            }
        }
        
        public ReferenceType ClassRef
        {
            get
            {
                return this.classRefField;
            }
            set
            {
                this.classRefField = value;
            }
        }
        
        public ReferenceType TaxCodeRef
        {
            get
            {
                return this.taxCodeRefField;
            }
            set
            {
                this.taxCodeRefField = value;
            }
        }
        
        public IntuitAnyType DiscountLineDetailEx
        {
            get
            {
                return this.discountLineDetailExField;
            }
            set
            {
                this.discountLineDetailExField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DiscountLineDetail))]
    public class DiscountOverride
    {
        
        private ReferenceType discountRefField;
        
        private bool percentBasedField;
        
        private bool percentBasedFieldSpecified;
        
        private decimal discountPercentField;
        
        private bool discountPercentFieldSpecified;
        
        private ReferenceType discountAccountRefField;
        
        public ReferenceType DiscountRef
        {
            get
            {
                return this.discountRefField;
            }
            set
            {
                this.discountRefField = value;
            }
        }
        
        public bool PercentBased
        {
            get
            {
                return this.percentBasedField;
            }
            set
            {
                this.percentBasedField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PercentBasedSpecified
        {
            get
            {
                return this.percentBasedFieldSpecified;
            }
            set
            {
                this.percentBasedFieldSpecified = value;
            }
        }
        
        public decimal DiscountPercent
        {
            get
            {
                return this.discountPercentField;
            }
            set
            {
                this.discountPercentField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DiscountPercentSpecified
        {
            get
            {
                return this.discountPercentFieldSpecified;
            }
            set
            {
                this.discountPercentFieldSpecified = value;
            }
        }
        
        public ReferenceType DiscountAccountRef
        {
            get
            {
                return this.discountAccountRefField;
            }
            set
            {
                this.discountAccountRefField = value;
            }
        }
    }
}
