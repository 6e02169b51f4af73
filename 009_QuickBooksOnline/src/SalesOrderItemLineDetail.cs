using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class SalesOrderItemLineDetail : SalesItemLineDetail
    {
        
        private bool manuallyClosedField;
        
        private bool manuallyClosedFieldSpecified;
        
        public bool ManuallyClosed
        {
            get
            {
                return this.manuallyClosedField;
            }
            set
            {
                this.manuallyClosedField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ManuallyClosedSpecified
        {
            get
            {
                return this.manuallyClosedFieldSpecified;
            }
            set
            {
                this.manuallyClosedFieldSpecified = value;
            }
        }
    }
}
