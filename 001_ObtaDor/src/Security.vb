Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Provides passphrase-based encryption of ASCII text to Base64, and the matching decryption,
''' together with a random 12-character key generator.
''' </summary>
Public Class Security

    ''' <summary>
    ''' DBConn uses this passphrase to decrypt the stored pwd value, so encryption and decryption
    ''' must use the same one.
    ''' </summary>
    Public Const AES_KEY = "YOUR_AES_KEY"
    Dim sql As String

    ''' <summary>
    ''' Returns the Base64 ciphertext, or Nothing on any exception. Characters outside ASCII become
    ''' "?" before encryption.
    ''' </summary>
    Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            ' The 16-byte MD5 digest fills bytes 0–15, then a second copy starting at index 15
            ' overwrites byte 15 and fills up to 30, so byte 31 stays 0 and the 32-byte array
            ' gives a 256-bit key.
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            ' ECB uses no IV, so the same input and pass always give the same output. With default
            ' padding a 5-character input becomes 16 bytes, which is 24 Base64 characters.
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = ASCIIEncoding.ASCII.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverses AES_Encrypt and needs the same key derivation and mode. Bad Base64, padding errors
    ''' or a wrong pass return Nothing and are reported through Trace rather than ErrorLog.
    ''' </summary>
    Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = ASCIIEncoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError("AES_Decrypt failed: " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Generates a random string of 12 characters
    ''' </summary>
    ''' <returns>Random string</returns>
    Public Function GenerateKey() As String
        Dim builder As New System.Text.StringBuilder()
        Dim ch As Short
        Dim strAlpha As String = "abcdefghijklmnopqrstuvwxyz"
        Dim strNum As String = "0123456789"
        Dim i As Int32
        Dim cA() As Char = strAlpha.ToCharArray
        Dim cN() As Char = strNum.ToCharArray
        Dim size As Int32 = 12
        Dim rng As New RNGCryptoServiceProvider()
        Dim rBytes(3) As Byte
        For i = 1 To size
            Dim rNum As Single
            rng.GetBytes(rBytes)
            ' Dropping the low 8 bits and dividing by 2^24 gives rNum in [0, 1); a value of
            ' 0x80000000 gives 0.5.
            rNum = (BitConverter.ToUInt32(rBytes, 0) >> 8) / 16777216.0F
            ch = -1
            Dim cTemp As String
            ' The parity of rNum×111 after rounding picks letter or digit; with rNum 0.5, 55.5
            ' rounds to even 56, so a letter is chosen.
            If (CType(rNum * 111, Integer) Mod 2) = 0 Then
                Do While (ch < 0)
                    ' The index is 25×rNum rounded, so it is 0–25. Because rNum is never negative
                    ' the loop runs once; 12.5 rounds to 12, which gives 'm'.
                    ch = Convert.ToInt16(cA.GetUpperBound(0) * rNum)
                Loop
                cTemp = cA(ch)
                ' The case is set by parity: 12×0.5×99 = 594 is even, so 'm' stays lowercase.
                If CType(ch * rNum * 99, Integer) Mod 2 <> 0 Then
                    cTemp = cA(ch).ToString
                    cTemp = cTemp.ToUpper
                End If
                builder.Append(cTemp)
            Else
                Do While (ch < 0)
                    ' The digit index is 9×rNum rounded, so it is 0–9.
                    ch = Convert.ToInt16(cN.GetUpperBound(0) * rNum)
                Loop
                builder.Append(cN(ch))
            End If
        Next
        Return builder.ToString()
    End Function

End Class
