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
	public class TaxRateDetail
	{
		
		private ReferenceType taxRateRefField;
		
		private TaxTypeApplicablityEnum taxTypeApplicableField;
		
		private bool taxTypeApplicableFieldSpecified;

		private int taxOrderField;
		
		private bool taxOrderFieldSpecified;

		private int taxOnTaxOrderField;
		
		private bool taxOnTaxOrderFieldSpecified;

		
		public ReferenceType TaxRateRef
		{
			get
			{
				return this.taxRateRefField;
			}
			set
			{
				this.taxRateRefField = value;
			}
		}
		
		public TaxTypeApplicablityEnum TaxTypeApplicable
		{
			get
			{
				return this.taxTypeApplicableField;
			}
			set
			{
				this.taxTypeApplicableField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool TaxTypeApplicableSpecified
		{
			get
			{
				return this.taxTypeApplicableFieldSpecified;
			}
			set
			{
				this.taxTypeApplicableFieldSpecified = value;
			}
		}
		
		public int TaxOrder
		{
			get
			{
				return this.taxOrderField;
			}
			set
			{
				this.taxOrderField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool TaxOrderSpecified
		{
			get
			{
				return this.taxOrderFieldSpecified;
			}
			set
			{
				this.taxOrderFieldSpecified = value;
			}
		}
		
		public int TaxOnTaxOrder
		{
			get
			{
				return this.taxOnTaxOrderField;
			}
			set
			{
				this.taxOnTaxOrderField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool TaxOnTaxOrderSpecified
		{
			get
			{
				return this.taxOnTaxOrderFieldSpecified;
			}
			set
			{
				this.taxOnTaxOrderFieldSpecified = value;
			}
		}
	}
}
