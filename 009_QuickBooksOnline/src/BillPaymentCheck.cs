namespace QuickBooksOnline {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
    public partial class BillPaymentCheck {
        
        private ReferenceType bankAccountRefField;

        private PrintStatusEnum printStatusField;

        private bool printStatusFieldSpecified;

        private CheckPayment checkDetailField;

        private PhysicalAddress payeeAddrField;

        private IntuitAnyType billPaymentCheckExField;

        /// <remarks/>
        public ReferenceType BankAccountRef {
            get {
                return this.bankAccountRefField;
            }
            set {
                this.bankAccountRefField = value;
            }
        }

        /// <remarks/>
        public PrintStatusEnum PrintStatus {
            get {
                return this.printStatusField;
            }
            set {
                this.printStatusField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PrintStatusSpecified {
            get {
                return this.printStatusFieldSpecified;
            }
            set {
                this.printStatusFieldSpecified = value;
            }
        }

        /// <remarks/>
        public CheckPayment CheckDetail {
            get {
                return this.checkDetailField;
            }
            set {
                this.checkDetailField = value;
            }
        }

        /// <remarks/>
        public PhysicalAddress PayeeAddr {
            get {
                return this.payeeAddrField;
            }
            set {
                this.payeeAddrField = value;
            }
        }

        /// <remarks/>
        public IntuitAnyType BillPaymentCheckEx {
            get {
                return this.billPaymentCheckExField;
            }
            set {
                this.billPaymentCheckExField = value;
            }
        }
    }
}
