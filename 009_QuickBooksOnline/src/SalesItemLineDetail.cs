using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesOrderItemLineDetail))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PurchaseOrderItemLineDetail))]
    public class SalesItemLineDetail : ItemLineDetail
    {
        private System.DateTime serviceDateField;
        private bool serviceDateFieldSpecified;
        private decimal taxInclusiveAmtField;
        private bool taxInclusiveAmtFieldSpecified;
        private decimal discountRateField;
        private bool discountRateFieldSpecified;
        private decimal discountAmtField;
        private bool discountAmtFieldSpecified;
        private IntuitAnyType salesItemLineDetailExField;
        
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
        
        public decimal TaxInclusiveAmt
        {
            get
            {
                return this.taxInclusiveAmtField;
            }
            set
            {
                this.taxInclusiveAmtField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TaxInclusiveAmtSpecified
        {
            get
            {
                return this.taxInclusiveAmtFieldSpecified;
            }
            set
            {
                this.taxInclusiveAmtFieldSpecified = value;
            }
        }
        
        public decimal DiscountRate
        {
            get
            {
                return this.discountRateField;
            }
            set
            {
                this.discountRateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DiscountRateSpecified
        {
            get
            {
                return this.discountRateFieldSpecified;
            }
            set
            {
                this.discountRateFieldSpecified = value;
            }
        }
        
        public decimal DiscountAmt
        {
            get
            {
                return this.discountAmtField;
            }
            set
            {
                this.discountAmtField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DiscountAmtSpecified
        {
            get
            {
                return this.discountAmtFieldSpecified;
            }
            set
            {
                this.discountAmtFieldSpecified = value;
            }
        }
        
        public IntuitAnyType SalesItemLineDetailEx
        {
            get
            {
                return this.salesItemLineDetailExField;
            }
            set
            {
                this.salesItemLineDetailExField = value;
            }
        }
    }
}
