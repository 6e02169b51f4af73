Namespace CommonStructs

''' <summary>
''' Shipping method and charge, held by value inside SalesReceiptStruct.
''' </summary>
Public Structure ShippingStruct
    Dim ShippingMethod As String
    Dim ShippingAmount As Decimal
    Dim TXNID As String
End Structure

End Namespace
