Namespace CommonStructs
''' <summary>
''' One product line with its item number, total amount, currency and transaction ID.
''' </summary>
Public Structure SalesItem
    Dim ProductName As String
    Dim ProductItmNbr As String
    Dim TotalAmt As Decimal
    Dim Nbr As Integer
    Dim currencyType As String

    Dim TXNID As String
End Structure

End Namespace
