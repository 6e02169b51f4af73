Imports System.IO
Imports System.Text
Imports System.Security.Cryptography


''' <summary>
''' DES with an 8-byte key and a fixed IV; Mask runs the decryptor on Base64 input, and UnMask runs
''' the encryptor and returns Base64, so Mask turns UnMask's output back into the text.
''' </summary>
Public Class Mask64


    Private key As Byte() = New [Byte](0 - 1) {}
    ''' <summary>
    ''' Both methods use this same IV, so a value produced with one IV cannot be read back with
    ''' another.
    ''' </summary>
    Private IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

    Public Sub New()
    End Sub

    Public Function Mask(ByVal stringToMask As String, ByVal sEncryptionKey As String) As String

        Dim inputByteArray As Byte() = New [Byte](stringToMask.Length) {}

        Try

            ' Only the first 8 characters are used, so "abcdefghij" gives the 8-byte key
            ' "abcdefgh"; a key whose UTF-8 bytes are not exactly 8 makes the DES call throw.
            key = System.Text.Encoding.UTF8.GetBytes( _
                 Strings.Left(sEncryptionKey, 8))

            Dim des As New DESCryptoServiceProvider()
            ' Replaces the array allocated above; input that is not Base64 throws FormatException.
            inputByteArray = Convert.FromBase64String(stringToMask)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(key, IV), _
              CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' Flushing the final block removes the padding and completes decryption; a wrong key
            ' or IV usually throws here.
            cs.FlushFinalBlock()
            Dim textEncoding As Encoding = Encoding.UTF8
            Return textEncoding.GetString(ms.ToArray())
        Catch e As Exception
            ' Rethrows unchanged, so callers see the original exception.
            Throw
        End Try
    End Function

    Public Function UnMask(ByVal stringToMask As String, ByVal SEncryptionKey As String) As String
        Try
            key = System.Text.Encoding.UTF8.GetBytes(Strings.Left(SEncryptionKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray As Byte() = Encoding.UTF8.GetBytes(stringToMask)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(key, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' Flushing writes the padded last block; without it the ciphertext would be
            ' incomplete.
            cs.FlushFinalBlock()

            Return Convert.ToBase64String(ms.ToArray())
        Catch e As Exception
            Throw
        End Try
    End Function
End Class
