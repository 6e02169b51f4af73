Namespace CommonStructs

''' <summary>
''' One payment with its transaction ID, date, amount, number, type, name and method.
''' </summary>
Public Structure PaymentItem
    Dim TXNID As String
    Dim TXNDate As Date
    Dim Amount As Decimal
    Dim No As String
    Dim PIType As String
    Dim Name As String
    Dim PaymentMethod As String
End Structure

End Namespace
