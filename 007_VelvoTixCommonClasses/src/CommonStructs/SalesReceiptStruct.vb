Namespace CommonStructs
''' <summary>
''' A sales receipt; shipping and sales tax are nested structures copied by value, while ItemList is
''' an ArrayList reference shared between copies.
''' </summary>
Public Structure SalesReceiptStruct
    Dim Customer As String
    Dim TotalAmt As Decimal
    Dim ItemList As ArrayList
    Dim PaymentMethod As String
    Dim PaidBy As String
    Dim ShippingInstruction As ShippingStruct
    Dim SalesTax As SalesTaxStruct
    Dim RefNumber As String
    Dim AcctName As String
    Dim TxnDate As Date
    Dim TXNID As String
    Dim Memo As String

End Structure
End Namespace
