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
	public class MarkupInfo
	{
		
		private bool percentBasedField;
		
		private bool percentBasedFieldSpecified;

		private decimal valueField;
		
		private bool valueFieldSpecified;

		private decimal percentField;
		
		private bool percentFieldSpecified;
		
		private ReferenceType priceLevelRefField;
		
		private ReferenceType markUpIncomeAccountRefField;

		
		public bool PercentBased
		{
			get
			{
				return this.percentBasedField;
			}
			set
			{
				this.percentBasedField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool PercentBasedSpecified
		{
			get
			{
				return this.percentBasedFieldSpecified;
			}
			set
			{
				this.percentBasedFieldSpecified = value;
			}
		}
		
		public decimal Value
		{
			get
			{
				return this.valueField;
			}
			set
			{
				this.valueField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool ValueSpecified
		{
			get
			{
				return this.valueFieldSpecified;
			}
			set
			{
				this.valueFieldSpecified = value;
			}
		}
		
		public decimal Percent
		{
			get
			{
				return this.percentField;
			}
			set
			{
				this.percentField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool PercentSpecified
		{
			get
			{
				return this.percentFieldSpecified;
			}
			set
			{
				this.percentFieldSpecified = value;
			}
		}
		
		public ReferenceType PriceLevelRef
		{
			get
			{
				return this.priceLevelRefField;
			}
			set
			{
				this.priceLevelRefField = value;
			}
		}
		
		public ReferenceType MarkUpIncomeAccountRef
		{
			get
			{
				return this.markUpIncomeAccountRefField;
			}
			set
			{
				this.markUpIncomeAccountRefField = value;
			}
		}
	}
}
