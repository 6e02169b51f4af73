' Declares the exceptions raised when the link to the accounting software fails or its data is
' rejected. Each one is an ApplicationException whose message is fixed in its constructor, so
' callers can catch it by type and show Message as is. Only GeneralAcctSoftException,
' ConnectionFailure and InvalidBankTransactionException take caller text.
Namespace AcctSoftCommon

Public Class AcctNotRunningException
    Inherits ApplicationException

    Public Sub New()
        MyBase.New("Please be sure QuickBooks is running and a company file is opened.")
    End Sub

End Class

Public Class NoCompanyFileException
    Inherits ApplicationException

    Public Sub New()
        MyBase.New("Software requires company file to be opened.")
    End Sub

End Class

Public Class SingleUserException
    Inherits ApplicationException

    Public Sub New()
        MyBase.New("Accounting Software is locked by another user.")
    End Sub

End Class

Public Class GeneralAcctSoftException
    Inherits ApplicationException

    Public Sub New(ByVal iErrMsg As String)
        MyBase.New(iErrMsg)
    End Sub
End Class

Public Class InvalidBankAccountException
    Inherits ApplicationException

    Public Sub New()
        MyBase.New("Bank account does not exist in Company File.")
    End Sub
End Class

Public Class InvalidAcctSoftVersion
    Inherits ApplicationException

    Public Sub New()
        MyBase.New("This application does not support your version of the accounting software.")
    End Sub
End Class

Public Class ConnectionFailure
    Inherits ApplicationException

    Public Sub New()
        MyBase.New("Connecting to Accounting Software Failed.")
    End Sub

    ''' <summary>
    ''' Appends msg after a colon and a space, so New("timeout") gives "Connecting to Accounting
    ''' Software Failed: timeout".
    ''' </summary>
    Public Sub New(ByVal msg As String)
        MyBase.New("Connecting to Accounting Software Failed: " & msg)
    End Sub

End Class
Public Class InvalidBankTransactionException
    Inherits ApplicationException

    Public Sub New(ByVal msg As String)
        ' msg follows the colon with no space between them, so a caller that wants a gap must
        ' start msg with one.
        MyBase.New("The transaction is missing or has invalidate data:" & msg)
    End Sub
End Class


End Namespace
