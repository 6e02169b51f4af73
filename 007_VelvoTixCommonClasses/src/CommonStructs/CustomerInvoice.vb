Namespace CommonStructs
''' <summary>
''' One customer invoice with balance and applied amounts; TxnList is an ArrayList reference, so
''' copies of the structure share one list.
''' </summary>
Public Structure CustomerInvoice
    Dim Customer As String
    Dim DueDate As Date
    Dim BalAmt As Decimal
    Dim AppliedAmt As Decimal
    Dim RefNumber As String
    Dim PONumber As String
    Dim TxnDate As Date
    Dim ARAccount As String
    Dim TxnType As String
    Dim TxnID As String
    Dim ClassRef As String
    Dim CustomerRef As String
    Dim TxnList As ArrayList
End Structure
End Namespace
