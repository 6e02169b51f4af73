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
	public class Line
	{
		
		private string idField;
		
		private string lineNumField;
		
		private string descriptionField;
		
		private decimal amountField;
		
		private bool amountFieldSpecified;

		private LinkedTxn[] linkedTxnField;
		
		private LineDetailTypeEnum detailTypeField;
		
		private bool detailTypeFieldSpecified;

		private object itemField;
		
		private CustomField[] customFieldField;
		
		private IntuitAnyType lineExField;

		
		public string Id
		{
			get
			{
				return this.idField;
			}
			set
			{
				this.idField = value;
			}
		}
		
		[XmlElementAttribute(DataType="positiveInteger")]
		public string LineNum
		{
			get
			{
				return this.lineNumField;
			}
			set
			{
				this.lineNumField = value;
			}
		}
		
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
		
		public decimal Amount
		{
			get
			{
				return this.amountField;
			}
			set
			{
				this.amountField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool AmountSpecified
		{
			get
			{
				return this.amountFieldSpecified;
			}
			set
			{
				this.amountFieldSpecified = value;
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
		
		public LineDetailTypeEnum DetailType
		{
			get
			{
				return this.detailTypeField;
			}
			set
			{
				this.detailTypeField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool DetailTypeSpecified
		{
			get
			{
				return this.detailTypeFieldSpecified;
			}
			set
			{
				this.detailTypeFieldSpecified = value;
			}
		}
		
		[XmlElementAttribute("AccountBasedExpenseLineDetail", typeof(AccountBasedExpenseLineDetail))]
		[XmlElementAttribute("DepositLineDetail", typeof(DepositLineDetail))]
		[XmlElementAttribute("DescriptionLineDetail", typeof(DescriptionLineDetail))]
		[XmlElementAttribute("DiscountLineDetail", typeof(DiscountLineDetail))]
		[XmlElementAttribute("GroupLineDetail", typeof(GroupLineDetail))]
		[XmlElementAttribute("ItemBasedExpenseLineDetail", typeof(ItemBasedExpenseLineDetail))]
		[XmlElementAttribute("ItemReceiptLineDetail", typeof(ItemReceiptLineDetail))]
		[XmlElementAttribute("JournalEntryLineDetail", typeof(JournalEntryLineDetail))]
		[XmlElementAttribute("PaymentLineDetail", typeof(PaymentLineDetail))]
		[XmlElementAttribute("PurchaseOrderItemLineDetail", typeof(PurchaseOrderItemLineDetail))]
		[XmlElementAttribute("SalesItemLineDetail", typeof(SalesItemLineDetail))]
		[XmlElementAttribute("SalesOrderItemLineDetail", typeof(SalesOrderItemLineDetail))]
		[XmlElementAttribute("SubTotalLineDetail", typeof(SubTotalLineDetail))]
		[XmlElementAttribute("TDSLineDetail", typeof(TDSLineDetail))]
		[XmlElementAttribute("TaxLineDetail", typeof(TaxLineDetail))]
		public object Item
		{
			get
			{
				return this.itemField;
			}
			set
			{
				this.itemField = value;
			}
		}
		
		[XmlElementAttribute("CustomField")]
		public CustomField[] CustomField
		{
			get
			{
				return this.customFieldField;
			}
			set
			{
				this.customFieldField = value;
			}
		}
		
		public IntuitAnyType LineEx
		{
			get
			{
				return this.lineExField;
			}
			set
			{
				this.lineExField = value;
			}
		}
	}
}
