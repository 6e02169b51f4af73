Option Strict On
Option Explicit On
Namespace RegCommon
Public Enum RegStates
    Registered = 0
    Approved
    Denied
End Enum
''' <summary>
''' ClientStatus has the same members in the same order as wsEVRETIX.ClientStatus, so the integer
''' values match: Demo is 0 and Completed is 3.
''' </summary>
Public Enum ClientStatus
    Demo = 0
    Registered
    Incomplete
    Completed
End Enum
Public Enum RegistrationType
    ezAcctImport = 0
    ezBillPayment
    ezCCImport
End Enum
End Namespace
