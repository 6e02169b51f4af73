using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class DescriptionLineDetail
    {
        private System.DateTime serviceDateField;
        private bool serviceDateFieldSpecified;
        private ReferenceType taxCodeRefField;
        private IntuitAnyType descriptionLineDetailExField;
        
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
        
        public IntuitAnyType DescriptionLineDetailEx
        {
            get
            {
                return this.descriptionLineDetailExField;
            }
            set
            {
                this.descriptionLineDetailExField = value;
            }
        }
    }
}
