Module BankAcctExceptions
    ''' <summary>
    ''' Message is fixed; the missing account's name is not carried.
    ''' </summary>
    Public Class InvalidAccountException
            Inherits ApplicationException
        Public Sub New()
            MyBase.New("QuickBooks(SM) Account does not exist.")
        End Sub
    End Class
    ''' <summary>
    ''' Signals an empty QIF export file.
    ''' </summary>
    Public Class EmptyQIFFileException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New("QIF File is empty.")
        End Sub
    End Class
End Module
