Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

Namespace CommonFucntions
    ''' <summary>
    ''' Helpers shared by the import screens, the providers and the settings classes.
    ''' </summary>
    Public Module CommonFunctions

        ''' <summary>
        ''' Makes a value safe to place between the quotes of a DataView RowFilter, such as
        ''' "FullName like '" + FilterSafeString(name) + "'". A quote is doubled, and the LIKE
        ''' wildcards * and % and the brackets [ and ] are each put in brackets, so the value matches
        ''' literally. "O'Neil [old]" gives "O''Neil [[]old[]]". Nothing and "" come back unchanged.
        ''' </summary>
        Public Function FilterSafeString(ByVal value As String) As String
            If String.IsNullOrEmpty(value) Then Return value
            Dim sb As New StringBuilder(value.Length + 8)
            For Each c As Char In value
                Select Case c
                    Case "'"c
                        sb.Append("''")
                    Case "["c, "]"c, "*"c, "%"c
                        sb.Append("["c).Append(c).Append("]"c)
                    Case Else
                        sb.Append(c)
                End Select
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Tells whether Internet Explorer, which the WebBrowser control uses, may run scripts in
        ''' the Internet zone: value 1400 of zone 3 in the current user's Internet Settings. A
        ''' missing key or value means the default, which is enabled; only 3 (disable) gives False.
        ''' </summary>
        Public Function IsJavascriptEnabled() As Boolean
            Try
                Using zone As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Internet Settings\Zones\3")
                    If zone Is Nothing Then Return True
                    Dim setting As Object = zone.GetValue("1400")
                    If setting Is Nothing Then Return True
                    Return Convert.ToInt32(setting) <> 3
                End Using
            Catch ex As Exception
                Return True
            End Try
        End Function

        ''' <summary>
        ''' Encrypts text with AES under a key made from the SHA-256 hash of sKey. The result is
        ''' Base64 text of a random 16-byte IV followed by the cipher bytes, so that it can be kept
        ''' in a string setting. DecryptAesStringFromBytes turns it back.
        ''' </summary>
        Public Function EncryptAESStringToBytes(ByVal plainText As String, ByVal sKey As String) As String
            Using aesAlg As Aes = Aes.Create()
                aesAlg.Key = AesKey(sKey)
                aesAlg.GenerateIV()
                Using ms As New MemoryStream()
                    ms.Write(aesAlg.IV, 0, aesAlg.IV.Length)
                    Using cs As New CryptoStream(ms, aesAlg.CreateEncryptor(), CryptoStreamMode.Write)
                        Dim plainBytes As Byte() = Encoding.UTF8.GetBytes(plainText)
                        cs.Write(plainBytes, 0, plainBytes.Length)
                        cs.FlushFinalBlock()
                    End Using
                    Return Convert.ToBase64String(ms.ToArray())
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Reverses EncryptAESStringToBytes. Text that is not Base64, is too short, or was made with
        ''' another key throws (FormatException or CryptographicException).
        ''' </summary>
        Public Function DecryptAesStringFromBytes(ByVal cipherText As String, ByVal sKey As String) As String
            Dim data As Byte() = Convert.FromBase64String(cipherText)
            Using aesAlg As Aes = Aes.Create()
                Dim iv(aesAlg.BlockSize \ 8 - 1) As Byte
                If data.Length <= iv.Length Then Throw New CryptographicException("Encrypted text is too short.")
                Array.Copy(data, iv, iv.Length)
                aesAlg.Key = AesKey(sKey)
                aesAlg.IV = iv
                Using ms As New MemoryStream()
                    Using cs As New CryptoStream(ms, aesAlg.CreateDecryptor(), CryptoStreamMode.Write)
                        cs.Write(data, iv.Length, data.Length - iv.Length)
                        cs.FlushFinalBlock()
                    End Using
                    Return Encoding.UTF8.GetString(ms.ToArray())
                End Using
            End Using
        End Function

        Private Function AesKey(ByVal sKey As String) As Byte()
            Using sha As SHA256 = SHA256.Create()
                Return sha.ComputeHash(Encoding.UTF8.GetBytes(sKey))
            End Using
        End Function

    End Module
End Namespace
