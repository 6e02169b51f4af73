Public Structure Address
    Dim Addr1 As String
    Dim Addr2 As String
    Dim City As String
    Dim State As String
    Dim Zip As String
    Dim Zip4 As String
    Dim Country As String

    ''' <summary>
    ''' Sets the six parts in one call, in the order the registration service's address holds
    ''' them. Country is left as it was.
    ''' </summary>
    Public Sub SetFullAddress(ByVal iAddr1 As String, ByVal iAddr2 As String, ByVal iCity As String,
                              ByVal iState As String, ByVal iZip As String, ByVal iZip4 As String)
        Addr1 = iAddr1
        Addr2 = iAddr2
        City = iCity
        State = iState
        Zip = iZip
        Zip4 = iZip4
    End Sub
End Structure
