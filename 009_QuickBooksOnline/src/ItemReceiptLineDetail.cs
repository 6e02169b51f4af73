using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class ItemReceiptLineDetail
    {
        private IntuitAnyType itemReceiptLineDetailExField;
        
        public IntuitAnyType ItemReceiptLineDetailEx
        {
            get
            {
                return this.itemReceiptLineDetailExField;
            }
            set
            {
                this.itemReceiptLineDetailExField = value;
            }
        }
    }
}
