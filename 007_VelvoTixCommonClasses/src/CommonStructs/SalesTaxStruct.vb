Namespace CommonStructs
''' <summary>
''' Sales tax amount and account, held by value inside SalesReceiptStruct.
''' </summary>
Public Structure SalesTaxStruct
    Dim SalesTaxAmt As Decimal
    Dim SalesTaxAcct As String
    Dim TXNID As String
End Structure

End Namespace
