' Defines the enumerations shared by the accounting code for account kinds, importable data kinds,
' supported software, item kinds, clearing states, line kinds and quick-add targets. Most members
' carry attributes: ListDescription gives a readable label, FileAbbreviation gives a short code
' and IsVisible gives a flag, while ItemType and LineType use the standard Description attribute
' instead. No member sets an explicit value, so each enum's underlying numbers run from 0 in
' declaration order.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace AcctSoftCommon

''' <summary>
''' Under declaration order Bank is 2 and OtherIncome is 15, and inserting or reordering members
''' shifts every later value wherever these are stored or compared as integers.
''' </summary>
Public Enum AccountTypes
    <ListDescription("Accounts Payable")> AccountsPayable        '' Payable to someone else
    <ListDescription("Accounts Receivable")> AccountsReceivable
    <ListDescription("Bank")> Bank
    <ListDescription("Credit Card")> CreditCard
    <ListDescription("Cost of Goods Sold")> CostofGoodsSold
    <ListDescription("Equity")> Equity
    <ListDescription("Expense")> Expense
    <ListDescription("Fixed Asset")> FixedAsset
    <ListDescription("Income")> Income
    <ListDescription("Long Term Liability")> LongTermLiability
    <ListDescription("Non Posting")> NonPosting
    <ListDescription("Other Asset")> OtherAsset
    <ListDescription("Other Current Asset")> OtherCurrentAsset
    <ListDescription("Other Current Liability")> OtherCurrentLiability
    <ListDescription("Other Expense")> OtherExpense
    <ListDescription("Other Income")> OtherIncome
End Enum

