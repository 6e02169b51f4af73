using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class ItemBasedExpenseLineDetail : ItemLineDetail
    {
        private ReferenceType customerRefField;
        private BillableStatusEnum billableStatusField;
        private bool billableStatusFieldSpecified;
        private decimal taxInclusiveAmtField;
        private bool taxInclusiveAmtFieldSpecified;
        private IntuitAnyType itemBasedExpenseLineDetailExField;
        
        public ReferenceType CustomerRef
        {
            get
            {
                return this.customerRefField;
            }
            set
            {
                this.customerRefField = value;
            }
        }
        
        public BillableStatusEnum BillableStatus
        {
            get
            {
                return this.billableStatusField;
            }
            set
            {
                this.billableStatusField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BillableStatusSpecified
        {
            get
            {
                return this.billableStatusFieldSpecified;
            }
            set
            {
                this.billableStatusFieldSpecified = value;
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
        
        public IntuitAnyType ItemBasedExpenseLineDetailEx
        {
            get
            {
                return this.itemBasedExpenseLineDetailExField;
            }
            set
            {
                this.itemBasedExpenseLineDetailExField = value;
            }
        }
    }
}
