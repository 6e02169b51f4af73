using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ItemBasedExpenseLineDetail))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesItemLineDetail))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SalesOrderItemLineDetail))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PurchaseOrderItemLineDetail))]
    public abstract class ItemLineDetail
    {
        
        private ReferenceType itemRefField;
        
        private ReferenceType classRefField;
        
        private object itemField;
        
        private ItemChoiceType1 itemElementNameField;
        
        private MarkupInfo markupInfoField;
        
        private decimal qtyField;
        
        private bool qtyFieldSpecified;
        
        private UOMRef uOMRefField;
        
        private ReferenceType itemAccountRefField;
        
        private ReferenceType inventorySiteRefField;
        
        private ReferenceType taxCodeRefField;
        
        private ReferenceType taxClassificationRefField;
        
        public ReferenceType ItemRef
        {
            get
            {
                return this.itemRefField;
            }
            set
            {
                this.itemRefField = value;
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
        
        [System.Xml.Serialization.XmlElementAttribute("PriceLevelRef", typeof(ReferenceType))]
        [System.Xml.Serialization.XmlElementAttribute("RatePercent", typeof(decimal))]
        [System.Xml.Serialization.XmlElementAttribute("UnitPrice", typeof(decimal))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public object Item
        {
            get
            {
                return this.itemField;
            }
            set
            {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType1 ItemElementName
        {
            get
            {
                return this.itemElementNameField;
            }
            set
            {
                this.itemElementNameField = value;
            }
        }
        
        public MarkupInfo MarkupInfo
        {
            get
            {
                return this.markupInfoField;
            }
            set
            {
                this.markupInfoField = value;
            }
        }
        
        public decimal Qty
        {
            get
            {
                return this.qtyField;
            }
            set
            {
                this.qtyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool QtySpecified
        {
            get
            {
                return this.qtyFieldSpecified;
            }
            set
            {
                this.qtyFieldSpecified = value;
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
        
        public ReferenceType ItemAccountRef
        {
            get
            {
                return this.itemAccountRefField;
            }
            set
            {
                this.itemAccountRefField = value;
            }
        }
        
        public ReferenceType InventorySiteRef
        {
            get
            {
                return this.inventorySiteRefField;
            }
            set
            {
                this.inventorySiteRefField = value;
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
        
        public ReferenceType TaxClassificationRef
        {
            get
            {
                return this.taxClassificationRefField;
            }
            set
            {
                this.taxClassificationRefField = value;
            }
        }
    }
}
