Namespace CommonStructs
Public Structure BankTransaction
    ''' <summary>
    ''' Declared with Dim inside a Structure, this field is Public.
    ''' </summary>
    Dim TRNID As String

    ''' <summary>
    ''' Sets the ID to an empty string, not Nothing.
    ''' </summary>
    Public Sub ClearBankTran()
        TRNID = String.Empty
    End Sub
End Structure
End Namespace
