Namespace CommonStructs

    ''' <summary>
    ''' Outcome of a web request: success flag, message and returned data.
    ''' </summary>
    Public Structure WebRequestStatus
        Dim Successfull As Boolean
        Dim Message As String
        Dim Data As String
    End Structure
End Namespace
