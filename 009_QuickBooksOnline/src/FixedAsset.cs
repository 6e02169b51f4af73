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
	public class FixedAsset : IntuitEntity
	{
		
		private string nameField;
		
		private bool activeField;
		
		private bool activeFieldSpecified;

		private AcquiredAsEnum acquiredAsField;
		
		private bool acquiredAsFieldSpecified;

		private string purchaseDescField;
		
		private System.DateTime purchaseDateField;
		
		private bool purchaseDateFieldSpecified;

		private decimal purchaseCostField;
		
		private bool purchaseCostFieldSpecified;

		private string vendorField;
		
		private ReferenceType assetAccountRefField;
		
		private string salesDescField;
		
		private System.DateTime salesDateField;
		
		private bool salesDateFieldSpecified;

		private decimal salesPriceField;
		
		private bool salesPriceFieldSpecified;

		private decimal salesExpenseField;
		
		private bool salesExpenseFieldSpecified;

		private string locationField;
		
		private string pONumberField;
		
		private string serialNumberField;
		
		private System.DateTime warrantyExpDateField;
		
		private bool warrantyExpDateFieldSpecified;

		private string descriptionField;
		
		private string notesField;
		
		private int assetNumField;
		
		private bool assetNumFieldSpecified;

		private decimal costBasisField;
		
		private bool costBasisFieldSpecified;

		private decimal depreciationField;
		
		private bool depreciationFieldSpecified;

		private decimal bookValueField;
		
		private bool bookValueFieldSpecified;

		private IntuitAnyType fixedAssetExField;

		
		public string Name
		{
			get
			{
				return this.nameField;
			}
			set
			{
				this.nameField = value;
			}
		}
		
		public bool Active
		{
			get
			{
				return this.activeField;
			}
			set
			{
				this.activeField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool ActiveSpecified
		{
			get
			{
				return this.activeFieldSpecified;
			}
			set
			{
				this.activeFieldSpecified = value;
			}
		}
		
		public AcquiredAsEnum AcquiredAs
		{
			get
			{
				return this.acquiredAsField;
			}
			set
			{
				this.acquiredAsField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool AcquiredAsSpecified
		{
			get
			{
				return this.acquiredAsFieldSpecified;
			}
			set
			{
				this.acquiredAsFieldSpecified = value;
			}
		}
		
		public string PurchaseDesc
		{
			get
			{
				return this.purchaseDescField;
			}
			set
			{
				this.purchaseDescField = value;
			}
		}
		
		[XmlElementAttribute(DataType="date")]
		public System.DateTime PurchaseDate
		{
			get
			{
				return this.purchaseDateField;
			}
			set
			{
				this.purchaseDateField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool PurchaseDateSpecified
		{
			get
			{
				return this.purchaseDateFieldSpecified;
			}
			set
			{
				this.purchaseDateFieldSpecified = value;
			}
		}
		
		public decimal PurchaseCost
		{
			get
			{
				return this.purchaseCostField;
			}
			set
			{
				this.purchaseCostField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool PurchaseCostSpecified
		{
			get
			{
				return this.purchaseCostFieldSpecified;
			}
			set
			{
				this.purchaseCostFieldSpecified = value;
			}
		}
		
		public string Vendor
		{
			get
			{
				return this.vendorField;
			}
			set
			{
				this.vendorField = value;
			}
		}
		
		public ReferenceType AssetAccountRef
		{
			get
			{
				return this.assetAccountRefField;
			}
			set
			{
				this.assetAccountRefField = value;
			}
		}
		
		public string SalesDesc
		{
			get
			{
				return this.salesDescField;
			}
			set
			{
				this.salesDescField = value;
			}
		}
		
		[XmlElementAttribute(DataType="date")]
		public System.DateTime SalesDate
		{
			get
			{
				return this.salesDateField;
			}
			set
			{
				this.salesDateField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool SalesDateSpecified
		{
			get
			{
				return this.salesDateFieldSpecified;
			}
			set
			{
				this.salesDateFieldSpecified = value;
			}
		}
		
		public decimal SalesPrice
		{
			get
			{
				return this.salesPriceField;
			}
			set
			{
				this.salesPriceField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool SalesPriceSpecified
		{
			get
			{
				return this.salesPriceFieldSpecified;
			}
			set
			{
				this.salesPriceFieldSpecified = value;
			}
		}
		
		public decimal SalesExpense
		{
			get
			{
				return this.salesExpenseField;
			}
			set
			{
				this.salesExpenseField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool SalesExpenseSpecified
		{
			get
			{
				return this.salesExpenseFieldSpecified;
			}
			set
			{
				this.salesExpenseFieldSpecified = value;
			}
		}
		
		public string Location
		{
			get
			{
				return this.locationField;
			}
			set
			{
				this.locationField = value;
			}
		}
		
		public string PONumber
		{
			get
			{
				return this.pONumberField;
			}
			set
			{
				this.pONumberField = value;
			}
		}
		
		public string SerialNumber
		{
			get
			{
				return this.serialNumberField;
			}
			set
			{
				this.serialNumberField = value;
			}
		}
		
		[XmlElementAttribute(DataType="date")]
		public System.DateTime WarrantyExpDate
		{
			get
			{
				return this.warrantyExpDateField;
			}
			set
			{
				this.warrantyExpDateField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool WarrantyExpDateSpecified
		{
			get
			{
				return this.warrantyExpDateFieldSpecified;
			}
			set
			{
				this.warrantyExpDateFieldSpecified = value;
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
		
		public string Notes
		{
			get
			{
				return this.notesField;
			}
			set
			{
				this.notesField = value;
			}
		}
		
		public int AssetNum
		{
			get
			{
				return this.assetNumField;
			}
			set
			{
				this.assetNumField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool AssetNumSpecified
		{
			get
			{
				return this.assetNumFieldSpecified;
			}
			set
			{
				this.assetNumFieldSpecified = value;
			}
		}
		
		public decimal CostBasis
		{
			get
			{
				return this.costBasisField;
			}
			set
			{
				this.costBasisField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool CostBasisSpecified
		{
			get
			{
				return this.costBasisFieldSpecified;
			}
			set
			{
				this.costBasisFieldSpecified = value;
			}
		}
		
		public decimal Depreciation
		{
			get
			{
				return this.depreciationField;
			}
			set
			{
				this.depreciationField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool DepreciationSpecified
		{
			get
			{
				return this.depreciationFieldSpecified;
			}
			set
			{
				this.depreciationFieldSpecified = value;
			}
		}
		
		public decimal BookValue
		{
			get
			{
				return this.bookValueField;
			}
			set
			{
				this.bookValueField = value;
			}
		}
		
		[XmlIgnoreAttribute()]
		public bool BookValueSpecified
		{
			get
			{
				return this.bookValueFieldSpecified;
			}
			set
			{
				this.bookValueFieldSpecified = value;
			}
		}
		
		public IntuitAnyType FixedAssetEx
		{
			get
			{
				return this.fixedAssetExField;
			}
			set
			{
				this.fixedAssetExField = value;
			}
		}
	}
}
