Imports System.IO
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Public Class SoftwareKey
    Private EncryptedSoftwareKey As String
    Private _KeyDate As DateTime
    Private _Path As String
    Private _SoftwareKey As String 'THE UNENCRYPTED KEY.  This is what is used world wide
    Public IsUserSpecific As Boolean
    Public ReadOnly Property KeyDate() As DateTime
        Get
            Return _KeyDate
        End Get
    End Property
    ''<summary> The software key, stored de-coded here, is encoded and stored in a key file on the machine
    Public ReadOnly Property SoftwareKey() As String
        Get
            Return _SoftwareKey
        End Get
    End Property
    ''<summary> IsUserSpecific is True if the key is encrypted with the current user's key instead of the machine key.
    Public Sub New(ByVal iAppID As String, ByVal iPath As String, ByVal isuser As Boolean)
        IsUserSpecific = isuser  'Is this software key only for the current user?
        _Path = iPath + "\"
        ReadSoftwareKey(iAppID)
    End Sub
    Public Sub New(ByVal iAppID As String, ByVal iPath As String)
        _Path = iPath + "\"
        ReadSoftwareKey(iAppID)
        IsUserSpecific = False
    End Sub
    Public Sub New()
        IsUserSpecific = False
    End Sub
    Public Sub SetPath(ByVal iPath As String)
        _Path = iPath + "\"
    End Sub
    Public Function GetSoftwareKey() As String
        Return _SoftwareKey
    End Function
    Public Sub SaveSoftwareKey(ByVal iAppID As String, ByVal ikey1 As String, ByVal ikey2 As String, ByVal ikey3 As String, ByVal ikey4 As String)
        'Encrypts the software key and writes it to this machine's key file
        Dim key As String = ""
        key = _Path + iAppID.Replace(" ", "") + "Key.config"
        Dim SoftwareKeyWithDate As String
        'Create or open the file for writing.
        Dim fp As TextWriter = New System.IO.StreamWriter(key)
        Try
            _SoftwareKey = ikey1 + "-" + ikey2 + "-" + ikey3 + "-" + ikey4
            SoftwareKeyWithDate = SoftwareKey + Date.Now.AddDays(14)
            If IsUserSpecific Then
                EncryptedSoftwareKey = DPAPI.Encrypt(DPAPI.KeyType.UserKey, SoftwareKeyWithDate)
            Else
                EncryptedSoftwareKey = DPAPI.Encrypt(SoftwareKeyWithDate)
            End If
            'write software key to file
            fp.Write(EncryptedSoftwareKey)
        Finally
            fp.Close()
        End Try
    End Sub
    Public Sub SaveSoftwareKey(ByVal productname As String)
        'Encrypts the software key and writes it to this machine's key file
        'NOTE:  VerifySubscription runs SaveSoftwareKey if the subscription is active
        Dim key As String = ""
        key = _Path + productname.Replace(" ", "") + "Key.config"
        Dim SoftwareKeyWithDate As String
        'Create or open the file for writing.
        Dim fp As TextWriter = New System.IO.StreamWriter(key)
        Try
            SoftwareKeyWithDate = SoftwareKey + Date.Now.AddDays(14)
            If IsUserSpecific Then
                EncryptedSoftwareKey = DPAPI.Encrypt(DPAPI.KeyType.UserKey, SoftwareKeyWithDate)
            Else
                EncryptedSoftwareKey = DPAPI.Encrypt(SoftwareKeyWithDate)
            End If
            'write software key to file
            fp.Write(EncryptedSoftwareKey)
        Finally
            fp.Close()
        End Try
    End Sub
    Public Function IsValidSoftwareKey(ByVal iAppID) As Boolean
        'Check the software key to see that it's logically sound
        Dim key1 As String
        Dim key2 As String
        Dim key3 As String
        Dim key4 As String
        'Read the four groups of the key
        If SoftwareKey Is Nothing Then
            Return False
        Else
            key1 = SoftwareKey.Substring(0, 4).ToLower
            key2 = SoftwareKey.Substring(5, 4).ToLower
            key3 = SoftwareKey.Substring(10, 4).ToLower
            key4 = SoftwareKey.Substring(15, 4).ToLower
        End If


        If ValidateKeys(iAppID, key1, key2, key3, key4) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function VerifyKeyAndMachine(ByVal fspid As Integer, ByVal businessid As Integer, ByVal productname As String,
                                        ByVal key1 As String, ByVal key2 As String, ByVal key3 As String, ByVal key4 As String) As wsEVRETIX.SubscriptionStatus
        'Note:  This function expects that the subscription status will be returned as active.
        'It does not save the software key.
        Try
            Dim SubscriptionStatus As wsEVRETIX.SubscriptionStatus
            Dim fullkey As String
            Dim encryptedproductname As String

            If Me.IsUserSpecific Then
                encryptedproductname = DPAPI.Encrypt(DPAPI.KeyType.UserKey, productname)
            Else
                encryptedproductname = DPAPI.Encrypt(productname)
            End If
            'Length of the product name is sometimes too long
            If encryptedproductname.Length > 64 Then encryptedproductname = encryptedproductname.Substring(0, 64)
            fullkey = key1 + "-" + key2 + "-" + key3 + "-" + key4
            Dim registration As New wsEVRETIX.WS_Registration
            SubscriptionStatus = registration.HasValidSubscriptionKey(fspid, businessid, productname, fullkey)
            Return SubscriptionStatus
        Catch ex As Exception
            Dim se As New RegCommon.SaveRegtoWSException(ex.Message)
            Throw se
        End Try
    End Function

    Public Function VerifySubscription(ByVal fspid As Integer, ByVal productname As String, ByVal businessid As Integer) As wsEVRETIX.SubscriptionStatus
        'Check to see if this fsp/client has paid his bill
        Dim fs As wsEVRETIX.SubscriptionStatus = wsEVRETIX.SubscriptionStatus.Expired
        Dim SubscriptionStatus As wsEVRETIX.SubscriptionStatus
        Try
            'NOTE:  Keys are no longer saved in web service.  They are readily available in the SoftwareKeys table
            Dim registration As New wsEVRETIX.WS_Registration
            registration.Credentials = Net.CredentialCache.DefaultCredentials

            Try
                'Try score column in the SoftwareKeys table using EVRETIX web service
                SubscriptionStatus = registration.HasValidSubscriptionAndBusinessID(Me.SoftwareKey, businessid.ToString)
                If SubscriptionStatus = wsEVRETIX.SubscriptionStatus.Active Then SaveSoftwareKey(productname)
            Catch ex As Exception
                'Web service is not available.  Try the verification dialog
                Try
                    Dim vs As New webVerifySubscription
                    SubscriptionStatus = vs.ShowDialog(productname, SoftwareKey, fspid)
                    If SubscriptionStatus = wsEVRETIX.SubscriptionStatus.Active Then
                        SaveSoftwareKey(productname)
                    Else
                        'check the key date
                        If Me.KeyDate < Date.Now Then
                            SubscriptionStatus = wsEVRETIX.SubscriptionStatus.GraceExpired
                        Else
                            SubscriptionStatus = wsEVRETIX.SubscriptionStatus.Active
                        End If
                    End If
                Catch ex2 As Exception
                    'No internet connection.  Go with 14-day key
                    If Me.KeyDate < Date.Now Then
                        SubscriptionStatus = wsEVRETIX.SubscriptionStatus.GraceExpired
                    Else
                        SubscriptionStatus = wsEVRETIX.SubscriptionStatus.Active
                    End If
                End Try
            End Try
        Catch ex As Exception
            SubscriptionStatus = wsEVRETIX.SubscriptionStatus.Expired
        End Try

        Return SubscriptionStatus
    End Function

    Public Function DemoUsesLeft(ByVal iAppID As String) As Integer
        'Returns the number of days left before the key date
        Dim alteredkey3 As Integer = SoftwareKey.Substring(15, 4)
        Dim keydatetodisplay As DateTime
        Dim datestring As String
        Dim ic As Globalization.CultureInfo = New Globalization.CultureInfo("en-US")
        datestring = SoftwareKey.Substring(2, 2) + "/" + SoftwareKey.Substring(7, 2) + "/" + SoftwareKey.Substring(10, 4)
        Date.TryParse(datestring, ic, Globalization.DateTimeStyles.None, keydatetodisplay)
        If DateTime.Compare(DateTime.Today, keydatetodisplay) > 0 Then   'The key has expired
            Return 0
        Else
            Return (keydatetodisplay - DateTime.Today).Days
        End If
    End Function
    Public Function ValidateKeys(ByVal iAppID As String, ByVal ikey1 As String, ByVal ikey2 As String, ByVal ikey3 As String, ByVal ikey4 As String) As Boolean
        'Validates the keys
        If ikey1.Length <> 4 Or ikey2.Length <> 4 Or ikey3.Length <> 4 Or ikey4.Length <> 4 Then
            Return False
        End If
        'Handle demo keys with master key
        If ikey1.Equals("KEYA") And
           ikey2.Equals("KEYB") And
           ikey3.Equals("KEYC") And
           ikey4.Equals("KEYD") Then
            Return True
        End If

        Dim Column1Verifier As Integer
        If iAppID.Equals("eZ Account Import") Or iAppID.Equals("eZ Invoice Import") Or iAppID.Equals("eZ Payment Import") Then
            Column1Verifier = 0
        ElseIf iAppID.Equals("eZ Credit Card Import") Or iAppID.Equals("Concur Import") Then
            Column1Verifier = 1
        ElseIf iAppID.Equals("eZ Bill Import") Then
            Column1Verifier = 2
        ElseIf iAppID.Equals("eZ Positive Pay") Then
            Column1Verifier = 3
        Else
            'iAppID has to be one of the above or this function is invalid
            Column1Verifier = -1
        End If

        'These numbers need to be coordinated with the way they are created in the Key Generator solution
        Dim col1Check As Integer = (AscW(ikey1.Chars(0)) - AscW(ikey2.Chars(1)) + AscW(ikey3.Chars(2)) - AscW(ikey4.Chars(3)))
        Dim col2Check As Integer = (AscW(ikey1.Chars(1)) - AscW(ikey2.Chars(2)) + AscW(ikey3.Chars(3)) - AscW(ikey4.Chars(0)))
        Dim col3Check As Integer = (AscW(ikey1.Chars(2)) - AscW(ikey2.Chars(3)) + AscW(ikey3.Chars(0)) - AscW(ikey4.Chars(1)))
        Dim col4Check As Integer = (AscW(ikey1.Chars(3)) - AscW(ikey2.Chars(0)) + AscW(ikey3.Chars(1)) - AscW(ikey4.Chars(2)))
        If col1Check = 1 And col2Check = 2 And col3Check = 3 And col4Check = (4 - Column1Verifier) Then
            Return True
        Else
            Return False
        End If

    End Function


    Private Sub ReadSoftwareKey(ByVal iAppID As String)
        'Reads the Software Key from this machine's key file
        Dim textreader As TextReader = Nothing
        Dim key As String
        key = _Path + iAppID.Replace(" ", "") + "Key.config"
        Try
            textreader = New StreamReader(key)
            EncryptedSoftwareKey = textreader.ReadToEnd()
            If EncryptedSoftwareKey.Length > 0 Then
                Dim keydatestring As String
                Dim softwarekeyanddate As String = DPAPI.Decrypt(EncryptedSoftwareKey)
                _SoftwareKey = softwarekeyanddate.Substring(0, 19)
                keydatestring = softwarekeyanddate.Substring(19, softwarekeyanddate.Length - 19)
                _KeyDate = DateTime.Parse(keydatestring)
            Else
                textreader.Close()
                Throw New FileNotFoundException
            End If

        Catch fnfe As FileNotFoundException
            'The software key is not on this machine.  Create a 2-week grace period before installing the software key on machine
            Dim iSoftwareKey As Date
            iSoftwareKey = Date.Today
            iSoftwareKey = iSoftwareKey.AddDays(14)
            Me.SaveSoftwareKey(iAppID, String.Format("{0:D4}", iSoftwareKey.Month), String.Format("{0:D4}", iSoftwareKey.Day), String.Format("{0:D4}", iSoftwareKey.Year), "0005")
        Finally
            If Not textreader Is Nothing Then textreader.Close()
        End Try
    End Sub


    Public Class DPAPI
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
        Friend Structure CRYPTPROTECT_PROMPTSTRUCT
            Dim cbSize As Int32
            Dim dwPromptFlags As Int32
            Dim hwndApp As IntPtr
            Dim szPrompt As String
        End Structure
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
        Friend Structure DATA_BLOB
            Dim cbData As Int32
            Dim pbData As IntPtr
        End Structure
        Private Declare Auto Function CryptProtectData Lib "crypt32.dll" (ByRef pPlainText As DATA_BLOB, ByVal szDescription As String, ByRef pEntropy As DATA_BLOB, ByVal pReserved As IntPtr, ByRef pPrompt As CRYPTPROTECT_PROMPTSTRUCT, ByVal dwFlags As Int32, ByRef pCipherText As DATA_BLOB) As Boolean
        Private Declare Auto Function CryptUnprotectData Lib "crypt32.dll" (ByRef pCipherText As DATA_BLOB, <MarshalAs(UnmanagedType.LPTStr)> ByRef pszDescription As String, ByRef pEntropy As DATA_BLOB, ByVal pReserved As IntPtr, ByRef pPrompt As CRYPTPROTECT_PROMPTSTRUCT, ByVal dwFlags As Int32, ByRef pPlainText As DATA_BLOB) As Boolean
        Const CRYPTPROTECT_UI_FORBIDDEN As Int32 = 1
        Const CRYPTPROTECT_LOCAL_MACHINE As Int32 = 4
        Public Enum KeyType
            UserKey = 1
            MachineKey
        End Enum
        Private Shared defaultKeyType As KeyType = KeyType.MachineKey
        Private Shared Sub InitPrompt(ByRef ps As CRYPTPROTECT_PROMPTSTRUCT)
            ps.cbSize = Marshal.SizeOf(GetType(CRYPTPROTECT_PROMPTSTRUCT))
            ps.dwPromptFlags = 0
            ps.hwndApp = IntPtr.Zero
            ps.szPrompt = Nothing
        End Sub
        Private Shared Sub InitBLOB(ByVal data() As Byte, ByRef blob As DATA_BLOB)
            ' Use empty array for null parameter . 
            If data Is Nothing Then
                data = New Byte(0) {}
            End If
            ' Allocate memory for the BLOB data.
            blob.pbData = Marshal.AllocHGlobal(data.Length)
            ' Make sure that memory allocation was successful.
            If blob.pbData.Equals(IntPtr.Zero) Then
                Throw New Exception("Unable to allocate data buffer for BLOB structure.")
            End If
            ' Specify number of bytes in the BLOB.
            blob.cbData = data.Length
            ' Copy data from original source to the BLOB structure.
            Marshal.Copy(data, 0, blob.pbData, data.Length)
        End Sub
        Public Shared Function Encrypt(ByVal plainText As String) As String
            Return Encrypt(defaultKeyType, plainText, String.Empty, String.Empty)
        End Function
        Public Shared Function Encrypt(ByVal keyType As KeyType, ByVal plainText As String) As String
            Return Encrypt(keyType, plainText, String.Empty, String.Empty)
        End Function
        Public Shared Function Encrypt(ByVal keyType As KeyType, ByVal plainText As String, ByVal entropy As String) As String
            Return Encrypt(keyType, plainText, entropy, String.Empty)
        End Function
        Public Shared Function Encrypt(ByVal keyType As KeyType, ByVal plainText As String, ByVal entropy As String, ByVal description As String) As String
            If plainText Is Nothing Then plainText = String.Empty
            If entropy Is Nothing Then entropy = String.Empty
            Return System.Convert.ToBase64String(Encrypt(keyType, System.Text.Encoding.UTF8.GetBytes(plainText), System.Text.Encoding.UTF8.GetBytes(entropy), description))
        End Function
        Public Shared Function Encrypt(ByVal keyType As KeyType, ByVal plainTextBytes() As Byte, ByVal entropyBytes() As Byte, ByVal description As String) As Byte()
            If plainTextBytes Is Nothing Then
                plainTextBytes = New Byte(0) {}
            End If
            If entropyBytes Is Nothing Then
                entropyBytes = New Byte(0) {}
            End If
            If description Is Nothing Then description = String.Empty
            ' Declare and allocate BLOB structures. 
            Dim plainTextBlob As New DATA_BLOB
            Dim cipherTextBlob As New DATA_BLOB
            Dim entropyBlob As New DATA_BLOB
            Dim prompt As New CRYPTPROTECT_PROMPTSTRUCT
            InitPrompt(prompt)
            Try
                Try
                    ' Convert plain text byte array into a BLOB structure.
                    InitBLOB(plainTextBytes, plainTextBlob)
                Catch ex As Exception
                    Throw New Exception("Cannot initialize plaintext BLOB.", ex)
                End Try
                Try
                    ' Convert entropy byte array into a BLOB structure.
                    InitBLOB(entropyBytes, entropyBlob)
                Catch ex As Exception
                    Throw New Exception("Cannot initialize entropy BLOB.", ex)
                End Try
                ' Disable any types of UI. 
                Dim flags As Int32 = CRYPTPROTECT_UI_FORBIDDEN
                ' When using CryptProtectData or CryptUnprotectData function, specify CRYPTPROTECT_LOCAL_MACHINE
                ' flag in encrypt API only if you are planning to decrypt on the same computer
                If keyType = KeyType.MachineKey Then
                    flags = flags Or CRYPTPROTECT_LOCAL_MACHINE
                End If
                ' Call CryptProtectData() API to encrypt data. 

                Dim success As Boolean = CryptProtectData(plainTextBlob, description, entropyBlob, IntPtr.Zero, prompt, flags, cipherTextBlob)
                ' Check the result.
                If Not success Then
                    Dim errCode As Integer = Marshal.GetLastWin32Error
                    Throw New Exception("CryptProtectData failed.", New Win32Exception(errCode))
                End If
                ' Allocate memory for encrypted data. 
                Dim cipherTextBytes(cipherTextBlob.cbData - 1) As Byte
                ' Copy ciphertext from the BLOB to a byte array. 
                Marshal.Copy(cipherTextBlob.pbData, cipherTextBytes, 0, cipherTextBlob.cbData)
                ' Return the result.
                Return cipherTextBytes
            Catch ex As Exception
                Throw New Exception("DPAPI was unable to encrypt data.", ex)
            Finally
                If Not plainTextBlob.pbData.Equals(IntPtr.Zero) Then
                    Marshal.FreeHGlobal(plainTextBlob.pbData)
                End If
                If Not cipherTextBlob.pbData.Equals(IntPtr.Zero) Then
                    Marshal.FreeHGlobal(cipherTextBlob.pbData)
                End If
                If Not entropyBlob.pbData.Equals(IntPtr.Zero) Then
                    Marshal.FreeHGlobal(entropyBlob.pbData)
                End If
            End Try
        End Function
        Public Shared Function Decrypt(ByVal cipherText As String) As String
            Dim description As String = ""
            Return Decrypt(cipherText, String.Empty, description)
        End Function
        Public Shared Function Decrypt(ByVal cipherText As String, ByRef description As String) As String
            Return Decrypt(cipherText, String.Empty, description)
        End Function
        Public Shared Function Decrypt(ByVal cipherText As String, ByVal entropy As String, ByRef description As String) As String
            If entropy Is Nothing Then entropy = String.Empty
            Return System.Text.Encoding.UTF8.GetString(Decrypt(System.Convert.FromBase64String(cipherText), System.Text.Encoding.UTF8.GetBytes(entropy), description))
        End Function
        Public Shared Function Decrypt(ByVal cipherTextBytes() As Byte, ByVal entropyBytes() As Byte, ByRef description As String) As Byte()
            Dim plainTextBlob As New DATA_BLOB
            Dim cipherTextBlob As New DATA_BLOB
            Dim entropyBlob As New DATA_BLOB
            Dim prompt As New CRYPTPROTECT_PROMPTSTRUCT
            InitPrompt(prompt)
            description = String.Empty
            Try
                Try
                    InitBLOB(cipherTextBytes, cipherTextBlob)
                Catch ex As Exception
                    Throw New Exception("Cannot initialize ciphertext BLOB.", ex)
                End Try
                Try
                    InitBLOB(entropyBytes, entropyBlob)
                Catch ex As Exception
                    Throw New Exception("Cannot initialize entropy BLOB.", ex)
                End Try
                Dim flags As Int32 = CRYPTPROTECT_UI_FORBIDDEN
                Dim success As Boolean = CryptUnprotectData(cipherTextBlob, description, entropyBlob, IntPtr.Zero, prompt, flags, plainTextBlob)
                If Not success Then
                    Dim errCode As Int32 = Marshal.GetLastWin32Error()
                    Throw New Exception("CryptUnprotectData failed.", New Win32Exception(errCode))
                End If
                Dim plainTextBytes(plainTextBlob.cbData - 1) As Byte
                Marshal.Copy(plainTextBlob.pbData, plainTextBytes, 0, plainTextBlob.cbData)
                Return plainTextBytes
            Catch ex As Exception
                Throw New Exception("DPAPI was unable to decrypt data.", ex)
            Finally
                If Not plainTextBlob.pbData.Equals(IntPtr.Zero) Then
                    Marshal.FreeHGlobal(plainTextBlob.pbData)
                End If
                If Not cipherTextBlob.pbData.Equals(IntPtr.Zero) Then
                    Marshal.FreeHGlobal(cipherTextBlob.pbData)
                End If
                If Not entropyBlob.pbData.Equals(IntPtr.Zero) Then
                    Marshal.FreeHGlobal(entropyBlob.pbData)
                End If
            End Try
        End Function
    End Class
End Class
Public Class Subscription
    Private _Softwar As Object
    Private _SoftwareKey As Integer
    Property NewProperty As Integer
        Get
            Return _SoftwareKey
        End Get
        Set(ByVal value As Integer)
            _SoftwareKey = value
        End Set
    End Property
    Private MachineID As String
    Private SubscriptionCheck As DateTime
    Public SoftwarekeyEncoded As String
    Public SubsciptionCheck As String
    Public Sub New()
    End Sub

End Class
