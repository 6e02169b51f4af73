using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class PurchaseOrderItemLineDetail : SalesItemLineDetail
    {
        
        private string manPartNumField;
        
        private bool manuallyClosedField;
        
        private bool manuallyClosedFieldSpecified;
        
        private decimal openQtyField;
        
        private bool openQtyFieldSpecified;
        
        private IntuitAnyType purchaseOrderItemLineDetailExField;
        
        public string ManPartNum
        {
            get
            {
                return this.manPartNumField;
            }
            set
            {
                this.manPartNumField = value;
            }
        }
        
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
        
        public decimal OpenQty
        {
            get
            {
                return this.openQtyField;
            }
            set
            {
                this.openQtyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OpenQtySpecified
        {
            get
            {
                return this.openQtyFieldSpecified;
            }
            set
            {
                this.openQtyFieldSpecified = value;
            }
        }
        
        public IntuitAnyType PurchaseOrderItemLineDetailEx
        {
            get
            {
                return this.purchaseOrderItemLineDetailExField;
            }
            set
            {
                this.purchaseOrderItemLineDetailExField = value;
            }
        }
    }
}