''' <summary>
''' Every FileAbbreviation here differs from all the others, but several labels repeat, such as
''' "Customer" for both Customer and Customers and "Line Item" for both ExpenseLine and ItemLine, so
''' a label alone cannot tell members apart while the abbreviation can.
''' </summary>
Public Enum AccountingDataTypes
    <ListDescription("Account"), FileAbbreviation("ac"), IsVisible(True)> Account
    <ListDescription("Bank (Checks / Deposits)"), FileAbbreviation("ba"), IsVisible(True)> BankImport
    <ListDescription("Bill / Vendor Credit"), FileAbbreviation("bill"), IsVisible(True)> BillImport
    <ListDescription("Bill Payment"), FileAbbreviation("bp"), IsVisible(True)> BillPayment
    <ListDescription("Credit Card (Charges / Payments)"), FileAbbreviation("cc"), IsVisible(True)> CreditCardImport
    <ListDescription("Customer"), FileAbbreviation("cu"), IsVisible(True)> Customer
    ''' <summary>
    ''' Apart from the members from BankAccount to the end, only DepositLine, ExpenseLine, GroupLine
    ''' and ItemLine are flagged IsVisible(False), and every other member is True.
    ''' </summary>
    <ListDescription("Deposit Line"), FileAbbreviation("dl"), IsVisible(False)> DepositLine
    <ListDescription("Employee"), FileAbbreviation("em"), IsVisible(True)> Employee
    <ListDescription("Invoice"), FileAbbreviation("inv"), IsVisible(True)> Invoice
    <ListDescription("Line Item"), FileAbbreviation("el"), IsVisible(False)> ExpenseLine
    <ListDescription("Group Item"), FileAbbreviation("gp"), IsVisible(False)> GroupLine
    <ListDescription("Item-Inventory"), FileAbbreviation("ii"), IsVisible(True)> ItemInventory
    <ListDescription("Inventory Adjustment"), FileAbbreviation("ia"), IsVisible(True)> InventoryAdjustment
    <ListDescription("Item-NonInventory"), FileAbbreviation("in"), IsVisible(True)> ItemNonInventory
    <ListDescription("Item-Service"), FileAbbreviation("is"), IsVisible(True)> ItemService
    <ListDescription("Item-SalesTax"), FileAbbreviation("st"), IsVisible(True)> ItemSalesTax
    <ListDescription("Journal Entry"), FileAbbreviation("je"), IsVisible(True)> JournalEntry
    <ListDescription("Line Item"), FileAbbreviation("li"), IsVisible(False)> ItemLine
    <ListDescription("Other Name"), FileAbbreviation("on"), IsVisible(True)> OtherName
    <ListDescription("Purchase Order"), FileAbbreviation("po"), IsVisible(True)> PurchaseOrder
    <ListDescription("Receive Payment"), FileAbbreviation("rp"), IsVisible(True)> RecievePayment
    <ListDescription("Sales Receipt"), FileAbbreviation("sr"), IsVisible(True)> SalesReceipt
    <ListDescription("Sales Order"), FileAbbreviation("so"), IsVisible(True)> SalesOrder
    <ListDescription("Timesheet"), FileAbbreviation("ts"), IsVisible(True)> Timesheet
    <ListDescription("Vendor"), FileAbbreviation("ve"), IsVisible(True)> Vendor
    ''' <summary>
    ''' From here to the end every member is IsVisible(False), and several reuse an earlier label
    ''' with a different abbreviation, such as Vendors ("ven") beside Vendor ("ve").
    ''' </summary>
    <ListDescription("Bank Account"), FileAbbreviation("bk"), IsVisible(False)> BankAccount
    <ListDescription("Credit Card"), FileAbbreviation("ccd"), IsVisible(False)> CreditCard
    <ListDescription("Payee"), FileAbbreviation("py"), IsVisible(False)> Payee
    <ListDescription("Customer"), FileAbbreviation("cus"), IsVisible(False)> Customers
    <ListDescription("Vendor"), FileAbbreviation("ven"), IsVisible(False)> Vendors
    <ListDescription("Employee"), FileAbbreviation("emp"), IsVisible(False)> Employees
    <ListDescription("Other Name"), FileAbbreviation("onm"), IsVisible(False)> OtherNames
    <ListDescription("Item"), FileAbbreviation("it"), IsVisible(False)> Item
    <ListDescription("Item"), FileAbbreviation("its"), IsVisible(False)> Items
    <ListDescription("Invoice Line"), FileAbbreviation("il"), IsVisible(False)> InvoiceLine
    <ListDescription("Purchase Order Line"), FileAbbreviation("pol"), IsVisible(False)> PurchaseOrderLine
    <ListDescription("Bill / Vendor Credit"), FileAbbreviation("bcc"), IsVisible(False)> BillsChecksCardChgs
    <ListDescription("Expense Line"), FileAbbreviation("bel"), IsVisible(False)> BillItemLinesCardChgs
    <ListDescription("Item Line"), FileAbbreviation("bil"), IsVisible(False)> BillItemLinesCardChgsNoLinks
End Enum

''' <summary>
''' Unlike AccountingDataTypes it has no FileAbbreviation, and QuickBooksDesktop is 0 while
''' QuickBooksOnline is 1.
''' </summary>
Public Enum AccountingSoftwareTypes
    <ListDescription("QuickBooks Desktop"), IsVisible(True)> QuickBooksDesktop
    <ListDescription("QuickBooks Online"), IsVisible(True)> QuickBooksOnline
End Enum

''' <summary>
''' Labels come from the standard Description attribute rather than ListDescription, and values run
''' from ItemDiscount at 0 to ItemSubtotal at 11.
''' </summary>
Public Enum ItemType
    <Description("Item-Discount")> ItemDiscount
    <Description("Item-Fixed Asset")> ItemFixedAsset
    <Description("Item-Group")> ItemGroup
    <Description("Item-Inventory")> ItemInventory
    <Description("Item-NonInventory")> ItemNonInventory
    <Description("Item-Other Charge")> ItemOtherCharge
    <Description("Item-Payment")> ItemPayment
    <Description("Item-Receipt")> ItemReceipt
    <Description("Item-Sales Tax")> ItemSalesTax
    <Description("Item-Sales Tax Group")> ItemSalesTaxGroup
    <Description("Item-Service")> ItemService
    <Description("Item-Subtotal")> ItemSubtotal
End Enum

''' <summary>
''' Carries no attributes, and NonCleared is 0, which is also the value of an unset ClearStatus
''' field, then Pending 1, Cleared 2 and UpdateTransaction 3.
''' </summary>
Public Enum ClearStatus
    NonCleared
    Pending
    Cleared
    UpdateTransaction
End Enum

''' <summary>
''' Expense is 0, Item is 1 and Group is 2, and their labels come through Description as in
''' ItemType.
''' </summary>
Public Enum LineType
    <Description("Expense Line")> Expense
    <Description("Item Line")> Item
    <Description("Group Line")> Group
End Enum

''' <summary>
''' Vendor is 0, so an unset QuickAddTypes value reads as Vendor.
''' </summary>
Public Enum QuickAddTypes
    Vendor
    Customer
End Enum

End Namespace
