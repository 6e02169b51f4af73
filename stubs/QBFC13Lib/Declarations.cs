// Stand-in for the desktop accounting program's COM SDK (QBFC13Lib): the interfaces and enums that
// QBClass.QBProvider names, with the members it calls. Plain declarations; QBObject answers them all.
using System;

namespace QBFC13Lib
{
    /// <summary>
    /// No member has an explicit value, so each one's number is its place in this list:
    /// atAccountsReceivable is 0 and atOtherCurrentAsset is 15. The SDK fixes its own numbers,
    /// which need not match, so don't store, cast or compare these as integers across the two.
    /// </summary>
    public enum ENAccountType
    {
        atAccountsReceivable,
        atAccountsPayable,
        atCreditCard,
        atBank,
        atExpense,
        atOtherExpense,
        atIncome,
        atOtherIncome,
        atOtherCurrentLiability,
        atOtherAsset,
        atNonPosting,
        atLongTermLiability,
        atFixedAsset,
        atEquity,
        atCostOfGoodsSold,
        atOtherCurrentAsset,
    }
    public enum ENActiveStatus { asActiveOnly, asInactiveOnly, asAll }
    public enum ENAssignToObject { atoCustomer, atoVendor, atoOtherName, atoEmployee }
    /// <summary>
    /// The SDK also has bsHasBeenBilled. A line that has already been billed has no value in this
    /// stub.
    /// </summary>
    public enum ENBillableStatus { bsBillable, bsNotBillable }
    public enum ENClearedStatus { csCleared, csPending, csNotCleared }
    /// <summary>
    /// Only three connection types are declared here. The SDK also has ctUnknown and ctRemoteQBD.
    /// </summary>
    public enum ENConnectionType { ctLocalQBD, ctRemoteQBOE, ctLocalQBDLaunchUI }
    public enum ENDataExtType
    {
        detAMTTYPE,
        detDATETIMETYPE,
        detINTTYPE,
        detPERCENTTYPE,
        detPRICETYPE,
        detQTYTYPE,
        detSTR1024TYPE,
        detSTR255TYPE,
    }
    /// <summary>
    /// These are just two of the SDK's general detail report types. Any other report type has no
    /// member in this stub.
    /// </summary>
    public enum ENGeneralDetailReportType { gdrtTxnDetailByAccount, gdrtCustomerBalanceDetail }
    /// <summary>
    /// This is a small subset of the SDK's report columns, which also include icAccount and many
    /// others. A column not listed here cannot be requested through this stub.
    /// </summary>
    public enum ENIncludeColumn
    {
        icTxnID,
        icAmount,
        icTxnType,
        icRefNumber,
        icClearedStatus,
        icMemo,
        icDate,
        icName,
        icSplitAccount,
        icClass,
        icOpenBalance,
        icOriginalAmount,
    }
    public enum ENItemSalesTaxInclude { istiTaxExcluded, istiTaxIncluded }
    public enum ENJobStatus { jsAwarded, jsClosed, jsInProgress, jsNone, jsNotAwarded, jsPending }
    public enum ENListDataExtType { ldetVendor, ldetOtherName, ldetCustomer, ldetEmployee }
    public enum ENMatchCriterion { mcStartsWith, mcContains, mcEndsWith }
    public enum ENORItemRet
    {
        orirItemServiceRet,
        orirItemInventoryRet,
        orirItemInventoryAssemblyRet,
        orirItemNonInventoryRet,
        orirItemFixedAssetRet,
        orirItemOtherChargeRet,
        orirItemSubtotalRet,
        orirItemGroupRet,
        orirItemDiscountRet,
        orirItemPaymentRet,
        orirItemSalesTaxRet,
        orirItemSalesTaxGroupRet,
    }
    public enum ENOpenMode { omSingleUser, omMultiUser, omDontCare }
    public enum ENPaidStatus { psAll, psNotPaidOnly, psPaidOnly }
    public enum ENPaymentMethodType
    {
        pmtAmericanExpress,
        pmtCash,
        pmtCheck,
        pmtDebitCard,
        pmtDiscover,
        pmtECheck,
        pmtGiftCard,
        pmtMasterCard,
        pmtOther,
        pmtOtherCreditCard,
        pmtVisa,
    }
    /// <summary>
    /// Only pdptNotNeeded is declared. The SDK also has pdptOptional and pdptRequired, so a
    /// personal-data preference stronger than "not needed" cannot be expressed against this stub.
    /// </summary>
    public enum ENPersonalDataPrefType { pdptNotNeeded }
    public enum ENReportBasis { rbAccrual, rbCash, rbNone }
    public enum ENTxnType
    {
        ttARRefundCreditCard,
        ttBill,
        ttBillPaymentCheck,
        ttBillPaymentCreditCard,
        ttBuildAssembly,
        ttCharge,
        ttCheck,
        ttCreditCardCharge,
        ttCreditCardCredit,
        ttCreditMemo,
        ttDeposit,
        ttEstimate,
        ttInventoryAdjustment,
        ttInvoice,
        ttItemReceipt,
        ttJournalEntry,
        ttLiabilityAdjustment,
        ttPaycheck,
        ttPayrollLiabilityCheck,
        ttPurchaseOrder,
        ttReceivePayment,
        ttSalesOrder,
        ttSalesReceipt,
        ttSalesTaxPaymentCheck,
        ttTransfer,
        ttVendorCredit,
        ttYTDAdjustment,
    }
    /// <summary>
    /// Only five check-like filters are declared. The SDK also has ttfAll, ttfBill, ttfInvoice and
    /// others, so a report filtered on other kinds of transaction has no value here.
    /// </summary>
    public enum ENTxnTypeFilter
    {
        ttfPaycheck,
        ttfBillPaymentCheck,
        ttfCheck,
        ttfPayrollLiabilityCheck,
        ttfSalesTaxPaymentCheck,
    }
    public interface IAccountListFilter : IQBBase { IENAccountTypeList AccountTypeList { get; } }
    public interface IAccountQuery : IQBBase
    {
        IBSTRList IncludeRetElementList { get; }
        IORAccountListQuery ORAccountListQuery { get; }
    }
    public interface IAccountRet : IQBBase
    {
        IQBStringType AccountNumber { get; }
        IQBStringType Name { get; }
        IQBIntType Sublevel { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBStringType FullName { get; }
        IQBENAccountTypeType AccountType { get; }
    }
    public interface IAccountRetList : IQBBase { IAccountRet GetAt(int index); int Count { get; } }
    public interface IAddress : IQBBase
    {
        IQBStringType Addr1 { get; }
        IQBStringType Addr2 { get; }
        IQBStringType Addr3 { get; }
        IQBStringType City { get; }
        IQBStringType PostalCode { get; }
        IQBStringType State { get; }
        IQBStringType Country { get; }
        IQBStringType Addr4 { get; }
        IQBStringType Note { get; }
    }
    public interface IAppliedToTxnAdd : IQBBase { IQBIDType TxnID { get; } IQBAmountType PaymentAmount { get; } }
    public interface IAppliedToTxnAddList : IQBBase { IAppliedToTxnAdd Append(); }
    public interface IAppliedToTxnMod : IQBBase { IQBIDType TxnID { get; } IQBAmountType PaymentAmount { get; } }
    public interface IAppliedToTxnModList : IQBBase { IAppliedToTxnMod Append(); }
    public interface IAppliedToTxnRet : IQBBase
    {
        IQBStringType RefNumber { get; }
        IQBIDType TxnID { get; }
        IQBDateType TxnDate { get; }
        IQBAmountType Amount { get; }
        IQBAmountType DiscountAmount { get; }
    }
    public interface IAppliedToTxnRetList : IQBBase { IAppliedToTxnRet GetAt(int index); int Count { get; } }
    public interface IAssignToObjectList : IQBBase
    {
        int Count { get; }
        ENAssignToObject GetAt(int index);
        void Add(ENAssignToObject val);
        void AddAsString(string val);
    }
    public partial interface IBillAdd : IQBBase
    {
        IQBBaseRef VendorRef { get; }
        IQBDateType DueDate { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBBaseRef TermsRef { get; }
        IExpenseLineAddList ExpenseLineAddList { get; }
        IQBBaseRef APAccountRef { get; }
    }
    public interface IBillFilter : IQBBase
    {
        IEntityFilter EntityFilter { get; }
        IQBENPaidStatusType PaidStatus { get; }
        IORRefNumberFilter ORRefNumberFilter { get; }
        IORDateRangeFilter ORDateRangeFilter { get; }
    }
    public interface IBillPaymentCheckAdd : IQBBase
    {
        IQBBaseRef PayeeEntityRef { get; }
        IQBDateType TxnDate { get; }
        IQBBaseRef BankAccountRef { get; }
        IORCheckPrint ORCheckPrint { get; }
        IQBStringType Memo { get; }
        IAppliedToTxnAddList AppliedToTxnAddList { get; }
        IQBBaseRef APAccountRef { get; }
    }
    public interface IBillPaymentCheckQuery : IQBBase
    {
        IORTxnQuery ORTxnQuery { get; }
        IQBBoolType IncludeLineItems { get; }
    }
    public interface IBillPaymentCheckRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBBaseRef APAccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IAppliedToTxnRetList AppliedToTxnRetList { get; }
        IQBDateType TxnDate { get; }
    }
    public interface IBillPaymentCheckRetList : IQBBase { IBillPaymentCheckRet GetAt(int index); int Count { get; } }
    public interface IBillPaymentCreditCardAdd : IQBBase
    {
        IQBBaseRef PayeeEntityRef { get; }
        IQBDateType TxnDate { get; }
        IQBBaseRef CreditCardAccountRef { get; }
        IQBStringType Memo { get; }
        IAppliedToTxnAddList AppliedToTxnAddList { get; }
        IQBBaseRef APAccountRef { get; }
    }
    public interface IBillPaymentCreditCardQuery : IQBBase
    {
        IORTxnQuery ORTxnQuery { get; }
        IQBBoolType IncludeLineItems { get; }
    }
    public interface IBillPaymentCreditCardRet : IQBBase
    {
        IQBBaseRef APAccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IAppliedToTxnRetList AppliedToTxnRetList { get; }
        IQBDateType TxnDate { get; }
        IQBIDType TxnID { get; }
    }
    public interface IBillPaymentCreditCardRetList : IQBBase
    {
        IBillPaymentCreditCardRet GetAt(int index);
        int Count { get; }
    }
    public interface IBillQuery : IQBBase
    {
        IQBBoolType IncludeLinkedTxns { get; }
        IORBillQuery ORBillQuery { get; }
        IQBBoolType IncludeLineItems { get; }
    }
    public partial interface IBillRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBBaseRef VendorRef { get; }
        IQBBaseRef APAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
        IQBDateType DueDate { get; }
        IQBStringType Memo { get; }
        IQBAmountType AmountDue { get; }
        ILinkedTxnList LinkedTxnList { get; }
        IExpenseLineRetList ExpenseLineRetList { get; }
    }
    public partial interface IBillRetList { int Count { get; } }
    public interface IBillToPay : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBENTxnTypeType TxnType { get; }
        IQBBaseRef APAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
        IQBDateType DueDate { get; }
        IQBAmountType AmountDue { get; }
    }
    public interface IBillToPayQuery : IQBBase { IQBBaseRef PayeeEntityRef { get; } }
    public interface IBillToPayRet : IQBBase { IORBillToPayRet ORBillToPayRet { get; } }
    public interface IBillToPayRetList : IQBBase { IBillToPayRet GetAt(int index); int Count { get; } }
    public interface ICheckAdd : IQBBase
    {
        IORItemLineAddList ORItemLineAddList { get; }
        IExpenseLineAddList ExpenseLineAddList { get; }
        IQBBaseRef AccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBBoolType IsToBePrinted { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBStringType RefNumber { get; }
    }
    public interface ICheckMod : IQBBase
    {
        IQBBaseRef AccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBBoolType IsToBePrinted { get; }
        IQBIDType TxnID { get; }
        IQBStringType EditSequence { get; }
        IQBStringType RefNumber { get; }
        IExpenseLineModList ExpenseLineModList { get; }
    }
    public partial interface ICheckQuery
    {
        IQBBoolType IncludeLineItems { get; }
        IQBBoolType IncludeLinkedTxns { get; }
    }
    public partial interface ICheckRet
    {
        IQBDateType TxnDate { get; }
        IQBBaseRef AccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IExpenseLineRetList ExpenseLineRetList { get; }
        IORItemLineRetList ORItemLineRetList { get; }
    }
    public interface ICheckRetList : IQBBase { ICheckRet GetAt(int index); int Count { get; } }
    public interface IClassQuery : IQBBase { IORListQuery ORListQuery { get; } }
    public interface IClassRet : IQBBase
    {
        IQBStringType FullName { get; }
        IQBIntType Sublevel { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
    }
    public interface IClassRetList : IQBBase { IClassRet GetAt(int index); int Count { get; } }
    public interface IClearedStatusMod : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBENClearedStatusType ClearedStatus { get; }
    }
    public interface IColData : IQBBase { IQBIntType colID { get; } IQBStringType value { get; } }
    public interface IColDataList : IQBBase { IColData GetAt(int index); int Count { get; } }
    public interface IColDesc : IQBBase { IColTitleList ColTitleList { get; } IQBIntType colID { get; } }
    public interface IColDescList : IQBBase { IColDesc GetAt(int index); int Count { get; } }
    public interface IColTitle : IQBBase { IQBStringType titleRow { get; } IQBStringType value { get; } }
    /// <summary>
    /// This list has no Count, unlike the SDK's, which has one. Against this stub, code can only
    /// read titles by an index it already knows.
    /// </summary>
    public interface IColTitleList : IQBBase { IColTitle GetAt(int index); }
    public interface ICompanyQuery : IQBBase {  }
    public interface ICompanyRet : IQBBase
    {
        IQBStringType LegalCompanyName { get; }
        IQBStringType Email { get; }
        IQBStringType Phone { get; }
        IAddress LegalAddress { get; }
    }
    public interface ICreditCardChargeAdd : IQBBase
    {
        IQBBaseRef AccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IExpenseLineAddList ExpenseLineAddList { get; }
        IORItemLineAddList ORItemLineAddList { get; }
        IQBBoolType IsTaxIncluded { get; }
    }
    public partial interface ICreditCardChargeQuery { IQBBoolType IncludeLineItems { get; } }
    public partial interface ICreditCardChargeRet
    {
        IQBBaseRef AccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IExpenseLineRetList ExpenseLineRetList { get; }
        IQBDateType TxnDate { get; }
    }
    public interface ICreditCardChargeRetList : IQBBase { ICreditCardChargeRet GetAt(int index); int Count { get; } }
    public interface ICreditCardCreditAdd : IQBBase
    {
        IORItemLineAddList ORItemLineAddList { get; }
        IExpenseLineAddList ExpenseLineAddList { get; }
        IQBBaseRef AccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
    }
    public partial interface ICreditCardCreditQuery { IQBBoolType IncludeLineItems { get; } }
    public partial interface ICreditCardCreditRet
    {
        IQBBaseRef AccountRef { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IExpenseLineRetList ExpenseLineRetList { get; }
        IQBDateType TxnDate { get; }
    }
    public interface ICreditCardCreditRetList : IQBBase { ICreditCardCreditRet GetAt(int index); int Count { get; } }
    public interface ICreditMemoAdd : IQBBase
    {
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef ARAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType PONumber { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType RefNumber { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IAddress ShipAddress { get; }
        IAddress BillAddress { get; }
        IORCreditMemoLineAddList ORCreditMemoLineAddList { get; }
    }
    public interface ICreditMemoLineAdd : IQBBase
    {
        IQBBaseRef ItemRef { get; }
        IQBAmountType Amount { get; }
        IQBBaseRef OverrideItemAccountRef { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType Desc { get; }
        IQBQuanType Quantity { get; }
    }
    public interface ICreditMemoQuery : IQBBase
    {
        IORTxnQuery ORTxnQuery { get; }
        IQBBoolType IncludeLineItems { get; }
        IBSTRList IncludeRetElementList { get; }
    }
    public interface ICreditMemoRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBBaseRef ARAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType PONumber { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType RefNumber { get; }
        IQBDateType DueDate { get; }
        IQBStringType Memo { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBAmountType CreditRemaining { get; }
        IQBAmountType TotalAmount { get; }
    }
    public interface ICreditMemoRetList : IQBBase { ICreditMemoRet GetAt(int index); int Count { get; } }
    public interface ICustomerAdd : IQBBase
    {
        IAddress BillAddress { get; }
        IQBStringType Name { get; }
        IQBBaseRef ParentRef { get; }
        IQBStringType AccountNumber { get; }
        IQBStringType CompanyName { get; }
        IQBStringType Email { get; }
        IQBStringType Phone { get; }
        IQBStringType AltPhone { get; }
        IQBStringType Contact { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
    }
    public interface ICustomerListFilter : IQBBase
    {
        IQBENActiveStatusType ActiveStatus { get; }
        IQBDateTimeType FromModifiedDate { get; }
        IQBDateTimeType ToModifiedDate { get; }
        IORNameFilter ORNameFilter { get; }
    }
    public partial interface ICustomerMod : IQBBase
    {
        IQBIDType ListID { get; }
        IQBStringType Email { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType Contact { get; }
        IAddress BillAddress { get; }
        IQBStringType EditSequence { get; }
        IQBStringType AltPhone { get; }
    }
    public interface ICustomerQuery : IQBBase
    {
        IORCustomerListQuery ORCustomerListQuery { get; }
        IBSTRList OwnerIDList { get; }
        IBSTRList IncludeRetElementList { get; }
    }
    public interface ICustomerRet : IQBBase
    {
        IQBIntType Sublevel { get; }
        IQBStringType AccountNumber { get; }
        IQBStringType EditSequence { get; }
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBDateTimeType TimeModified { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBStringType Email { get; }
        IQBStringType Contact { get; }
        IQBStringType AltPhone { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IAddress BillAddress { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBStringType FullName { get; }
        IQBAmountType Balance { get; }
        IQBAmountType TotalBalance { get; }
        IQBStringType Phone { get; }
        IQBENJobStatusType JobStatus { get; }
    }
    public interface ICustomerRetList : IQBBase { ICustomerRet GetAt(int index); int Count { get; } }
    public interface IDataExtAdd : IQBBase
    {
        IQBStringType DataExtName { get; }
        IQBIDType OwnerID { get; }
        IORListTxnWithMacro ORListTxnWithMacro { get; }
        IQBStringType DataExtValue { get; }
    }
    public interface IDataExtDefAdd : IQBBase
    {
        IQBIDType OwnerID { get; }
        IAssignToObjectList AssignToObjectList { get; }
        IQBStringType DataExtName { get; }
        IQBENDataExtTypeType DataExtType { get; }
    }
    public interface IDataExtDefMod : IQBBase
    {
        IQBIDType OwnerID { get; }
        IAssignToObjectList AssignToObjectList { get; }
        IQBStringType DataExtName { get; }
    }
    public interface IDataExtDefRet : IQBBase {  }
    public interface IDataExtDel : IQBBase
    {
        IQBStringType DataExtName { get; }
        IQBIDType OwnerID { get; }
        IORListTxn ORListTxn { get; }
    }
    public interface IDataExtMod : IQBBase
    {
        IQBStringType DataExtName { get; }
        IQBStringType DataExtValue { get; }
        IQBIDType OwnerID { get; }
        IORListTxn ORListTxn { get; }
    }
    public interface IDataExtRet : IQBBase { IQBStringType DataExtValue { get; } IQBStringType DataExtName { get; } }
    public interface IDataExtRetList : IQBBase { IDataExtRet GetAt(int index); int Count { get; } }
    public interface IDataRow : IQBBase { IColDataList ColDataList { get; } }
    public interface IDepositAdd : IQBBase
    {
        IQBDateType TxnDate { get; }
        IQBBaseRef DepositToAccountRef { get; }
        IQBStringType Memo { get; }
        IDepositLineAddList DepositLineAddList { get; }
    }
    public partial interface IDepositFilter : IQBBase {  }
    public interface IDepositInfo : IQBBase
    {
        IQBBaseRef AccountRef { get; }
        IQBBaseRef EntityRef { get; }
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType CheckNumber { get; }
        IQBStringType Memo { get; }
    }
    public interface IDepositLineAdd : IQBBase { IORDepositLineAdd ORDepositLineAdd { get; } }
    public interface IDepositLineAddList : IQBBase { IDepositLineAdd Append(); }
    public partial interface IDepositRet : IQBBase { IQBIDType TxnID { get; } }
    public interface IENAccountTypeList : IQBBase
    {
        int Count { get; }
        ENAccountType GetAt(int index);
        void Add(ENAccountType val);
    }
    public interface IENIncludeColumnList : IQBBase
    {
        int Count { get; }
        ENIncludeColumn GetAt(int index);
        void Add(ENIncludeColumn val);
    }
    public interface IENTxnTypeFilterList : IQBBase
    {
        int Count { get; }
        ENTxnTypeFilter GetAt(int index);
        void Add(ENTxnTypeFilter val);
    }
    public partial interface IEmployeeMod : IQBBase
    {
        IQBIDType ListID { get; }
        IQBStringType Email { get; }
        IQBStringType PrintAs { get; }
        IAddress EmployeeAddress { get; }
        IQBStringType Mobile { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType EditSequence { get; }
    }
    public interface IEmployeeQuery : IQBBase
    {
        IORListQuery ORListQuery { get; }
        IBSTRList OwnerIDList { get; }
        IBSTRList IncludeRetElementList { get; }
    }
    public interface IEmployeeRet : IQBBase
    {
        IQBStringType EditSequence { get; }
        IQBStringType Name { get; }
        IQBStringType AccountNumber { get; }
        IQBIDType ListID { get; }
        IQBDateTimeType TimeModified { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBStringType Email { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType Mobile { get; }
        IQBStringType PrintAs { get; }
        IAddress EmployeeAddress { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBStringType Phone { get; }
        IQBStringType MiddleName { get; }
    }
    public interface IEmployeeRetList : IQBBase { IEmployeeRet GetAt(int index); int Count { get; } }
    public interface IEntityFilter : IQBBase { IOREntityFilter OREntityFilter { get; } }
    public interface IExpenseLineAdd : IQBBase
    {
        IQBBaseRef AccountRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBENBillableStatusType BillableStatus { get; }
        IQBStringType Memo { get; }
        IQBBaseRef ClassRef { get; }
        IQBAmountType Amount { get; }
    }
    public interface IExpenseLineAddList : IQBBase { IExpenseLineAdd Append(); }
    public interface IExpenseLineMod : IQBBase
    {
        IQBIDType TxnLineID { get; }
        IQBBaseRef AccountRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBENBillableStatusType BillableStatus { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
    }
    public interface IExpenseLineModList : IQBBase { IExpenseLineMod Append(); }
    public interface IExpenseLineRet : IQBBase
    {
        IQBIDType TxnLineID { get; }
        IQBBaseRef AccountRef { get; }
        IQBStringType Memo { get; }
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBENBillableStatusType BillableStatus { get; }
    }
    public interface IExpenseLineRetList : IQBBase { IExpenseLineRet GetAt(int index); int Count { get; } }
    public interface IGeneralDetailReportQuery : IQBBase
    {
        IQBENGeneralDetailReportTypeType GeneralDetailReportType { get; }
        IENIncludeColumnList IncludeColumnList { get; }
        IReportAccountFilter ReportAccountFilter { get; }
        IReportEntityFilter ReportEntityFilter { get; }
        IORReportPeriod ORReportPeriod { get; }
        IReportTxnTypeFilter ReportTxnTypeFilter { get; }
    }
    public interface IInvoiceAdd : IQBBase
    {
        IORInvoiceLineAddList ORInvoiceLineAddList { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef ARAccountRef { get; }
        IQBDateType DueDate { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType PONumber { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBStringType Other { get; }
        IQBBaseRef TermsRef { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IBSTRList LinkToTxnIDList { get; }
        IAddress ShipAddress { get; }
        IAddress BillAddress { get; }
    }
    public interface IInvoiceFilter : IQBBase
    {
        IEntityFilter EntityFilter { get; }
        IORRefNumberFilter ORRefNumberFilter { get; }
        IQBENPaidStatusType PaidStatus { get; }
        IORDateRangeFilter ORDateRangeFilter { get; }
    }
    public interface IInvoiceLineAdd : IQBBase
    {
        IQBBaseRef ItemRef { get; }
        IQBAmountType Amount { get; }
        IORRatePriceLevel ORRatePriceLevel { get; }
        IQBBaseRef OverrideItemAccountRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBQuanType Quantity { get; }
        IQBDateType ServiceDate { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
    }
    public interface IInvoiceLineGroupAdd : IQBBase {  }
    public interface IInvoiceLineRet : IQBBase
    {
        IQBStringType Desc { get; }
        IQBAmountType Amount { get; }
        IQBBaseRef ItemRef { get; }
    }
    public interface IInvoiceQuery : IQBBase
    {
        IQBBoolType IncludeLineItems { get; }
        IQBBoolType IncludeLinkedTxns { get; }
        IBSTRList IncludeRetElementList { get; }
        IORInvoiceQuery ORInvoiceQuery { get; }
    }
    public interface IInvoiceRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBBaseRef ARAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType PONumber { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType RefNumber { get; }
        IQBDateType DueDate { get; }
        IQBAmountType BalanceRemaining { get; }
        IQBAmountType AppliedAmount { get; }
        IQBStringType Memo { get; }
        IQBBaseRef ShipMethodRef { get; }
        IORInvoiceLineRetList ORInvoiceLineRetList { get; }
        IShippingLineRet ShippingLineRet { get; }
        IQBAmountType SalesTaxTotal { get; }
    }
    public interface IInvoiceRetList : IQBBase { IInvoiceRet GetAt(int index); int Count { get; } }
    public interface IItemDiscountRet : IQBBase
    {
        IQBStringType FullName { get; }
        IQBIntType Sublevel { get; }
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemFixedAssetRet : IQBBase
    {
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemGroupLineAdd : IQBBase {  }
    public interface IItemGroupRet : IQBBase
    {
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemInventoryAssemblyRet : IQBBase
    {
        IQBStringType FullName { get; }
        IQBIntType Sublevel { get; }
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemInventoryRet : IQBBase
    {
        IQBIntType Sublevel { get; }
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
        IQBStringType FullName { get; }
    }
    public partial interface IItemLineAdd : IQBBase
    {
        IQBBaseRef ItemRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBENBillableStatusType BillableStatus { get; }
        IQBStringType Desc { get; }
        IQBBaseRef ClassRef { get; }
        IQBQuanType Quantity { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
    }
    public interface IItemLineRet : IQBBase
    {
        IQBBaseRef ItemRef { get; }
        IQBStringType Desc { get; }
        IQBAmountType Amount { get; }
        IQBQuanType Quantity { get; }
    }
    public interface IItemNonInventoryAdd : IQBBase
    {
        IQBStringType Name { get; }
        IORSalesPurchase ORSalesPurchase { get; }
    }
    public interface IItemNonInventoryRet : IQBBase
    {
        IORSalesPurchase ORSalesPurchase { get; }
        IQBIntType Sublevel { get; }
        IQBStringType FullName { get; }
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemOtherChargeRet : IQBBase
    {
        IQBStringType FullName { get; }
        IQBIntType Sublevel { get; }
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemPaymentRet : IQBBase
    {
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemQuery : IQBBase { IORListQuery ORListQuery { get; } }
    public interface IItemSalesTaxGroupRet : IQBBase
    {
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemSalesTaxRet : IQBBase
    {
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemServiceRet : IQBBase
    {
        IQBStringType FullName { get; }
        IORSalesPurchase ORSalesPurchase { get; }
        IQBIntType Sublevel { get; }
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IItemSubtotalRet : IQBBase
    {
        IQBStringType Name { get; }
        IQBIDType ListID { get; }
        IQBStringType EditSequence { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBDateTimeType TimeModified { get; }
    }
    public interface IJournalCreditLine : IQBBase
    {
        IQBBaseRef AccountRef { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
        IQBBaseRef EntityRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBENBillableStatusType BillableStatus { get; }
    }
    public interface IJournalDebitLine : IQBBase
    {
        IQBBaseRef AccountRef { get; }
        IQBAmountType Amount { get; }
        IQBStringType Memo { get; }
        IQBBaseRef EntityRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBENBillableStatusType BillableStatus { get; }
    }
    public interface IJournalEntryAdd : IQBBase
    {
        IQBStringType RefNumber { get; }
        IQBDateType TxnDate { get; }
        IORJournalLineList ORJournalLineList { get; }
    }
    public interface IJournalEntryQuery : IQBBase { IORTxnQuery ORTxnQuery { get; } }
    public interface IJournalEntryRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
    }
    public interface IJournalEntryRetList : IQBBase { IJournalEntryRet GetAt(int index); int Count { get; } }
    public interface ILinkedTxn : IQBBase
    {
        IQBENTxnTypeType TxnType { get; }
        IQBIDType TxnID { get; }
        IQBAmountType Amount { get; }
        IQBDateType TxnDate { get; }
    }
    public interface ILinkedTxnList : IQBBase { ILinkedTxn GetAt(int index); int Count { get; } }
    public interface IListDataExt : IQBBase
    {
        IQBENListDataExtTypeType ListDataExtType { get; }
        IQBBaseRef ListObjRef { get; }
    }
    public interface IListFilter : IQBBase { IQBENActiveStatusType ActiveStatus { get; } }
    public partial interface IMsgSetRequest : IQBBase
    {
        ISalesReceiptQuery AppendSalesReceiptQueryRq();
        IInvoiceAdd AppendInvoiceAddRq();
        ISalesReceiptAdd AppendSalesReceiptAddRq();
        IReceivePaymentAdd AppendReceivePaymentAddRq();
        ICreditMemoAdd AppendCreditMemoAddRq();
        IReceivePaymentMod AppendReceivePaymentModRq();
        ISalesOrderAdd AppendSalesOrderAddRq();
        IReceivePaymentToDepositQuery AppendReceivePaymentToDepositQueryRq();
        ICheckQuery AppendCheckQueryRq();
        IBillPaymentCheckQuery AppendBillPaymentCheckQueryRq();
        IBillPaymentCreditCardQuery AppendBillPaymentCreditCardQueryRq();
        ICreditCardChargeQuery AppendCreditCardChargeQueryRq();
        ITransferQuery AppendTransferQueryRq();
        IGeneralDetailReportQuery AppendGeneralDetailReportQueryRq();
        ICheckMod AppendCheckModRq();
        ICheckAdd AppendCheckAddRq();
        IDepositAdd AppendDepositAddRq();
        IBillPaymentCreditCardAdd AppendBillPaymentCreditCardAddRq();
        IBillPaymentCheckAdd AppendBillPaymentCheckAddRq();
        ICreditCardCreditQuery AppendCreditCardCreditQueryRq();
        ICreditCardChargeAdd AppendCreditCardChargeAddRq();
        IClearedStatusMod AppendClearedStatusModRq();
        IJournalEntryAdd AppendJournalEntryAddRq();
        ICreditCardCreditAdd AppendCreditCardCreditAddRq();
        IItemQuery AppendItemQueryRq();
        IItemNonInventoryAdd AppendItemNonInventoryAddRq();
        IVendorAdd AppendVendorAddRq();
        ICustomerAdd AppendCustomerAddRq();
        IPaymentMethodQuery AppendPaymentMethodQueryRq();
        IVendorMod AppendVendorModRq();
        IOtherNameMod AppendOtherNameModRq();
        IEmployeeMod AppendEmployeeModRq();
        IDataExtDel AppendDataExtDelRq();
        IDataExtDefAdd AppendDataExtDefAddRq();
        IDataExtAdd AppendDataExtAddRq();
        IDataExtMod AppendDataExtModRq();
        IPayrollItemWageQuery AppendPayrollItemWageQueryRq();
        ICustomerMod AppendCustomerModRq();
        ITimeTrackingQuery AppendTimeTrackingQueryRq();
        ITimeTrackingAdd AppendTimeTrackingAddRq();
        IDataExtDefMod AppendDataExtDefModRq();
        IVendorQuery AppendVendorQueryRq();
        ICustomerQuery AppendCustomerQueryRq();
        IEmployeeQuery AppendEmployeeQueryRq();
        IOtherNameQuery AppendOtherNameQueryRq();
        IClassQuery AppendClassQueryRq();
        IBillQuery AppendBillQueryRq();
        IVendorCreditQuery AppendVendorCreditQueryRq();
        IJournalEntryQuery AppendJournalEntryQueryRq();
        IBillAdd AppendBillAddRq();
        IVendorCreditAdd AppendVendorCreditAddRq();
        IBillToPayQuery AppendBillToPayQueryRq();
        ICompanyQuery AppendCompanyQueryRq();
        IAccountQuery AppendAccountQueryRq();
        ICreditMemoQuery AppendCreditMemoQueryRq();
        IReceivePaymentQuery AppendReceivePaymentQueryRq();
        IInvoiceQuery AppendInvoiceQueryRq();
        ISalesOrderQuery AppendSalesOrderQueryRq();
        IMsgSetRequestAttributes Attributes { get; }
        void ClearRequests();
    }
    public interface INameRangeFilter : IQBBase { IQBStringType FromName { get; } }
    public interface IORAccountFilter : IQBBase { IBSTRList FullNameList { get; } }
    public interface IORAccountListQuery : IQBBase { IAccountListFilter AccountListFilter { get; } }
    public interface IORApplyPayment : IQBBase
    {
        IAppliedToTxnAddList AppliedToTxnAddList { get; }
        IQBBoolType IsAutoApply { get; }
    }
    public interface IORBillQuery : IQBBase
    {
        IBillFilter BillFilter { get; }
        IBSTRList RefNumberList { get; }
        IBSTRList TxnIDList { get; }
    }
    public interface IORBillToPayRet : IQBBase { IBillToPay BillToPay { get; } }
    public interface IORCheckPrint : IQBBase { IQBStringType RefNumber { get; } IQBBoolType IsToBePrinted { get; } }
    public interface IORCreditMemoLineAdd : IQBBase { ICreditMemoLineAdd CreditMemoLineAdd { get; } }
    public interface IORCreditMemoLineAddList : IQBBase { IORCreditMemoLineAdd Append(); }
    public interface IORCustomerListQuery : IQBBase
    {
        IBSTRList FullNameList { get; }
        ICustomerListFilter CustomerListFilter { get; }
    }
    public interface IORDateRangeFilter : IQBBase { ITxnDateRangeFilter TxnDateRangeFilter { get; } }
    public partial interface IORDepositLineAdd { IPaymentLine PaymentLine { get; } }
    public interface IOREntityFilter : IQBBase
    {
        IQBStringType FullNameWithChildren { get; }
        IBSTRList FullNameList { get; }
    }
    public interface IORInvoiceLineRet : IQBBase { IInvoiceLineRet InvoiceLineRet { get; } }
    public interface IORInvoiceLineRetList : IQBBase { int Count { get; } IORInvoiceLineRet GetAt(int index); }
    public partial interface IORInvoiceQuery { IInvoiceFilter InvoiceFilter { get; } }
    public interface IORItemLineRet : IQBBase { IItemLineRet ItemLineRet { get; } }
    public interface IORItemLineRetList : IQBBase { IORItemLineRet GetAt(int index); int Count { get; } }
    public interface IORItemRet : IQBBase
    {
        ENORItemRet ortype { get; }
        IItemInventoryAssemblyRet ItemInventoryAssemblyRet { get; }
        IItemNonInventoryRet ItemNonInventoryRet { get; }
        IItemFixedAssetRet ItemFixedAssetRet { get; }
        IItemOtherChargeRet ItemOtherChargeRet { get; }
        IItemSubtotalRet ItemSubtotalRet { get; }
        IItemGroupRet ItemGroupRet { get; }
        IItemDiscountRet ItemDiscountRet { get; }
        IItemPaymentRet ItemPaymentRet { get; }
        IItemSalesTaxRet ItemSalesTaxRet { get; }
        IItemSalesTaxGroupRet ItemSalesTaxGroupRet { get; }
        IItemServiceRet ItemServiceRet { get; }
        IItemInventoryRet ItemInventoryRet { get; }
    }
    public interface IORItemRetList : IQBBase { IORItemRet GetAt(int index); int Count { get; } }
    public partial interface IORListQuery { IBSTRList FullNameList { get; } }
    public interface IORListTxn : IQBBase { IListDataExt ListDataExt { get; } }
    public interface IORListTxnWithMacro : IQBBase { IListDataExt ListDataExt { get; } }
    public interface IORNameFilter : IQBBase { INameRangeFilter NameRangeFilter { get; } }
    public interface IORRefNumberFilter : IQBBase { IRefNumberFilter RefNumberFilter { get; } }
    public interface IORReportAccountFilter : IQBBase { IBSTRList FullNameList { get; } }
    public interface IORReportEntityFilter : IQBBase { IBSTRList FullNameList { get; } }
    public interface IORReportData : IQBBase { IDataRow DataRow { get; } }
    public interface IORReportDataList : IQBBase { int Count { get; } IORReportData GetAt(int index); }
    public interface IORReportPeriod : IQBBase { IReportPeriod ReportPeriod { get; } }
    public interface IORSalesTaxLineRet : IQBBase { IQBAmountType Amount { get; } }
    public interface IORTransferTxnQuery : IQBBase { ITransferTxnFilter TransferTxnFilter { get; } }
    public partial interface IORTxnNoAccountQuery { ITxnFilterNoAccount TxnFilterNoAccount { get; } }
    public partial interface IORTxnQuery { IBSTRList TxnIDList { get; } IQBStringType Type { get; } }
    public interface IORValueAdjustment : IQBBase {  }
    public interface IORVendorListQuery : IQBBase
    {
        IVendorListFilter VendorListFilter { get; }
        IBSTRList FullNameList { get; }
    }
    public partial interface IOtherNameMod : IQBBase
    {
        IQBIDType ListID { get; }
        IQBStringType Email { get; }
        IQBStringType Contact { get; }
        IAddress OtherNameAddress { get; }
        IQBStringType AltPhone { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType EditSequence { get; }
    }
    public interface IOtherNameQuery : IQBBase
    {
        IORListQuery ORListQuery { get; }
        IBSTRList OwnerIDList { get; }
        IBSTRList IncludeRetElementList { get; }
    }
    public interface IOtherNameRet : IQBBase
    {
        IQBStringType EditSequence { get; }
        IQBStringType Name { get; }
        IQBStringType AccountNumber { get; }
        IQBIDType ListID { get; }
        IQBDateTimeType TimeModified { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBStringType Email { get; }
        IQBStringType Contact { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType AltPhone { get; }
        IAddress OtherNameAddress { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBStringType Mobile { get; }
    }
    public interface IOtherNameRetList : IQBBase { IOtherNameRet GetAt(int index); int Count { get; } }
    public interface IPaymentLine : IQBBase { IQBIDType PaymentTxnID { get; } }
    public interface IPaymentMethodQuery : IQBBase {  }
    public interface IPaymentMethodRet : IQBBase
    {
        IQBENPaymentMethodTypeType PaymentMethodType { get; }
        IQBStringType Name { get; }
        IQBStringType EditSequence { get; }
    }
    public interface IPaymentMethodRetList : IQBBase { IPaymentMethodRet GetAt(int index); int Count { get; } }
    public interface IPayrollItemWageQuery : IQBBase { IORListQuery ORListQuery { get; } }
    public interface IPayrollItemWageRet : IQBBase { IQBStringType Name { get; } IQBStringType EditSequence { get; } }
    public interface IPayrollItemWageRetList : IQBBase { IPayrollItemWageRet GetAt(int index); int Count { get; } }
    public interface IPrefillAccountRef : IQBBase { IQBStringType FullName { get; } }
    /// <summary>
    /// As with the column title list, Count is left out here although the SDK's list has it, so
    /// only GetAt is available.
    /// </summary>
    public interface IPrefillAccountRefList : IQBBase { IPrefillAccountRef GetAt(int index); }
    public partial interface IPurchaseOrderLineAdd : IQBBase {  }
    public interface IPurchaseOrderLineGroupAdd : IQBBase {  }
    public interface IQBENAccountTypeType : IQBBase
    {
        ENAccountType GetValue();
        void SetValue(ENAccountType val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENActiveStatusType : IQBBase
    {
        ENActiveStatus GetValue();
        void SetValue(ENActiveStatus val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENBillableStatusType : IQBBase
    {
        ENBillableStatus GetValue();
        void SetValue(ENBillableStatus val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENClearedStatusType : IQBBase
    {
        ENClearedStatus GetValue();
        void SetValue(ENClearedStatus val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENDataExtTypeType : IQBBase
    {
        ENDataExtType GetValue();
        void SetValue(ENDataExtType val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENGeneralDetailReportTypeType : IQBBase
    {
        ENGeneralDetailReportType GetValue();
        void SetValue(ENGeneralDetailReportType val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENJobStatusType : IQBBase
    {
        ENJobStatus GetValue();
        void SetValue(ENJobStatus val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENListDataExtTypeType : IQBBase
    {
        ENListDataExtType GetValue();
        void SetValue(ENListDataExtType val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENMatchCriterionType : IQBBase
    {
        ENMatchCriterion GetValue();
        void SetValue(ENMatchCriterion val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENPaidStatusType : IQBBase
    {
        ENPaidStatus GetValue();
        void SetValue(ENPaidStatus val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENPaymentMethodTypeType : IQBBase
    {
        ENPaymentMethodType GetValue();
        void SetValue(ENPaymentMethodType val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENReportBasisType : IQBBase
    {
        ENReportBasis GetValue();
        void SetValue(ENReportBasis val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IQBENTxnTypeType : IQBBase
    {
        ENTxnType GetValue();
        void SetValue(ENTxnType val);
        string GetAsString();
        void SetAsString(string val);
        bool IsSet();
        bool IsEmpty();
    }
    public interface IReceivePaymentAdd : IQBBase
    {
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
        IQBAmountType TotalAmount { get; }
        IQBStringType Memo { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef PaymentMethodRef { get; }
        IORApplyPayment ORApplyPayment { get; }
        IQBBaseRef ARAccountRef { get; }
        IQBBaseRef DepositToAccountRef { get; }
    }
    public interface IReceivePaymentMod : IQBBase
    {
        IQBStringType EditSequence { get; }
        IQBIDType TxnID { get; }
        IQBBaseRef CustomerRef { get; }
        IQBAmountType TotalAmount { get; }
        IQBStringType Memo { get; }
        IAppliedToTxnModList AppliedToTxnModList { get; }
    }
    public interface IReceivePaymentQuery : IQBBase
    {
        IQBBoolType IncludeLineItems { get; }
        IBSTRList IncludeRetElementList { get; }
        IORTxnQuery ORTxnQuery { get; }
    }
    public interface IReceivePaymentRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBBaseRef CustomerRef { get; }
        IQBAmountType TotalAmount { get; }
        IQBDateType TxnDate { get; }
        IQBBaseRef DepositToAccountRef { get; }
        IQBStringType EditSequence { get; }
        IAppliedToTxnRetList AppliedToTxnRetList { get; }
        IQBStringType RefNumber { get; }
    }
    public interface IReceivePaymentRetList : IQBBase { IReceivePaymentRet GetAt(int index); int Count { get; } }
    public interface IReceivePaymentToDepositQuery : IQBBase {  }
    public interface IReceivePaymentToDepositRet : IQBBase
    {
        IQBBaseRef CustomerRef { get; }
        IQBAmountType Amount { get; }
        IQBIDType TxnID { get; }
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
        IQBENTxnTypeType TxnType { get; }
    }
    public interface IReceivePaymentToDepositRetList : IQBBase
    {
        IReceivePaymentToDepositRet GetAt(int index);
        int Count { get; }
    }
    public interface IRefNumberFilter : IQBBase
    {
        IQBENMatchCriterionType MatchCriterion { get; }
        IQBStringType RefNumber { get; }
    }
    public interface IReportAccountFilter : IQBBase { IORReportAccountFilter ORReportAccountFilter { get; } }
    public interface IReportEntityFilter : IQBBase { IORReportEntityFilter ORReportEntityFilter { get; } }
    public interface IReportData : IQBBase { IORReportDataList ORReportDataList { get; } }
    public interface IReportPeriod : IQBBase { IQBDateType FromReportDate { get; } IQBDateType ToReportDate { get; } }
    public interface IReportRet : IQBBase
    {
        IQBStringType ReportTitle { get; }
        IQBStringType ReportSubtitle { get; }
        IQBENReportBasisType ReportBasis { get; }
        IQBIntType NumRows { get; }
        IQBIntType NumColumns { get; }
        IQBIntType NumColTitleRows { get; }
        IColDescList ColDescList { get; }
        IReportData ReportData { get; }
    }
    public interface IReportTxnTypeFilter : IQBBase { IENTxnTypeFilterList TxnTypeFilterList { get; } }
    public interface ISalesAndPurchase : IQBBase { IQBPriceType SalesPrice { get; } }
    public interface ISalesAndPurchaseMod : IQBBase {  }
    public interface ISalesOrPurchase : IQBBase
    {
        IQBBaseRef AccountRef { get; }
        IORPrice ORPrice { get; }
        IQBStringType Desc { get; }
    }
    public interface ISalesOrPurchaseMod : IQBBase {  }
    public interface ISalesOrderAdd : IQBBase
    {
        IQBBaseRef CustomerRef { get; }
        IQBDateType DueDate { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType PONumber { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IAddress ShipAddress { get; }
        IAddress BillAddress { get; }
        IQBDateType ShipDate { get; }
        IORSalesOrderLineAddList ORSalesOrderLineAddList { get; }
    }
    public interface ISalesOrderLineAdd : IQBBase
    {
        IQBBaseRef ItemRef { get; }
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBQuanType Quantity { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
    }
    public interface ISalesOrderLineGroupAdd : IQBBase {  }
    public interface ISalesOrderQuery : IQBBase
    {
        IQBBoolType IncludeLineItems { get; }
        IQBBoolType IncludeLinkedTxns { get; }
        IORTxnNoAccountQuery ORTxnNoAccountQuery { get; }
    }
    public interface ISalesOrderRet : IQBBase
    {
        IQBIDType TxnID { get; }
        IQBDateType TxnDate { get; }
        IQBStringType PONumber { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType RefNumber { get; }
        IQBDateType DueDate { get; }
        IQBAmountType TotalAmount { get; }
        IQBStringType Memo { get; }
        IQBBaseRef ShipMethodRef { get; }
        IAddress ShipAddress { get; }
    }
    public interface ISalesOrderRetList : IQBBase { ISalesOrderRet GetAt(int index); int Count { get; } }
    public interface ISalesReceiptAdd : IQBBase
    {
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef DepositToAccountRef { get; }
        IQBDateType DueDate { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBBaseRef PaymentMethodRef { get; }
        IAddress ShipAddress { get; }
        IAddress BillAddress { get; }
        IORSalesReceiptLineAddList ORSalesReceiptLineAddList { get; }
    }
    public interface ISalesReceiptLineAdd : IQBBase
    {
        IQBBaseRef ItemRef { get; }
        IQBAmountType Amount { get; }
        IORRatePriceLevel ORRatePriceLevel { get; }
        IQBQuanType Quantity { get; }
        IQBBaseRef OverrideItemAccountRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType Desc { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
    }
    public interface ISalesReceiptLineGroupAdd : IQBBase
    {
        IQBBaseRef ItemGroupRef { get; }
        IQBQuanType Quantity { get; }
        IQBStringType Desc { get; }
    }
    public interface ISalesReceiptQuery : IQBBase { IORTxnQuery ORTxnQuery { get; } }
    public partial interface ISalesReceiptRet
    {
        IQBBaseRef DepositToAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBDateType DueDate { get; }
        IQBAmountType TotalAmount { get; }
        IQBBaseRef PaymentMethodRef { get; }
        IQBStringType Memo { get; }
        IQBBaseRef ShipMethodRef { get; }
    }
    public interface ISalesReceiptRetList : IQBBase { ISalesReceiptRet GetAt(int index); int Count { get; } }
    public interface IShippingLineRet : IQBBase { IORSalesTaxLineRet ORSalesTaxLineRet { get; } }
    public interface ITimeTrackingAdd : IQBBase
    {
        IQBBaseRef EntityRef { get; }
        IQBBaseRef PayrollItemWageRef { get; }
        IQBTimeIntervalType Duration { get; }
        IQBDateType TxnDate { get; }
        IQBBaseRef CustomerRef { get; }
        IQBENBillableStatusType BillableStatus { get; }
        IQBBaseRef ItemServiceRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType Notes { get; }
    }
    public interface ITransferQuery : IQBBase { IORTransferTxnQuery ORTransferTxnQuery { get; } }
    public interface ITransferRet : IQBBase
    {
        IQBBaseRef TransferFromAccountRef { get; }
        IQBBaseRef TransferToAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBIntType TxnNumber { get; }
        IQBIDType TxnID { get; }
        IQBAmountType Amount { get; }
    }
    public interface ITransferRetList : IQBBase { ITransferRet GetAt(int index); int Count { get; } }
    public interface ITransferTxnFilter : IQBBase { IORDateRangeFilter ORDateRangeFilter { get; } }
    public partial interface ITxnFilter
    {
        IAccountFilter AccountFilter { get; }
        IEntityFilter EntityFilter { get; }
        IORRefNumberFilter ORRefNumberFilter { get; }
    }
    public interface ITxnFilterNoAccount : IQBBase
    {
        IEntityFilter EntityFilter { get; }
        IORRefNumberFilter ORRefNumberFilter { get; }
        IORDateRangeFilter ORDateRangeFilter { get; }
    }
    public interface IVendorAdd : IQBBase
    {
        IQBStringType Name { get; }
        IQBStringType CompanyName { get; }
        IQBStringType AccountNumber { get; }
        IQBStringType Email { get; }
        IQBStringType Phone { get; }
        IQBStringType NameOnCheck { get; }
        IQBBaseRef VendorTypeRef { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBBaseRef CurrencyRef { get; }
        IAddress VendorAddress { get; }
        IQBStringType Contact { get; }
        IQBStringType VendorTaxIdent { get; }
    }
    public partial interface IVendorCreditAdd : IQBBase
    {
        IQBBaseRef VendorRef { get; }
        IQBBaseRef APAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBBaseRef TermsRef { get; }
        IExpenseLineAddList ExpenseLineAddList { get; }
    }
    public interface IVendorCreditQuery : IQBBase { IORTxnQuery ORTxnQuery { get; } }
    public partial interface IVendorCreditRet
    {
        IQBBaseRef VendorRef { get; }
        IQBBaseRef APAccountRef { get; }
        IQBDateType TxnDate { get; }
        IQBStringType Memo { get; }
        IQBStringType RefNumber { get; }
        IQBAmountType CreditAmount { get; }
    }
    public interface IVendorCreditRetList : IQBBase { IVendorCreditRet GetAt(int index); int Count { get; } }
    public interface IVendorListFilter : IQBBase
    {
        IORNameFilter ORNameFilter { get; }
        IQBIntType MaxReturned { get; }
        IQBENActiveStatusType ActiveStatus { get; }
    }
    public partial interface IVendorMod : IQBBase
    {
        IQBIDType ListID { get; }
        IQBStringType Email { get; }
        IQBStringType Contact { get; }
        IQBStringType AltPhone { get; }
        IAddress VendorAddress { get; }
        IQBStringType VendorTaxIdent { get; }
        IQBStringType NameOnCheck { get; }
        IQBBaseRef VendorTypeRef { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType CompanyName { get; }
        IQBStringType EditSequence { get; }
    }
    public interface IVendorQuery : IQBBase
    {
        IBSTRList IncludeRetElementList { get; }
        IBSTRList OwnerIDList { get; }
        IORVendorListQuery ORVendorListQuery { get; }
    }
    public partial interface IVendorRet
    {
        IQBStringType AccountNumber { get; }
        IQBStringType Name { get; }
        IPrefillAccountRefList PrefillAccountRefList { get; }
        IQBStringType Email { get; }
        IQBStringType Contact { get; }
        IAddress VendorAddress { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBDateTimeType TimeModified { get; }
        IQBDateTimeType TimeCreated { get; }
        IQBStringType Phone { get; }
        IQBStringType CompanyName { get; }
        IQBStringType AltPhone { get; }
        IQBStringType NameOnCheck { get; }
        IQBStringType FirstName { get; }
        IQBStringType LastName { get; }
        IQBStringType Mobile { get; }
    }
    public interface IVendorRetList : IQBBase { IVendorRet GetAt(int index); int Count { get; } }
}
