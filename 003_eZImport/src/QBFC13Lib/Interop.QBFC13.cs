#pragma warning disable 1591

namespace QBFC13Lib
{
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// ORDepositLineAdd
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330289-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface IORDepositLineAdd : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// DepositInfo : IDepositInfo
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IDepositInfo DepositInfo
        {
            // The DispId on the accessor is the dispatch ID used for this get call when the
            // interface is called late-bound, and it matches the property-level attribute above.
            // Changing either number would send the call to whatever member the COM type carries
            // under that ID. The MarshalAs return attribute makes the runtime wrap the returned
            // pointer as an IDepositInfo rather than a plain object.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORDepositQuery
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330293-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORDepositQuery : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// DepositFilter : IDepositFilter
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IDepositFilter DepositFilter
        {
            // Same shape as DepositInfo above. There is only a getter, so callers can never assign
            // a filter; they fetch the IDepositFilter object and set its values in place.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORInventoryAdjustmentQuery
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330274-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORInventoryAdjustmentQuery : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// RefNumberList : IBSTRList
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IBSTRList RefNumberList
        {
            // RefNumberList comes back as an IBSTRList at dispatch ID 5. IORInvoiceQuery,
            // IORTxnNoAccountQuery and IORTxnQuery further down declare the same property at the
            // same ID, so code written against one of these query interfaces reads the same way on
            // the others.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORInventorySiteORShipToEntity
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330248-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORInventorySiteORShipToEntity : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// InventorySiteRef : IQBBaseRef
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IQBBaseRef InventorySiteRef
        {
            // The two references share the IQBBaseRef type but sit at dispatch IDs 4 and 5.
            // Because both return the same interface type, swapped DispIds would compile and run
            // without error yet read the other reference.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// ShipToEntityRef : IQBBaseRef
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IQBBaseRef ShipToEntityRef
        {
            // The second getter follows the first in declaration order. For a dual interface,
            // which is the default when no InterfaceType attribute is given, that order also fixes
            // its vtable slot. Reordering the two properties would make early-bound calls reach
            // the wrong accessor even with the DispIds unchanged.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORInvoiceLineAdd
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330208-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORInvoiceLineAdd : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// InvoiceLineAdd : IInvoiceLineAdd
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IInvoiceLineAdd InvoiceLineAdd
        {
            // An IORInvoiceLineAdd is obtained from IORInvoiceLineAddList.Append below. This
            // getter then reaches the single-line IInvoiceLineAdd object on that element.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// InvoiceLineGroupAdd : IInvoiceLineGroupAdd
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IInvoiceLineGroupAdd InvoiceLineGroupAdd
        {
            // The group line comes from the same appended element as the single line. It returns
            // IInvoiceLineGroupAdd, a different type from the one at dispatch ID 4, so the
            // compiler catches a mix-up between the two.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORInvoiceLineAddList
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF331078-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORInvoiceLineAddList : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Append : ORInvoiceLineAdd
        /// </summary>
        /// <returns>ORInvoiceLineAdd</returns>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QBFC13Lib.IORInvoiceLineAdd Append();
    }
    
    /// <summary>
    /// ORInvoiceQuery
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330223-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface IORInvoiceQuery : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// RefNumberList : IBSTRList
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IBSTRList RefNumberList
        {
            // As with IORInventoryAdjustmentQuery above, RefNumberList is get-only at dispatch ID
            // 5. The two interfaces differ only in their Guid, so the runtime tells them apart
            // solely by the IID it queries for when a COM object is cast to either type.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORItemLineAdd
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330252-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORItemLineAdd : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// ItemLineAdd : IItemLineAdd
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IItemLineAdd ItemLineAdd
        {
            // ItemLineAdd sits at dispatch ID 4 and is reached from an element returned by
            // IORItemLineAddList.Append.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// ItemGroupLineAdd : IItemGroupLineAdd
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IItemGroupLineAdd ItemGroupLineAdd
        {
            // ItemGroupLineAdd shares its element with ItemLineAdd. Both getters can be called on
            // one IORItemLineAdd, and the interface declares no member that selects between them.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORItemLineAddList
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF331070-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORItemLineAddList : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Append : ORItemLineAdd
        /// </summary>
        /// <returns>ORItemLineAdd</returns>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QBFC13Lib.IORItemLineAdd Append();
    }
    
    /// <summary>
    /// ORJournalLine
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330285-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORJournalLine : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// JournalDebitLine : IJournalDebitLine
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IJournalDebitLine JournalDebitLine
        {
            // Debit and credit lines hang off one IORJournalLine, which IORJournalLineList.Append
            // hands out. The debit side is at dispatch ID 4.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// JournalCreditLine : IJournalCreditLine
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IJournalCreditLine JournalCreditLine
        {
            // The credit side is at dispatch ID 5 and returns IJournalCreditLine, a separate type
            // from the debit line. A caller that fetches the wrong one therefore cannot pass it
            // where the other is expected.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORJournalLineList
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF331183-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORJournalLineList : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Append : ORJournalLine
        /// </summary>
        /// <returns>ORJournalLine</returns>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QBFC13Lib.IORJournalLine Append();
    }
    
    /// <summary>
    /// ORListQuery
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330125-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface IORListQuery : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// ListFilter : IListFilter
        /// </summary>
        [DispId(6)]
        QBFC13Lib.IListFilter ListFilter
        {
            // Unlike the other single-filter query interfaces here, ListFilter is at dispatch ID 6
            // rather than 5. The number is tied to the COM member, not to its position in this
            // declaration, so it must be kept exactly as given.
            [DispId(6)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORPrice
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330153-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORPrice : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Price : IQBPriceType
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IQBPriceType Price
        {
            // Price and PricePercent come back as two distinct value types, IQBPriceType and
            // IQBPercentType, at dispatch IDs 4 and 5.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// PricePercent : IQBPercentType
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IQBPercentType PricePercent
        {
            // PricePercent is at dispatch ID 5. Like every property in this file it is get-only,
            // so the percentage is set through the returned IQBPercentType object rather than by
            // assignment here.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORPurchaseOrderLineAdd
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330249-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORPurchaseOrderLineAdd : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// PurchaseOrderLineAdd : IPurchaseOrderLineAdd
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IPurchaseOrderLineAdd PurchaseOrderLineAdd
        {
            // This getter is reached from an element that IORPurchaseOrderLineAddList.Append
            // returns; dispatch ID 4 gives the single purchase-order line.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// PurchaseOrderLineGroupAdd : IPurchaseOrderLineGroupAdd
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IPurchaseOrderLineGroupAdd PurchaseOrderLineGroupAdd
        {
            // Dispatch ID 5 gives the group line. The 4/5 pairing of single and group variants
            // repeats across the invoice, item, purchase order, sales order and sales receipt line
            // interfaces.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORPurchaseOrderLineAddList
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF331160-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORPurchaseOrderLineAddList : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Append : ORPurchaseOrderLineAdd
        /// </summary>
        /// <returns>ORPurchaseOrderLineAdd</returns>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QBFC13Lib.IORPurchaseOrderLineAdd Append();
    }
    
    /// <summary>
    /// ORQuantityAdjustment
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330269-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORQuantityAdjustment : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// NewQuantity : IQBQuanType
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IQBQuanType NewQuantity
        {
            // NewQuantity and QuantityDifference share the IQBQuanType return type at dispatch IDs
            // 4 and 5. Because the types match, swapping the attributes would compile cleanly yet
            // route each property to the other's value.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// QuantityDifference : IQBQuanType
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IQBQuanType QuantityDifference
        {
            // QuantityDifference is at dispatch ID 5. Each call to this getter crosses into the
            // COM object, so code that sets several values on the returned quantity can hold the
            // reference in a local instead of calling the getter again.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORRatePriceLevel
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330210-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORRatePriceLevel : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Rate : IQBPriceType
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IQBPriceType Rate
        {
            // IORRatePriceLevel has three getters instead of two: Rate at dispatch ID 4,
            // RatePercent at 5 and PriceLevelRef at 6, in that declaration and vtable order.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// RatePercent : IQBPercentType
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IQBPercentType RatePercent
        {
            // RatePercent returns IQBPercentType, the same type IORPrice uses for PricePercent, so
            // percentage values on both are handled through one interface.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// PriceLevelRef : IQBBaseRef
        /// </summary>
        [DispId(6)]
        QBFC13Lib.IQBBaseRef PriceLevelRef
        {
            // PriceLevelRef at dispatch ID 6 returns IQBBaseRef, the same reference type used by
            // the inventory site and ship-to references above.
            [DispId(6)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORSalesOrderLineAdd
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330231-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSalesOrderLineAdd : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// SalesOrderLineAdd : ISalesOrderLineAdd
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.ISalesOrderLineAdd SalesOrderLineAdd
        {
            // Sales order lines follow the same scheme: the element comes from
            // IORSalesOrderLineAddList.Append, and dispatch ID 4 reaches the single line.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// SalesOrderLineGroupAdd : ISalesOrderLineGroupAdd
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.ISalesOrderLineGroupAdd SalesOrderLineGroupAdd
        {
            // Dispatch ID 5 reaches the group line on the same appended element; its
            // ISalesOrderLineGroupAdd type keeps it apart from the single line at ID 4.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORSalesOrderLineAddList
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF331046-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSalesOrderLineAddList : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Append : ORSalesOrderLineAdd
        /// </summary>
        /// <returns>ORSalesOrderLineAdd</returns>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QBFC13Lib.IORSalesOrderLineAdd Append();
    }
    
    /// <summary>
    /// ORSalesPurchase
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330152-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSalesPurchase : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// SalesOrPurchase : ISalesOrPurchase
        /// </summary>
        [DispId(4)]
        QBFC13Lib.ISalesOrPurchase SalesOrPurchase
        {
            // SalesOrPurchase and SalesAndPurchase are distinct interfaces at dispatch IDs 4 and
            // 5. IORSalesPurchaseMod below uses the same two IDs for its Mod-suffixed return
            // types.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// SalesAndPurchase : ISalesAndPurchase
        /// </summary>
        [DispId(5)]
        QBFC13Lib.ISalesAndPurchase SalesAndPurchase
        {
            // Dispatch ID 5 returns ISalesAndPurchase. Like the other getters it cannot be
            // assigned, so the returned object is where its values are set.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORSalesPurchaseMod
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330154-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSalesPurchaseMod : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// SalesOrPurchaseMod : ISalesOrPurchaseMod
        /// </summary>
        [DispId(4)]
        QBFC13Lib.ISalesOrPurchaseMod SalesOrPurchaseMod
        {
            // This has the same two-getter layout as IORSalesPurchase, with a different Guid and
            // the Mod-suffixed return types. The runtime distinguishes the two interfaces by IID
            // alone, so the Guids must not be swapped.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// SalesAndPurchaseMod : ISalesAndPurchaseMod
        /// </summary>
        [DispId(5)]
        QBFC13Lib.ISalesAndPurchaseMod SalesAndPurchaseMod
        {
            // Dispatch ID 5 returns ISalesAndPurchaseMod. A value fetched here is not
            // interchangeable with one from IORSalesPurchase.SalesAndPurchase, since the declared
            // types differ.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORSalesReceiptLineAdd
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330236-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSalesReceiptLineAdd : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// SalesReceiptLineAdd : ISalesReceiptLineAdd
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.ISalesReceiptLineAdd SalesReceiptLineAdd
        {
            // Sales receipt lines come from IORSalesReceiptLineAddList.Append; dispatch ID 4 gives
            // the single line.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// SalesReceiptLineGroupAdd : ISalesReceiptLineGroupAdd
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.ISalesReceiptLineGroupAdd SalesReceiptLineGroupAdd
        {
            // Dispatch ID 5 gives the group line, typed as ISalesReceiptLineGroupAdd.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORSalesReceiptLineAddList
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF331170-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSalesReceiptLineAddList : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// Append : ORSalesReceiptLineAdd
        /// </summary>
        /// <returns>ORSalesReceiptLineAdd</returns>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QBFC13Lib.IORSalesReceiptLineAdd Append();
    }
    
    /// <summary>
    /// ORSerialLotNumber
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330209-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSerialLotNumber : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// SerialNumber : IQBStringType
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IQBStringType SerialNumber
        {
            // SerialNumber and LotNumber both return IQBStringType at dispatch IDs 4 and 5. As
            // with the quantity pair, the compiler cannot catch swapped DispIds here.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// LotNumber : IQBStringType
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IQBStringType LotNumber
        {
            // LotNumber is at dispatch ID 5; the accessor attribute must stay equal to the
            // property-level one above it.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORSerialNumberAdjustment
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330271-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORSerialNumberAdjustment : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// AddSerialNumber : IQBStringType
        /// </summary>
        [DispId(4)]
        QBFC13Lib.IQBStringType AddSerialNumber
        {
            // AddSerialNumber and RemoveSerialNumber are both IQBStringType at dispatch IDs 4 and
            // 5. Reading the wrong one compiles without complaint, so keep each DispId next to its
            // own property.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// RemoveSerialNumber : IQBStringType
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IQBStringType RemoveSerialNumber
        {
            // RemoveSerialNumber is at dispatch ID 5, and its return is marshaled as an interface
            // like the rest of the file.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORTimeTrackingEntityFilter
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330276-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORTimeTrackingEntityFilter : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// FullNameList : IBSTRList
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IBSTRList FullNameList
        {
            // FullNameList at dispatch ID 5 returns IBSTRList, the same list type the
            // RefNumberList properties use.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORTimeTrackingTxnQuery
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330278-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORTimeTrackingTxnQuery : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// TimeTrackingTxnFilter : ITimeTrackingTxnFilter
        /// [Required]
        /// </summary>
        [DispId(5)]
        QBFC13Lib.ITimeTrackingTxnFilter TimeTrackingTxnFilter
        {
            // TimeTrackingTxnFilter at dispatch ID 5 is the only getter on this interface.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORTxnDateRangeFilter
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330215-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IORTxnDateRangeFilter : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// TxnDateFilter : ITxnDateFilter
        /// [Required]
        /// </summary>
        [DispId(4)]
        QBFC13Lib.ITxnDateFilter TxnDateFilter
        {
            // TxnDateFilter sits at dispatch ID 4 rather than 5. It is the only single-getter
            // interface in this file whose getter uses 4, which shows the IDs cannot be inferred
            // from the interface shape.
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORTxnNoAccountQuery
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330234-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface IORTxnNoAccountQuery : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// RefNumberList : IBSTRList
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IBSTRList RefNumberList
        {
            // RefNumberList is again at dispatch ID 5, matching the other query interfaces that
            // carry it.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// ORTxnQuery
    /// </summary>
    [ComImport(), ComVisible(false), Guid("DF330229-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface IORTxnQuery : QBFC13Lib.IQBBase
    {
        
        /// <summary>
        /// RefNumberList : IBSTRList
        /// </summary>
        [DispId(5)]
        QBFC13Lib.IBSTRList RefNumberList
        {
            // IORTxnQuery carries two getters at dispatch IDs 5 and 7, with 6 not used here. The
            // IDs are taken as given, so a member added here needs the number the COM type
            // assigns, not the next free one.
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// TxnFilter : ITxnFilter
        /// </summary>
        [DispId(7)]
        QBFC13Lib.ITxnFilter TxnFilter
        {
            // TxnFilter at dispatch ID 7 returns ITxnFilter. Both properties here are get-only, so
            // a query is shaped by fetching one of these objects and setting values on it.
            [DispId(7)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
#pragma warning restore 1591
