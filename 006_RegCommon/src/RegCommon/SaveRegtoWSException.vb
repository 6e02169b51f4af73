Namespace RegCommon
    ''' <summary>
    ''' Raised when a call to the registration web service fails; carries the failure's message.
    ''' </summary>
    Public Class SaveRegtoWSException
        Inherits System.Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class
End Namespace
