using System;
using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class TaxLineDetail
    {
        private ReferenceType taxRateRefField;
        private bool percentBasedField;
        private bool percentBasedFieldSpecified;
        private decimal taxPercentField;
        private bool taxPercentFieldSpecified;
        private decimal netAmountTaxableField;
        private bool netAmountTaxableFieldSpecified;
        private decimal taxInclusiveAmountField;
        private bool taxInclusiveAmountFieldSpecified;
        private decimal overrideDeltaAmountField;
        private bool overrideDeltaAmountFieldSpecified;
        private System.DateTime serviceDateField;
        private bool serviceDateFieldSpecified;
        private IntuitAnyType taxLineDetailExField;
        
        public ReferenceType TaxRateRef
        {
            get
            {
                return this.taxRateRefField;
            }
            set
            {
                this.taxRateRefField = value;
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
        
        public decimal TaxPercent
        {
            get
            {
                return this.taxPercentField;
            }
            set
            {
                this.taxPercentField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TaxPercentSpecified
        {
            get
            {
                return this.taxPercentFieldSpecified;
            }
            set
            {
                this.taxPercentFieldSpecified = value;
            }
        }
        
        public decimal NetAmountTaxable
        {
            get
            {
                return this.netAmountTaxableField;
            }
            set
            {
                this.netAmountTaxableField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NetAmountTaxableSpecified
        {
            get
            {
                return this.netAmountTaxableFieldSpecified;
            }
            set
            {
                this.netAmountTaxableFieldSpecified = value;
            }
        }
        
        public decimal TaxInclusiveAmount
        {
            get
            {
                return this.taxInclusiveAmountField;
            }
            set
            {
                this.taxInclusiveAmountField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TaxInclusiveAmountSpecified
        {
            get
            {
                return this.taxInclusiveAmountFieldSpecified;
            }
            set
            {
                this.taxInclusiveAmountFieldSpecified = value;
            }
        }
        
        public decimal OverrideDeltaAmount
        {
            get
            {
                return this.overrideDeltaAmountField;
            }
            set
            {
                this.overrideDeltaAmountField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OverrideDeltaAmountSpecified
        {
            get
            {
                return this.overrideDeltaAmountFieldSpecified;
            }
            set
            {
                this.overrideDeltaAmountFieldSpecified = value;
            }
        }
        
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
        
        public IntuitAnyType TaxLineDetailEx
        {
            get
            {
                return this.taxLineDetailExField;
            }
            set
            {
                this.taxLineDetailExField = value;
            }
        }
    }
}
