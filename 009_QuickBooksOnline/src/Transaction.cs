using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;
using System.ComponentModel;
using System.Diagnostics;

namespace QuickBooksOnline
{
	[Serializable()]
	[GeneratedCodeAttribute("xsd", "4.6.81.0")]
	[DebuggerStepThroughAttribute()]
	[DesignerCategoryAttribute("code")]
	[XmlTypeAttribute(Namespace="http://schema.intuit.com/finance/v3")]
	[XmlIncludeAttribute(typeof(ChargeCredit))]
	[XmlIncludeAttribute(typeof(ReimburseCharge))]
	[XmlIncludeAttribute(typeof(JournalEntry))]
	[XmlIncludeAttribute(typeof(Transfer))]
	[XmlIncludeAttribute(typeof(Deposit))]
	[XmlIncludeAttribute(typeof(BillPayment))]
	[XmlIncludeAttribute(typeof(Payment))]
	[XmlIncludeAttribute(typeof(StatementCharge))]
	[XmlIncludeAttribute(typeof(PurchaseByVendor))]
	[XmlIncludeAttribute(typeof(PurchaseOrder))]
	[XmlIncludeAttribute(typeof(VendorCredit))]
	[XmlIncludeAttribute(typeof(Bill))]
	[XmlIncludeAttribute(typeof(Purchase))]
	[XmlIncludeAttribute(typeof(SalesTransaction))]
	[XmlIncludeAttribute(typeof(RefundReceipt))]
	[XmlIncludeAttribute(typeof(CreditMemo))]
	[XmlIncludeAttribute(typeof(SalesOrder))]
	[XmlIncludeAttribute(typeof(Estimate))]
	[XmlIncludeAttribute(typeof(SalesReceipt))]
	[XmlIncludeAttribute(typeof(Invoice))]
	public class Transaction : IntuitEntity
	{
		
		private string docNumberField;
		
		private System.DateTime txnDateField;
		
		private bool txnDateFieldSpecified;

		private ReferenceType departmentRefField;

		private ReferenceType currencyRefField;
		
		private decimal exchangeRateField;
		
		private bool exchangeRateFieldSpecified;

		private string privateNoteField;
		
		private string txnStatusField;
		
		private LinkedTxn[] linkedTxnField;
		
		private Line[] lineField;
		
		private TxnTaxDetail txnTaxDetailField;
		
		private string txnSourceField;
		
		private string taxFormTypeField;
		
		private string taxFormNumField;
		
		private string transactionLocationTypeField;

		
		public string DocNumber
		{
			get
			{
				return this.docNumberField;
			}
			set
			{
				this.docNumberField = value;
			}
		}
		
		[XmlElementAttribute(DataType="date")]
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
		
		[XmlIgnoreAttribute()]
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

		public ReferenceType CurrencyRef
		{
			get
			{
				return this.currencyRefField;
			}
			set
			{
				this.currencyRefField = value;
			}
		}
		
		public decimal ExchangeRate
		{
			get
			{
				return this.exchangeRateField;
			}
			set
			{
				this.exchangeRateField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool ExchangeRateSpecified
		{
			get
			{
				return this.exchangeRateFieldSpecified;
			}
			set
			{
				this.exchangeRateFieldSpecified = value;
			}
		}
		
		public string PrivateNote
		{
			get
			{
				return this.privateNoteField;
			}
			set
			{
				this.privateNoteField = value;
			}
		}
		
		public string TxnStatus
		{
			get
			{
				return this.txnStatusField;
			}
			set
			{
				this.txnStatusField = value;
			}
		}
		
		[XmlElementAttribute("LinkedTxn")]
		public LinkedTxn[] LinkedTxn
		{
			get
			{
				return this.linkedTxnField;
			}
			set
			{
				this.linkedTxnField = value;
			}
		}
		
		[XmlElementAttribute("Line")]
		public Line[] Line
		{
			get
			{
				return this.lineField;
			}
			set
			{
				this.lineField = value;
			}
		}
		
		public TxnTaxDetail TxnTaxDetail
		{
			get
			{
				return this.txnTaxDetailField;
			}
			set
			{
				this.txnTaxDetailField = value;
			}
		}
		
		public string TxnSource
		{
			get
			{
				return this.txnSourceField;
			}
			set
			{
				this.txnSourceField = value;
			}
		}
		
		public string TaxFormType
		{
			get
			{
				return this.taxFormTypeField;
			}
			set
			{
				this.taxFormTypeField = value;
			}
		}
		
		public string TaxFormNum
		{
			get
			{
				return this.taxFormNumField;
			}
			set
			{
				this.taxFormNumField = value;
			}
		}
		
		public string TransactionLocationType
		{
			get
			{
				return this.transactionLocationTypeField;
			}
			set
			{
				this.transactionLocationTypeField = value;
			}
		}
	}
}
