using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class EntityTypeRef
    {
        private EntityTypeEnum typeField;
        private bool typeFieldSpecified;
        private ReferenceType entityRefField;
        
        public EntityTypeEnum Type
        {
            get
            {
                return this.typeField;
            }
            set
            {
                this.typeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypeSpecified
        {
            get
            {
                return this.typeFieldSpecified;
            }
            set
            {
                this.typeFieldSpecified = value;
            }
        }
        
        public ReferenceType EntityRef
        {
            get
            {
                return this.entityRefField;
            }
            set
            {
                this.entityRefField = value;
            }
        }
    }
}
