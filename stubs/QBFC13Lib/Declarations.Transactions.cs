// Stand-in for the desktop accounting program's COM SDK (QBFC13Lib): the requests and answers that
// QBClass.QBProvider's transaction row API (QBProvider.Transactions.vb) adds: purchase orders, the
// deposit query, item lines on bills and vendor credits, and the message set's request list, through
// which a builder reaches the request another builder appended. Plain declarations; QBObject answers them all.
namespace QBFC13Lib
{
    public partial interface IMsgSetRequest
    {
        IRequestList RequestList { get; }
        IPurchaseOrderAdd AppendPurchaseOrderAddRq();
        IPurchaseOrderQuery AppendPurchaseOrderQueryRq();
        IDepositQuery AppendDepositQueryRq();
    }
    /// <summary>The requests of a message set, in the order they were appended.</summary>
    public interface IRequestList : IQBBase { int Count { get; } IRequest GetAt(int index); }
    /// <summary>One request; Detail is the request object itself (an IBillAdd for a bill add, ...).</summary>
    public interface IRequest : IQBBase { object Detail { get; } }

    public partial interface IBillAdd { IORItemLineAddList ORItemLineAddList { get; } }
    public partial interface IVendorCreditAdd { IORItemLineAddList ORItemLineAddList { get; } }
    public partial interface IItemLineAdd { IQBPriceType Cost { get; } }
    public partial interface IBillRet { IQBStringType EditSequence { get; } }

    public interface IPurchaseOrderAdd : IQBBase
    {
        IQBBaseRef VendorRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
        IQBDateType DueDate { get; }
        IQBDateType ExpectedDate { get; }
        IQBStringType Memo { get; }
        IORPurchaseOrderLineAddList ORPurchaseOrderLineAddList { get; }
    }
    public partial interface IPurchaseOrderLineAdd
    {
        IQBBaseRef ItemRef { get; }
        IQBStringType Desc { get; }
        IQBQuanType Quantity { get; }
        IQBPriceType Rate { get; }
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerRef { get; }
    }
    public interface IPurchaseOrderQuery : IQBBase { IORTxnNoAccountQuery ORTxnNoAccountQuery { get; } }
    public interface IPurchaseOrderRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBBaseRef VendorRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
        IQBAmountType TotalAmount { get; }
    }
    public interface IPurchaseOrderRetList : IQBBase { IPurchaseOrderRet GetAt(int index); int Count { get; } }

    public interface IDepositQuery : IQBBase { IORDepositQuery ORDepositQuery { get; } }
    public partial interface IDepositFilter { IORDateRangeFilter ORDateRangeFilter { get; } }
    public partial interface IDepositRet
    {
        IQBDateType TxnDate { get; }
        IQBBaseRef DepositToAccountRef { get; }
        IQBAmountType DepositTotal { get; }
    }
    public interface IDepositRetList : IQBBase { IDepositRet GetAt(int index); int Count { get; } }
}
