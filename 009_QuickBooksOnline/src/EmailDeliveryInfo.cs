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
	public class EmailDeliveryInfo : IntuitEntity
	{
		
		private EmailAddress deliveryAddressField;
		
		private EmailAddress deliveryAddressCcField;
		
		private EmailAddress deliveryAddressBccField;
		
		private EmailMessage emailMessageField;
		
		private bool allowOnlinePaymentField;
		
		private bool allowOnlinePaymentFieldSpecified;

		private bool allowOnlineCreditCardPaymentField;
		
		private bool allowOnlineCreditCardPaymentFieldSpecified;

		private bool allowOnlineACHPaymentField;
		
		private bool allowOnlineACHPaymentFieldSpecified;

		private TransactionDeliveryInfo deliveryInfoField;
		
		private ETransactionStatusEnum eTransactionStatusField;
		
		private bool eTransactionStatusFieldSpecified;

		
		public EmailAddress DeliveryAddress
		{
			get
			{
				return this.deliveryAddressField;
			}
			set
			{
				this.deliveryAddressField = value;
			}
		}
		
		public EmailAddress DeliveryAddressCc
		{
			get
			{
				return this.deliveryAddressCcField;
			}
			set
			{
				this.deliveryAddressCcField = value;
			}
		}
		
		public EmailAddress DeliveryAddressBcc
		{
			get
			{
				return this.deliveryAddressBccField;
			}
			set
			{
				this.deliveryAddressBccField = value;
			}
		}
		
		public EmailMessage EmailMessage
		{
			get
			{
				return this.emailMessageField;
			}
			set
			{
				this.emailMessageField = value;
			}
		}
		
		public bool AllowOnlinePayment
		{
			get
			{
				return this.allowOnlinePaymentField;
			}
			set
			{
				this.allowOnlinePaymentField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool AllowOnlinePaymentSpecified
		{
			get
			{
				return this.allowOnlinePaymentFieldSpecified;
			}
			set
			{
				this.allowOnlinePaymentFieldSpecified = value;
			}
		}
		
		public bool AllowOnlineCreditCardPayment
		{
			get
			{
				return this.allowOnlineCreditCardPaymentField;
			}
			set
			{
				this.allowOnlineCreditCardPaymentField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool AllowOnlineCreditCardPaymentSpecified
		{
			get
			{
				return this.allowOnlineCreditCardPaymentFieldSpecified;
			}
			set
			{
				this.allowOnlineCreditCardPaymentFieldSpecified = value;
			}
		}
		
		public bool AllowOnlineACHPayment
		{
			get
			{
				return this.allowOnlineACHPaymentField;
			}
			set
			{
				this.allowOnlineACHPaymentField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool AllowOnlineACHPaymentSpecified
		{
			get
			{
				return this.allowOnlineACHPaymentFieldSpecified;
			}
			set
			{
				this.allowOnlineACHPaymentFieldSpecified = value;
			}
		}
		
		public TransactionDeliveryInfo DeliveryInfo
		{
			get
			{
				return this.deliveryInfoField;
			}
			set
			{
				this.deliveryInfoField = value;
			}
		}
		
		public ETransactionStatusEnum ETransactionStatus
		{
			get
			{
				return this.eTransactionStatusField;
			}
			set
			{
				this.eTransactionStatusField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool ETransactionStatusSpecified
		{
			get
			{
				return this.eTransactionStatusFieldSpecified;
			}
			set
			{
				this.eTransactionStatusFieldSpecified = value;
			}
		}
	}
}
