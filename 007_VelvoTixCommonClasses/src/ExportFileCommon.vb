''' <summary>
''' Has no members, so instances carry no data or behavior.
''' </summary>
Public Class ExportFileCommon

End Class
