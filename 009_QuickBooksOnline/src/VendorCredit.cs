namespace QuickBooksOnline
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public class VendorCredit : PurchaseByVendor {
        
        private IntuitAnyType vendorCreditExField;
        
        private decimal balanceField;

        private bool balanceFieldSpecified;

        public IntuitAnyType VendorCreditEx
        {
            get
            {
                return this.vendorCreditExField;
            }
            set
            {
                this.vendorCreditExField = value;
            }
        }
        
        public decimal Balance
        {
            get
            {
                return this.balanceField;
            }
            set
            {
                this.balanceField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BalanceSpecified
        {
            get
            {
                return this.balanceFieldSpecified;
            }
            set
            {
                this.balanceFieldSpecified = value;
            }
        }
    }
}
