using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class PaymentLineDetail
    {
        private ReferenceType itemRefField;
        private System.DateTime serviceDateField;
        private bool serviceDateFieldSpecified;
        private ReferenceType classRefField;
        private decimal balanceField;
        private bool balanceFieldSpecified;
        private decimal homeBalanceField;
        private bool homeBalanceFieldSpecified;
        private DiscountOverride discountField;
        private IntuitAnyType paymentLineExField;
        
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
        
        public decimal HomeBalance
        {
            get
            {
                return this.homeBalanceField;
            }
            set
            {
                this.homeBalanceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool HomeBalanceSpecified
        {
            get
            {
                return this.homeBalanceFieldSpecified;
            }
            set
            {
                this.homeBalanceFieldSpecified = value;
            }
        }
        
        public DiscountOverride Discount
        {
            get
            {
                return this.discountField;
            }
            set
            {
                this.discountField = value;
            }
        }
        
        public IntuitAnyType PaymentLineEx
        {
            get
            {
                return this.paymentLineExField;
            }
            set
            {
                this.paymentLineExField = value;
            }
        }
    }
}
