// Part of the QuickBooksOnline data model (schema http://schema.intuit.com/finance/v3), written for the build:
// time activities.
// Members: those that the model files and eZImport's QboProvider use.
namespace QuickBooksOnline
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class TimeActivity : IntuitEntity
    {
        private System.DateTime txnDateField;

        private bool txnDateFieldSpecified;

        private TimeActivityTypeEnum nameOfField;

        private bool nameOfFieldSpecified;

        private ReferenceType anyIntuitObjectField;

        private ItemChoiceType5 itemElementNameField;

        private ReferenceType customerRefField;

        private ReferenceType departmentRefField;

        private ReferenceType itemRefField;

        private ReferenceType classRefField;

        private ReferenceType payrollItemRefField;

        private BillableStatusEnum billableStatusField;

        private bool billableStatusFieldSpecified;

        private decimal hourlyRateField;

        private bool hourlyRateFieldSpecified;

        private int hoursField;

        private bool hoursFieldSpecified;

        private int minutesField;

        private bool minutesFieldSpecified;

        private string descriptionField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime TxnDate
        {
            get
            {
                return this.txnDateField;
            }
            set
            {
                this.txnDateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TxnDateSpecified
        {
            get
            {
                return this.txnDateFieldSpecified;
            }
            set
            {
                this.txnDateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public TimeActivityTypeEnum NameOf
        {
            get
            {
                return this.nameOfField;
            }
            set
            {
                this.nameOfField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NameOfSpecified
        {
            get
            {
                return this.nameOfFieldSpecified;
            }
            set
            {
                this.nameOfFieldSpecified = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("EmployeeRef", typeof(ReferenceType))]
        [System.Xml.Serialization.XmlElementAttribute("VendorRef", typeof(ReferenceType))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public ReferenceType AnyIntuitObject
        {
            get
            {
                return this.anyIntuitObjectField;
            }
            set
            {
                this.anyIntuitObjectField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType5 ItemElementName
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
        public ReferenceType PayrollItemRef
        {
            get
            {
                return this.payrollItemRefField;
            }
            set
            {
                this.payrollItemRefField = value;
            }
        }

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
        public decimal HourlyRate
        {
            get
            {
                return this.hourlyRateField;
            }
            set
            {
                this.hourlyRateField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool HourlyRateSpecified
        {
            get
            {
                return this.hourlyRateFieldSpecified;
            }
            set
            {
                this.hourlyRateFieldSpecified = value;
            }
        }

        /// <remarks/>
        public int Hours
        {
            get
            {
                return this.hoursField;
            }
            set
            {
                this.hoursField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool HoursSpecified
        {
            get
            {
                return this.hoursFieldSpecified;
            }
            set
            {
                this.hoursFieldSpecified = value;
            }
        }

        /// <remarks/>
        public int Minutes
        {
            get
            {
                return this.minutesField;
            }
            set
            {
                this.minutesField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MinutesSpecified
        {
            get
            {
                return this.minutesFieldSpecified;
            }
            set
            {
                this.minutesFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string Description
        {
            get
            {
                return this.descriptionField;
            }
            set
            {
                this.descriptionField = value;
            }
        }
    }
}
