' Keeps a per-application connection ticket and installation ID under a current-user registry key,
' with calls to save, read back and delete them. Saving stores the ticket as one byte per
' character, and reading widens each byte back to a character, so a saved value reads back
' unchanged. Reading leaves both ByRef outputs untouched when the key or ticket value is absent.
Imports System.Text
Imports Microsoft.Win32

Public Class Common

    Public Shared log As log4net.ILog = log4net.LogManager.GetLogger("ClassLibrary")

    Enum AttendedMode
        Unattended = 0 ' not being monitored
        Attended = 1
    End Enum
#Region " QBOE Registry "

    Public Shared Sub RetrieveQBOERegistry(ByVal appname As String, ByRef connectiontkt As String, ByRef connectionid As String)
        Dim HKU As RegistryKey = Registry.Users
        Dim objKey As RegistryKey
        Dim subkey As String
        subkey = "Software\\Intuit\\QBOEQBXMLRP\\" & appname & "\\"

        Dim HKCU As RegistryKey = Registry.CurrentUser
        objKey = HKCU.OpenSubKey(subkey, False)

        If objKey Is Nothing Then
            Return
        End If

        Dim vals() As Byte
        Dim asciiEnc As New ASCIIEncoding()
        ' TryCast yields Nothing if ConnTkt holds something other than a byte array, such as a
        ' string, so that case counts as absent.
        vals = TryCast(objKey.GetValue("ConnTkt", Nothing), Byte())
        If vals Is Nothing Then
            objKey.Close()
            Return
        End If
        Dim chars(vals.Length - 1) As Char

        For i As Integer = 0 To chars.Length - 1
            ' Reverses the save encoding, for example byte 65 becomes "A".
            chars(i) = ChrW(vals(i))
        Next
        connectiontkt = New String(chars)
        ' If InstallationID is missing, the default 0 is converted to the string "0".
        connectionid = objKey.GetValue("InstallationID", 0)

        objKey.Close()

    End Sub


    Public Shared Sub SetQBOERegistry(ByVal appname As String, ByVal connectiontkt As String, ByVal connectionid As String)
        Dim HKU As RegistryKey = Registry.Users
        Dim objKey As RegistryKey
        Dim textEncoding As Encoding = Encoding.GetEncoding("utf-32")

        Dim subkey As String
        subkey = "Software\\Intuit\\QBOEQBXMLRP\\" & appname & "\\"

        Dim HKCU As RegistryKey = Registry.CurrentUser
        ' CreateSubKey opens the subkey for appname for writing, creating it if it does not exist.
        objKey = HKCU.CreateSubKey(subkey)

        Dim chars(connectiontkt.Length - 1) As Byte
        For index = 0 To connectiontkt.Length - 1
            ' Each UTF-16 code unit becomes one byte, so any character above 255 makes CByte throw
            ' an OverflowException before anything is written.
            chars(index) = CByte(AscW(connectiontkt.ToCharArray()(index)))
        Next

        If Not (objKey Is Nothing) Then
            objKey.SetValue("ConnTkt", chars)
            objKey.SetValue("InstallationID", connectionid)
            objKey.Close()
        End If

    End Sub


    Public Shared Sub ClearQBOERegistry(ByVal appname As String)
        Dim HKU As RegistryKey = Registry.Users
        Dim objKey As RegistryKey
        Dim textEncoding As Encoding = Encoding.GetEncoding("utf-32")

        Dim subkey As String
        subkey = "Software\\Intuit\\QBOEQBXMLRP\\"

        Try
            Dim HKCU As RegistryKey = Registry.CurrentUser
            objKey = HKCU.OpenSubKey(subkey, True)

            If Not (objKey Is Nothing) Then
                Try
                    ' DeleteSubKey throws if the subkey is missing or has child keys, and the
                    ' outer Catch swallows that.
                    objKey.DeleteSubKey(appname)
                Finally
                    objKey.Close()
                End Try
            End If

        Catch ex As Exception
            Dim s As String = ex.Message
        End Try
    End Sub

#End Region

End Class
