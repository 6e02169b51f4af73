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
	public class TransactionDeliveryInfo
	{
		
		private DeliveryTypeEnum deliveryTypeField;
		
		private bool deliveryTypeFieldSpecified;

		private System.DateTime deliveryTimeField;
		
		private bool deliveryTimeFieldSpecified;

		private DeliveryErrorTypeEnum deliveryErrorTypeField;
		
		private bool deliveryErrorTypeFieldSpecified;

		
		public DeliveryTypeEnum DeliveryType
		{
			get
			{
				return this.deliveryTypeField;
			}
			set
			{
				this.deliveryTypeField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool DeliveryTypeSpecified
		{
			get
			{
				return this.deliveryTypeFieldSpecified;
			}
			set
			{
				this.deliveryTypeFieldSpecified = value;
			}
		}
		
		public System.DateTime DeliveryTime
		{
			get
			{
				return this.deliveryTimeField;
			}
			set
			{
				this.deliveryTimeField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool DeliveryTimeSpecified
		{
			get
			{
				return this.deliveryTimeFieldSpecified;
			}
			set
			{
				this.deliveryTimeFieldSpecified = value;
			}
		}
		
		public DeliveryErrorTypeEnum DeliveryErrorType
		{
			get
			{
				return this.deliveryErrorTypeField;
			}
			set
			{
				this.deliveryErrorTypeField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool DeliveryErrorTypeSpecified
		{
			get
			{
				return this.deliveryErrorTypeFieldSpecified;
			}
			set
			{
				this.deliveryErrorTypeFieldSpecified = value;
			}
		}
	}
}
