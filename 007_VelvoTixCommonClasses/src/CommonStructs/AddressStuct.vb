Namespace CommonStructs
Public Structure AddressStuct
    Dim Addr1 As String
    Dim Addr2 As String
    Dim City As String
    Dim State As String
    Dim Zip As String
    Dim Zip4 As String
    Dim Country As String

End Structure
End Namespace
