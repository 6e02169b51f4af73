Namespace CommonStructs
''' <summary>
''' Pairs a menu's display name with its integer identifier.
''' </summary>
Public Structure QBSubMenuStruct
    Dim menuName As String
    Dim menuID As Integer
End Structure

End Namespace
