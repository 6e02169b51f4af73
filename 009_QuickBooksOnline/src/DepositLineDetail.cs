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
	public class DepositLineDetail
	{
		
		private ReferenceType entityField;
		
		private ReferenceType classRefField;
		
		private ReferenceType accountRefField;
		
		private ReferenceType paymentMethodRefField;
		
		private string checkNumField;
		
		private TxnTypeEnum txnTypeField;
		
		private bool txnTypeFieldSpecified;

		private ReferenceType taxCodeRefField;

		private TaxApplicableOnEnum taxApplicableOnField;
		
		private bool taxApplicableOnFieldSpecified;

		private IntuitAnyType depositLineDetailExField;

		
		public ReferenceType Entity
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
		
		public ReferenceType PaymentMethodRef
		{
			get
			{
				return this.paymentMethodRefField;
			}
			set
			{
				this.paymentMethodRefField = value;
			}
		}
		
		public string CheckNum
		{
			get
			{
				return this.checkNumField;
			}
			set
			{
				this.checkNumField = value;
			}
		}
		
		public TxnTypeEnum TxnType
		{
			get
			{
				return this.txnTypeField;
			}
			set
			{
				this.txnTypeField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool TxnTypeSpecified
		{
			get
			{
				return this.txnTypeFieldSpecified;
			}
			set
			{
				this.txnTypeFieldSpecified = value;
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
		
		[XmlIgnoreAttribute()]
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
		
		public IntuitAnyType DepositLineDetailEx
		{
			get
			{
				return this.depositLineDetailExField;
			}
			set
			{
				this.depositLineDetailExField = value;
			}
		}
	}
}
