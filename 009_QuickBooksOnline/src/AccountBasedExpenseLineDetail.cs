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
	public class AccountBasedExpenseLineDetail
	{
		private ReferenceType customerRefField;
		
		private ReferenceType classRefField;
		
		private ReferenceType accountRefField;

		private BillableStatusEnum billableStatusField;
		
		private bool billableStatusFieldSpecified;

		private MarkupInfo markupInfoField;
		
		private decimal taxAmountField;
		
		private bool taxAmountFieldSpecified;

		private ReferenceType taxCodeRefField;
		
		private decimal taxInclusiveAmtField;
		
		private bool taxInclusiveAmtFieldSpecified;
		
		private IntuitAnyType expenseDetailLineDetailExField;

		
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
		
		[XmlIgnoreAttribute()]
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
		
		[XmlIgnoreAttribute()]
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
		
		[XmlIgnoreAttribute()]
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
		
		public IntuitAnyType ExpenseDetailLineDetailEx
		{
			get
			{
				return this.expenseDetailLineDetailExField;
			}
			set
			{
				this.expenseDetailLineDetailExField = value;
			}
		}
	}
}
