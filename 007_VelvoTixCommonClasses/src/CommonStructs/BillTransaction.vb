Namespace CommonStructs
''' <summary>
''' Holds one bill's payee, due date and amount owed plus transaction details; as a structure it is
''' copied on assignment.
''' </summary>
Public Structure BillTransaction
    Dim Payee As String
    Dim DueDate As Date
    Dim AmtDue As Decimal
    Dim RefNumber As String '1
    Dim TxnDate As Date '2
    Dim APAccount As String '3
    Dim TxnType As String '4
    Dim TxnItem As String '5
End Structure
End Namespace
