using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class GroupLineDetail
    {
        private ReferenceType groupItemRefField;
        private decimal quantityField;
        private bool quantityFieldSpecified;
        private UOMRef uOMRefField;
        private System.DateTime serviceDateField;
        private bool serviceDateFieldSpecified;
        private Line[] lineField;
        private IntuitAnyType groupLineDetailExField;
        
        public ReferenceType GroupItemRef
        {
            get
            {
                return this.groupItemRefField;
            }
            set
            {
                this.groupItemRefField = value;
            }
        }
        
        public decimal Quantity
        {
            get
            {
                return this.quantityField;
            }
            set
            {
                this.quantityField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool QuantitySpecified
        {
            get
            {
                return this.quantityFieldSpecified;
            }
            set
            {
                this.quantityFieldSpecified = value;
            }
        }
        
        public UOMRef UOMRef
        {
            get
            {
                return this.uOMRefField;
            }
            set
            {
                this.uOMRefField = value;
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
        
        [System.Xml.Serialization.XmlElementAttribute("Line")]
        public Line[] Line
        {
            get
            {
                return this.lineField;
            }
            set
            {
                this.lineField = value;
            }
        }
        
        public IntuitAnyType GroupLineDetailEx
        {
            get
            {
                return this.groupLineDetailExField;
            }
            set
            {
                this.groupLineDetailExField = value;
            }
        }
    }
}
