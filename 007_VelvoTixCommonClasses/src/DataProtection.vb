Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Wraps the Windows DPAPI calls in crypt32 so a string can be turned into Base64 ciphertext and
''' back, using fixed entropy and a choice of machine or user scope.
''' </summary>
Public Module DataProtection

''' <summary>
''' Returns Base64 of the DPAPI output, or an empty string when the call fails or throws; Decrypt
''' must be called with the same Store to get the text back.
''' </summary>
Public Function Encrypt(ByVal data As String, _
               ByVal store As Store) As String

        Dim dataIn As New Win32.DATA_BLOB()
        Dim dataOut As New Win32.DATA_BLOB()
        Dim optionalEntropy As New Win32.DATA_BLOB()
        Dim result As String = ""

        Try
            ' UI_FORBIDDEN keeps DPAPI from showing prompts; adding LOCAL_MACHINE lets any account
            ' on the same machine unprotect the data, while without it only the same user can.
            Dim dwFlags As Integer = Win32.CRYPTPROTECT_UI_FORBIDDEN
            If (store = store.Machine) Then
                dwFlags = dwFlags Or Win32.CRYPTPROTECT_LOCAL_MACHINE
            End If

            ' The text is encoded as UTF-8 here, and Decrypt decodes with UTF-8, so the two must
            ' stay matched.
            SetBlobData(dataIn, System.Text.Encoding.UTF8.GetBytes(data))

            ' The same entropy bytes are passed on both sides; data protected with other entropy
            ' will not unprotect.
            SetBlobData(optionalEntropy, Consts.entropyData)

            If (Win32.CryptProtectData(dataIn, "", optionalEntropy, IntPtr.Zero, IntPtr.Zero, _
                dwFlags, dataOut)) Then
                ' GetBlobData copies the output and releases the buffer DPAPI allocated, so
                ' dataOut needs no cleanup in Finally.
                Dim outdata() As Byte = GetBlobData(dataOut)
                If (outdata.Length) Then
                    result = System.Convert.ToBase64String(outdata)
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a thrown exception, is reported to the caller only as an
            ' empty string.
            Return String.Empty
        Finally
            ' Input and entropy buffers were allocated by SetBlobData with AllocHGlobal, so they
            ' are freed with FreeHGlobal whether or not the call succeeded.
            If (dataIn.pbData <> IntPtr.Zero) Then
                Runtime.InteropServices.Marshal.FreeHGlobal(dataIn.pbData)
            End If

            If (optionalEntropy.pbData <> IntPtr.Zero) Then
                Runtime.InteropServices.Marshal.FreeHGlobal(optionalEntropy.pbData)
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reverses Encrypt: decodes Base64, unprotects with the same entropy and scope, and reads the
    ''' bytes as UTF-8; it returns an empty string on any failure.
    ''' </summary>
    Public Function Decrypt(ByVal data As String, _
                  ByVal store As Store) As String


        Dim result As String = ""
        Dim dataIn As New Win32.DATA_BLOB()
        Dim dataOut As New Win32.DATA_BLOB()
        Dim optionalEntropy As New Win32.DATA_BLOB()

        Try
            Dim dwFlags As Integer = Win32.CRYPTPROTECT_UI_FORBIDDEN
            If (store = Store.Machine) Then
                dwFlags = dwFlags Or Win32.CRYPTPROTECT_LOCAL_MACHINE
            End If

            ' Input that is not valid Base64 throws FormatException here, which the Catch turns
            ' into an empty string.
            Dim encoded() As Byte = Convert.FromBase64String(data)

            SetBlobData(dataIn, encoded)
            SetBlobData(optionalEntropy, Consts.entropyData)

            If (Win32.CryptUnprotectData(dataIn, Nothing, optionalEntropy, IntPtr.Zero, IntPtr.Zero, _
                dwFlags, dataOut)) Then
                Dim outdata() As Byte = GetBlobData(dataOut)
                If (outdata.Length) Then
                    result = System.Text.Encoding.UTF8.GetString(outdata)
                End If
            End If
        Catch ex As Exception
            Return String.Empty
        Finally
            If (dataIn.pbData <> IntPtr.Zero) Then
                Runtime.InteropServices.Marshal.FreeHGlobal(dataIn.pbData)
            End If

            If (optionalEntropy.pbData <> IntPtr.Zero) Then
                Runtime.InteropServices.Marshal.FreeHGlobal(optionalEntropy.pbData)
            End If
        End Try
        Return result
    End Function

    Private Class Consts
        ''' <summary>
        ''' Changing these bytes makes every value already protected by Encrypt impossible to
        ''' Decrypt.
        ''' </summary>
        Public Shared ReadOnly entropyData() As Byte = System.Text.Encoding.ASCII.GetBytes("1295C82E-6D6E-4a01-96DD-1BF76B7F4CB4")
    End Class

    Private Class Win32
        Public Const CRYPTPROTECT_UI_FORBIDDEN As Integer = 1
        Public Const CRYPTPROTECT_LOCAL_MACHINE As Integer = 4

        ''' <summary>
        ''' Sequential layout matches the native DATA_BLOB: a byte count followed by a pointer to
        ''' the bytes.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Public Structure DATA_BLOB
            Public cbData As Integer
            Public pbData As IntPtr
        End Structure

        <DllImport("crypt32", CharSet:=CharSet.Auto)> _
        Public Shared Function CryptProtectData( _
            ByRef pDataIn As DATA_BLOB, _
            ByVal szDataDescr As String, _
            ByRef pOptionalEntropy As DATA_BLOB, _
            ByVal pvReserved As IntPtr, _
            ByVal pPromptStruct As IntPtr, _
            ByVal dwFlags As Integer, _
            ByRef pDataOut As DATA_BLOB _
            ) As Boolean
        End Function

        ''' <summary>
        ''' The description is passed as Nothing because the stored description is not needed.
        ''' </summary>
        <DllImport("crypt32", CharSet:=CharSet.Auto)> _
        Public Shared Function CryptUnprotectData( _
            ByRef pDataIn As DATA_BLOB, _
            ByVal szDataDescr As System.Text.StringBuilder, _
            ByRef pOptionalEntropy As DATA_BLOB, _
            ByVal pvReserved As IntPtr, _
            ByVal pPromptStruct As IntPtr, _
            ByVal dwFlags As Integer, _
            ByRef pDataOut As DATA_BLOB _
            ) As Boolean
        End Function

        ''' <summary>
        ''' Buffers returned by CryptProtectData and CryptUnprotectData are released with LocalFree,
        ''' unlike the AllocHGlobal buffers freed by FreeHGlobal.
        ''' </summary>
        <DllImport("kernel32")> _
        Public Shared Function LocalFree(ByVal hMem As IntPtr) As IntPtr
        End Function
    End Class

    Public Enum Store
        Machine = 0
        User = 1
    End Enum

    ''' <summary>
    ''' Allocates unmanaged memory and copies the bytes in; the caller owns the pointer and must
    ''' free it with FreeHGlobal.
    ''' </summary>
    Private Sub SetBlobData(ByRef blob As Win32.DATA_BLOB, ByVal bits() As Byte)
        blob.cbData = bits.Length
        blob.pbData = Runtime.InteropServices.Marshal.AllocHGlobal(bits.Length)
        Runtime.InteropServices.Marshal.Copy(bits, 0, blob.pbData, bits.Length)
    End Sub

    ''' <summary>
    ''' Copies cbData bytes out of the native buffer, then frees it; for cbData 16 the array is
    ''' indexed 0 to 15, and a zero pointer yields Nothing.
    ''' </summary>
    Private Function GetBlobData(ByRef blob As Win32.DATA_BLOB) As Byte()
        If (blob.pbData = IntPtr.Zero) Then
            Return Nothing
        End If
        Dim data(0 To blob.cbData - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(blob.pbData, data, 0, blob.cbData)
        Win32.LocalFree(blob.pbData)
        Return data
    End Function

End Module
