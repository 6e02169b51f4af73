Namespace CommonStructs
Public Enum RegistrationType
    ezAcctImport = 0
    ezCCImport = 1
    ezBillPayment = 2
End Enum
Public Enum lRegisterStatus
    Registered = 0
    Incomplete = 1
    Demo = 2
End Enum

Public Enum ImportType
    CreditCard = 0
    BankAccount = 1
    Payment = 2
    CSV = 3
    XLS = 4
    Invoice = 5
    SalesReceipt = 6
    ''' <summary>
    ''' BankAcct takes BankAccount's value 1, so the two names compare equal and cannot be told
    ''' apart once stored.
    ''' </summary>
    BankAcct = BankAccount
    CashCheck = 7
    Generic = 8
End Enum

End Namespace
