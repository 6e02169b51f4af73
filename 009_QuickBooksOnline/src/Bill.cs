namespace QuickBooksOnline
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public class Bill : PurchaseByVendor {
        
        private ReferenceType payerRefField;
        
        private ReferenceType salesTermRefField;

        private System.DateTime dueDateField;

        private bool dueDateFieldSpecified;

        private PhysicalAddress remitToAddrField;

        private PhysicalAddress shipAddrField;

        private decimal balanceField;

        private bool balanceFieldSpecified;

        private decimal homeBalanceField;

        private bool homeBalanceFieldSpecified;

        private IntuitAnyType billExField;

        public ReferenceType PayerRef
        {
            get
            {
                return this.payerRefField;
            }
            set
            {
                this.payerRefField = value;
            }
        }
        
        public ReferenceType SalesTermRef
        {
            get
            {
                return this.salesTermRefField;
            }
            set
            {
                this.salesTermRefField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DueDate
        {
            get
            {
                return this.dueDateField;
            }
            set
            {
                this.dueDateField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DueDateSpecified
        {
            get
            {
                return this.dueDateFieldSpecified;
            }
            set
            {
                this.dueDateFieldSpecified = value;
            }
        }
        
        public PhysicalAddress RemitToAddr
        {
            get
            {
                return this.remitToAddrField;
            }
            set
            {
                this.remitToAddrField = value;
            }
        }

        public PhysicalAddress ShipAddr
        {
            get
            {
                return this.shipAddrField;
            }
            set
            {
                this.shipAddrField = value;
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

        public IntuitAnyType BillEx
        {
            get
            {
                return this.billExField;
            }
            set
            {
                this.billExField = value;
            }
        }
    }
}
