''' <summary>
''' Defines an application exception whose fixed message reports an empty QIF file.
''' </summary>
Module BankAcctExceptions
    Public Class EmptyQIFFileException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New("QIF File is empty.")
        End Sub
    End Class
End Module
