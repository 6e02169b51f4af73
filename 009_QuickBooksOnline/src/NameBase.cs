// Part of the QuickBooksOnline data model (schema http://schema.intuit.com/finance/v3), written for the build:
// the name entities (customers, vendors, employees, other names).
// Members: those that the model files and eZImport's QboProvider use.
namespace QuickBooksOnline
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OtherName))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Employee))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Vendor))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TaxAgency))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Customer))]
    public partial class NameBase : IntuitEntity
    {
        private string titleField;

        private string givenNameField;

        private string middleNameField;

        private string familyNameField;

        private string companyNameField;

        private string displayNameField;

        private string fullyQualifiedNameField;

        private TelephoneNumber primaryPhoneField;

        private EmailAddress primaryEmailAddrField;

        /// <remarks/>
        public string Title
        {
            get
            {
                return this.titleField;
            }
            set
            {
                this.titleField = value;
            }
        }

        /// <remarks/>
        public string GivenName
        {
            get
            {
                return this.givenNameField;
            }
            set
            {
                this.givenNameField = value;
            }
        }

        /// <remarks/>
        public string MiddleName
        {
            get
            {
                return this.middleNameField;
            }
            set
            {
                this.middleNameField = value;
            }
        }

        /// <remarks/>
        public string FamilyName
        {
            get
            {
                return this.familyNameField;
            }
            set
            {
                this.familyNameField = value;
            }
        }

        /// <remarks/>
        public string CompanyName
        {
            get
            {
                return this.companyNameField;
            }
            set
            {
                this.companyNameField = value;
            }
        }

        /// <remarks/>
        public string DisplayName
        {
            get
            {
                return this.displayNameField;
            }
            set
            {
                this.displayNameField = value;
            }
        }

        /// <remarks/>
        public string FullyQualifiedName
        {
            get
            {
                return this.fullyQualifiedNameField;
            }
            set
            {
                this.fullyQualifiedNameField = value;
            }
        }

        /// <remarks/>
        public TelephoneNumber PrimaryPhone
        {
            get
            {
                return this.primaryPhoneField;
            }
            set
            {
                this.primaryPhoneField = value;
            }
        }

        /// <remarks/>
        public EmailAddress PrimaryEmailAddr
        {
            get
            {
                return this.primaryEmailAddrField;
            }
            set
            {
                this.primaryEmailAddrField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class Customer : NameBase
    {
        private PhysicalAddress billAddrField;

        private PhysicalAddress shipAddrField;

        private string acctNumField;

        /// <remarks/>
        public PhysicalAddress BillAddr
        {
            get
            {
                return this.billAddrField;
            }
            set
            {
                this.billAddrField = value;
            }
        }

        /// <remarks/>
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

        /// <remarks/>
        public string AcctNum
        {
            get
            {
                return this.acctNumField;
            }
            set
            {
                this.acctNumField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TaxAgency))]
    public partial class Vendor : NameBase
    {
        private string acctNumField;

        /// <remarks/>
        public string AcctNum
        {
            get
            {
                return this.acctNumField;
            }
            set
            {
                this.acctNumField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class TaxAgency : Vendor
    {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class Employee : NameBase
    {
        private string employeeNumberField;

        /// <remarks/>
        public string EmployeeNumber
        {
            get
            {
                return this.employeeNumberField;
            }
            set
            {
                this.employeeNumberField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public partial class OtherName : NameBase
    {
    }
}
