' Provides passphrase-based AES encryption, random key and salt generation, and SHA-256 hashing,
' all returning text. AES_Encrypt and AES_Decrypt derive the same 32-byte key from the passphrase
' via MD5 and use ECB mode, passing ciphertext as Base64. DBConn decrypts the stored database
' password with AES_Decrypt and DB_PASSWORD_KEY. None of the methods read or write instance
' fields.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Convert

Friend Class Security
    Private sql As String
    ''' <summary>
    ''' The passphrase for the registry-stored database password. Changing it makes existing
    ''' encrypted values undecryptable.
    ''' </summary>
    Public Const DB_PASSWORD_KEY As String = "YOUR_DB_PASSWORD_KEY"

    Public Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String

        Dim AES As New RijndaelManaged
        Dim Hash_AES As New MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            ' The 16-byte digest goes to offset 0 and again to offset 15, so bytes 15–30 hold the
            ' digest and byte 31 stays zero. AES_Decrypt builds the same array, so any change here
            ' must be mirrored there.
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = CipherMode.ECB
            Dim DESEncrypter As ICryptoTransform = AES.CreateEncryptor
            ' ASCII turns each non-ASCII character into '?', so such text does not round-trip.
            Dim Buffer As Byte() = ASCIIEncoding.ASCII.GetBytes(input)
            ' The default PKCS7 padding rounds up to 16-byte blocks. A 10-character input becomes
            ' 16 bytes, which is 24 Base64 characters.
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception

        End Try

    End Function

    Public Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String

        Dim AES As New RijndaelManaged
        Dim Hash_AES As New MD5CryptoServiceProvider

        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = CipherMode.ECB
            Dim DESDecrypter As ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = ASCIIEncoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            ' A wrong pass or malformed Base64 throws; the error is logged and the caller gets
            ' Nothing.
            Return decrypted
        Catch ex As Exception
            AppEventLog(ex, "")

        End Try

    End Function

    Public Function GenerateKey() As String

        Dim builder As New StringBuilder()
        Dim useLetters As String = "abcdefghijklmnopqrstuvwxyz"
        Dim useNumbers As String = "0123456789"
        Dim numCodes As Integer = 12

        Dim letterchars() As Char = useLetters.ToCharArray
        Dim numberchars() As Char = useNumbers.ToCharArray
        Dim rng As New RNGCryptoServiceProvider()

        For i As Integer = 1 To numCodes
            Dim rndBytes(3) As Byte
            rng.GetBytes(rndBytes)
            ' Four random bytes divided by 2^32 give pos in [0,1). pos then drives the
            ' letter-or-digit choice, the index and the case.
            Dim pos As Single = CSng(BitConverter.ToUInt32(rndBytes, 0) / 4294967296.0)
            Dim loc As Int16 = -1

            ' CInt rounds half to even. For pos = 0.5, 55.5 rounds to 56, which is even, so a
            ' letter is chosen.
            Dim lPos As Integer = CInt(pos * 111) Mod 2
            If (lPos = 0) Then
                Do While (loc < 0)
                    ' pos is never negative, so the loop runs once. For pos = 0.5,
                    ' Convert.ToInt16(12.5) rounds to 12, which is 'm'. The index stays within
                    ' 0..25.
                    loc = Convert.ToInt16(letterchars.GetUpperBound(0) * pos)
                Loop
                Dim this_letter As String = letterchars(loc)
                ' For loc 12 and pos 0.5, CInt(594) is even, so the letter stays lowercase. An odd
                ' result uppercases it.
                If CInt(loc * pos * 99) Mod 2 <> 0 Then
                    this_letter = letterchars(loc).ToString
                    this_letter = this_letter.ToUpper
                End If
                builder.Append(this_letter)
            Else
                Do While (loc < 0)
                    ' Same scaling over the ten digits, so the index stays within 0..9.
                    loc = Convert.ToInt16(numberchars.GetUpperBound(0) * pos)
                Loop
                builder.Append(numberchars(loc))
            End If
        Next
        Return builder.ToString()

    End Function

    Public Function CreateSalt(ByVal size As Integer) As String

        Dim rng As New RNGCryptoServiceProvider()
        ' An upper bound of size - 1 gives exactly size random bytes. A size of 16 yields 24
        ' Base64 characters.
        Dim buff(size - 1) As Byte
        rng.GetBytes(buff)

        Return Convert.ToBase64String(buff)


    End Function

    Public Function CreateHash(ByVal dataToHash As String) As String

        Dim Hash_SHA256 As New SHA256CryptoServiceProvider
        Dim byteValue As Byte()
        Dim byteHash As Byte()

        byteValue = Encoding.UTF8.GetBytes(dataToHash)
        ' UTF8 keeps non-ASCII characters intact. The 32-byte digest always encodes to 44 Base64
        ' characters.
        byteHash = Hash_SHA256.ComputeHash(byteValue)

        Return Convert.ToBase64String(byteHash)

    End Function


End Class
