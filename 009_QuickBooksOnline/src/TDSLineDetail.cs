using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class TDSLineDetail
    {
        private ReferenceType tDSAccountRefField;
        private int tDSSectionTypeIdField;
        private bool tDSSectionTypeIdFieldSpecified;
        private IntuitAnyType tDSLineDetailExField;
        
        public ReferenceType TDSAccountRef
        {
            get
            {
                return this.tDSAccountRefField;
            }
            set
            {
                this.tDSAccountRefField = value;
            }
        }
        
        public int TDSSectionTypeId
        {
            get
            {
                return this.tDSSectionTypeIdField;
            }
            set
            {
                this.tDSSectionTypeIdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TDSSectionTypeIdSpecified
        {
            get
            {
                return this.tDSSectionTypeIdFieldSpecified;
            }
            set
            {
                this.tDSSectionTypeIdFieldSpecified = value;
            }
        }
        
        public IntuitAnyType TDSLineDetailEx
        {
            get
            {
                return this.tDSLineDetailExField;
            }
            set
            {
                this.tDSLineDetailExField = value;
            }
        }
    }
}
