Namespace CommonStructs
''' <summary>
''' Registration details for a business; isValidRegConfig rejects the record when BusinessName,
''' either contact name, Email or PhoneNbr is Nothing.
''' </summary>
Public Structure BusinessRegInfo
    Dim BusinessName As String
    Dim ContactFirstName As String
    Dim ContactLastName As String
    Dim ContactSuffix As String
    Dim ContactTitle As String
    Dim BusinessType As String
    Dim PhoneNbr As String
    Dim PhoneExt As String
    Dim Email As String
    Dim SoftwareVersion As String
    Dim SoftwareYear As String
End Structure
End Namespace
