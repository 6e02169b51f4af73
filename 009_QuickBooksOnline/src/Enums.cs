// Part of the QuickBooksOnline data model (schema http://schema.intuit.com/finance/v3), written for the build:
// the enumerations the model names. Values: those callers use, else the schema's wire values (XmlSerializer
// refuses an empty enumeration); for the ItemChoiceType enums, the element names of each choice.
// Members: those that the model files and eZImport's QboProvider use.
namespace QuickBooksOnline
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum AccountTypeEnum
    {
        /// <remarks/>
        Bank,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Other Current Asset")]
        OtherCurrentAsset,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Fixed Asset")]
        FixedAsset,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Other Asset")]
        OtherAsset,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Accounts Receivable")]
        AccountsReceivable,

        /// <remarks/>
        Equity,

        /// <remarks/>
        Expense,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Other Expense")]
        OtherExpense,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Cost of Goods Sold")]
        CostofGoodsSold,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Accounts Payable")]
        AccountsPayable,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Credit Card")]
        CreditCard,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Long Term Liability")]
        LongTermLiability,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Other Current Liability")]
        OtherCurrentLiability,

        /// <remarks/>
        Income,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Other Income")]
        OtherIncome,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("Non-Posting")]
        NonPosting,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ItemTypeEnum
    {
        /// <remarks/>
        Inventory,

        /// <remarks/>
        NonInventory,

        /// <remarks/>
        Service,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum BillableStatusEnum
    {
        /// <remarks/>
        Billable,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum EntityStatusEnum
    {
        /// <remarks/>
        Active,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum LineDetailTypeEnum
    {
        /// <remarks/>
        AccountBasedExpenseLineDetail,

        /// <remarks/>
        DescriptionOnly,

        /// <remarks/>
        PaymentLineDetail,

        /// <remarks/>
        SalesItemLineDetail,

        /// <remarks/>
        ItemBasedExpenseLineDetail,

        /// <remarks/>
        DepositLineDetail,

        /// <remarks/>
        JournalEntryLineDetail,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum TimeActivityTypeEnum
    {
        /// <remarks/>
        Employee,

        /// <remarks/>
        Vendor,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ItemChoiceType1
    {
        /// <remarks/>
        PriceLevelRef,

        /// <remarks/>
        RatePercent,

        /// <remarks/>
        UnitPrice,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ItemChoiceType2
    {
        /// <remarks/>
        DropShipToEntity,

        /// <remarks/>
        InventorySiteRef,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ItemChoiceType4
    {
        /// <remarks/>
        TaxGroupCodeRef,

        /// <remarks/>
        TaxRateRef,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ItemChoiceType5
    {
        /// <remarks/>
        EmployeeRef,

        /// <remarks/>
        VendorRef,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum AcquiredAsEnum
    {
        /// <remarks/>
        New,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum BillPaymentTypeEnum
    {
        /// <remarks/>
        Check,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum CCAVSMatchEnum
    {
        /// <remarks/>
        Pass,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum CCPaymentStatusEnum
    {
        /// <remarks/>
        Completed,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum CCSecurityCodeMatchEnum
    {
        /// <remarks/>
        Pass,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum CCTxnModeEnum
    {
        /// <remarks/>
        CardNotPresent,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum CCTxnTypeEnum
    {
        /// <remarks/>
        Authorization,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum CustomFieldTypeEnum
    {
        /// <remarks/>
        BooleanType,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum DeliveryErrorTypeEnum
    {
        /// <remarks/>
        Undeliverable,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum DeliveryTypeEnum
    {
        /// <remarks/>
        Email,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ETransactionEnabledStatusEnum
    {
        /// <remarks/>
        Enabled,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ETransactionStatusEnum
    {
        /// <remarks/>
        Sent,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum EmailStatusEnum
    {
        /// <remarks/>
        NotSet,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum EntityTypeEnum
    {
        /// <remarks/>
        Customer,

        /// <remarks/>
        Employee,

        /// <remarks/>
        Vendor,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum GlobalTaxCalculationEnum
    {
        /// <remarks/>
        TaxInclusive,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum PaySalesTaxEnum
    {
        /// <remarks/>
        Monthly,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum PaymentTypeEnum
    {
        /// <remarks/>
        Check,

        /// <remarks/>
        CreditCard,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum PostingTypeEnum
    {
        /// <remarks/>
        Debit,

        /// <remarks/>
        Credit,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum PrintStatusEnum
    {
        /// <remarks/>
        NeedToPrint,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum PurchaseOrderStatusEnum
    {
        /// <remarks/>
        Open,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum ReportBasisEnum
    {
        /// <remarks/>
        Accrual,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum TaxApplicableOnEnum
    {
        /// <remarks/>
        Purchase,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum TaxTypeApplicablityEnum
    {
        /// <remarks/>
        TaxOnAmount,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum TxnTypeEnum
    {
        /// <remarks/>
        Bill,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum UOMFeatureTypeEnum
    {
        /// <remarks/>
        Disabled,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.81.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://schema.intuit.com/finance/v3")]
    public enum WeekEnum
    {
        /// <remarks/>
        Monday,
    }
}
