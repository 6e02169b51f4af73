Imports System.Text.RegularExpressions

Namespace ValidationRoutines
Public Module DataEntryRoutines

    Public Function IsValidEmailAddr(strIn As String) As Boolean
        ' Return True if strIn is in valid email format.
        Return Regex.IsMatch(strIn, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,}|[0-9]{1,3})(\]?)$")
    End Function

    ''' <summary>
    ''' Reformats strIn in place when valid: "555.123.4567" strips to "5551234567" and becomes
    ''' "(555) 123-4567"; any other digit count, such as 11, restores the original text and returns
    ''' False.
    ''' </summary>
    Public Function IsValidPhoneNbr(ByRef strIn As String) As Boolean
        ' Return True if strIn is in valid phone number format
        Dim strTemp As String

        strTemp = strIn
        strIn = Regex.Replace(strIn, "[^0-9]", "")
        If strIn.Length <> 10 Then
            strIn = strTemp
            Return False
        End If

        strIn = "(" & strIn.Substring(0, 3) & ") " & strIn.Substring(3, 3) & "-" & strIn.Substring(6, 4)
        Return True
    End Function

    ''' <summary>
    ''' Valid only when exactly five digits; "1234" fails the length test and "1234a" fails the
    ''' pattern, while Nothing throws on Length.
    ''' </summary>
    Public Function IsValidZip(iStr As String) As Boolean
        If iStr.Length <> 5 Then
            Return False
        Else : Return Regex.IsMatch(iStr, "^[0-9]{5}$")
        End If
    End Function

    ''' <summary>
    ''' Exact, case-sensitive match against the two accepted names; any other string, including
    ''' different casing, returns False.
    ''' </summary>
    Public Function IsValidAcctImpAppID(ByVal iAppID As String) As Boolean
        If iAppID.Equals("eZ Account Import") Then
            Return True
        ElseIf iAppID.Equals("eZ Credit Card Import") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks only for Nothing, so empty strings pass; on success oErrorMsg is left unchanged.
    ''' </summary>
    Public Function isValidRegConfig(ByVal iBusRegInfo As CommonStructs.BusinessRegInfo, ByRef oErrorMsg As String) As Boolean

        Dim blnRetVal As Boolean = False
        Dim strErrorStr As String = ""

        If iBusRegInfo.BusinessName Is Nothing Then
            ' Each message is put in front of the earlier ones, so with first name and email both
            ' missing the result reads the email message, then the first-name message, each ending
            ' in vbCr.
            strErrorStr = "Business name is required." & vbCr & strErrorStr
            blnRetVal = True
        End If
        If iBusRegInfo.ContactFirstName Is Nothing Then
            strErrorStr = "Contact's first name is required." & vbCr & strErrorStr
            blnRetVal = True
        End If
        If iBusRegInfo.ContactLastName Is Nothing Then
            strErrorStr = "Contact's last name is required." & vbCr & strErrorStr
            blnRetVal = True
        End If
        If iBusRegInfo.Email Is Nothing Then
            strErrorStr = "Contact's email address is required." & vbCr & strErrorStr
            blnRetVal = True
        End If
        If iBusRegInfo.PhoneNbr Is Nothing Then
            strErrorStr = "Contact's Phone Number is required." & vbCr & strErrorStr
            blnRetVal = True
        End If

        ' blnRetVal here means an error was found, so the function returns its opposite.
        If blnRetVal = True Then
            oErrorMsg = strErrorStr
            Return False
        End If

        Return True


    End Function
End Module
End Namespace
