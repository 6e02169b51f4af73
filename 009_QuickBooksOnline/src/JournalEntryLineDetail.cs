using System.Xml.Serialization;

namespace QuickBooksOnline
{
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public class JournalEntryLineDetail
    {
        private PostingTypeEnum postingTypeField;
        private bool postingTypeFieldSpecified;
        private EntityTypeRef entityField;
        private ReferenceType accountRefField;
        private ReferenceType classRefField;
        private ReferenceType departmentRefField;
        private ReferenceType taxCodeRefField;
        private TaxApplicableOnEnum taxApplicableOnField;
        private bool taxApplicableOnFieldSpecified;
        private decimal taxAmountField;
        private bool taxAmountFieldSpecified;
        private BillableStatusEnum billableStatusField;
        private bool billableStatusFieldSpecified;
        private ReferenceType journalCodeRefField;
        private IntuitAnyType journalEntryLineDetailExField;
        
        public PostingTypeEnum PostingType
        {
            get
            {
                return this.postingTypeField;
            }
            set
            {
                this.postingTypeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PostingTypeSpecified
        {
            get
            {
                return this.postingTypeFieldSpecified;
            }
            set
            {
                this.postingTypeFieldSpecified = value;
            }
        }
        
        public EntityTypeRef Entity
        {
            get
            {
                return this.entityField;
            }
            set
            {
                this.entityField = value;
            }
        }

        
        public ReferenceType AccountRef
        {
            get
            {
                return this.accountRefField;
            }
            set
            {
                this.accountRefField = value;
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
        
        public ReferenceType DepartmentRef
        {
            get
            {
                return this.departmentRefField;
            }
            set
            {
                this.departmentRefField = value;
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
        
        public TaxApplicableOnEnum TaxApplicableOn
        {
            get
            {
                return this.taxApplicableOnField;
            }
            set
            {
                this.taxApplicableOnField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TaxApplicableOnSpecified
        {
            get
            {
                return this.taxApplicableOnFieldSpecified;
            }
            set
            {
                this.taxApplicableOnFieldSpecified = value;
            }
        }
        
        public decimal TaxAmount
        {
            get
            {
                return this.taxAmountField;
            }
            set
            {
                this.taxAmountField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TaxAmountSpecified
        {
            get
            {
                return this.taxAmountFieldSpecified;
            }
            set
            {
                this.taxAmountFieldSpecified = value;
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
        
        public ReferenceType JournalCodeRef
        {
            get
            {
                return this.journalCodeRefField;
            }
            set
            {
                this.journalCodeRefField = value;
            }
        }
        
        public IntuitAnyType JournalEntryLineDetailEx
        {
            get
            {
                return this.journalEntryLineDetailExField;
            }
            set
            {
                this.journalEntryLineDetailExField = value;
            }
        }
    }
}
