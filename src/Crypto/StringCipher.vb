Option Explicit On 
Option Strict On
Imports System.Web.Security
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Namespace Crypto

Partial Friend Class StringCipher

    ''' <summary>
    ''' Turns strings into ciphertext text and back using two separate schemes. Encrypt and Decrypt
    ''' use the class's des member, encode text as UTF-16, and carry ciphertext as Base64.
    ''' EncryptWithDes and DecryptWithDes build a DES provider on each call from a caller-supplied
    ''' key, encode text with Encoding.Default, and carry ciphertext as lowercase hex. Output from
    ''' one pair cannot be read by the other pair. All four methods write bytes through a
    ''' CryptoStream in write mode into a MemoryStream, then read the buffer after FlushFinalBlock.
    ''' </summary>
    Public Function Encrypt(ByVal pToEncrypt As String) As String
        Dim inputByteArray As Byte()
        Dim memoryStream As MemoryStream
        Dim cryptoStream As CryptoStream

        inputByteArray = Encoding.Unicode.GetBytes(pToEncrypt)
        memoryStream = New MemoryStream
        Using transform As ICryptoTransform = Me.des.CreateEncryptor
            cryptoStream = New CryptoStream(memoryStream, transform, CryptoStreamMode.Write)
            Using cryptoStream
                cryptoStream.Write(inputByteArray, 0, inputByteArray.Length)
                cryptoStream.FlushFinalBlock()
            End Using
        End Using
        ' ToArray still works after the CryptoStream has closed the MemoryStream, and
        ' FlushFinalBlock has already written the padded last block.
        Return Convert.ToBase64String(memoryStream.ToArray)
    End Function

    Public Function Decrypt(ByVal cypherString As String) As String
        Dim inputByteArray As Byte()
        Dim memoryStream As MemoryStream
        Dim cryptoStream As CryptoStream

        ' Input that is not valid Base64 throws a FormatException here.
        inputByteArray = Convert.FromBase64String(cypherString)
        memoryStream = New MemoryStream
        Using transform As ICryptoTransform = Me.des.CreateDecryptor
            cryptoStream = New CryptoStream(memoryStream, transform, CryptoStreamMode.Write)
            Using cryptoStream
                cryptoStream.Write(inputByteArray, 0, inputByteArray.Length)
                ' A wrong key or corrupted ciphertext usually surfaces here as a
                ' CryptographicException when the padding is checked.
                cryptoStream.FlushFinalBlock()
            End Using
        End Using
        Return Encoding.Unicode.GetString(memoryStream.ToArray)
    End Function

    Public Function EncryptWithDes(ByVal pToEncrypt As String, ByVal sKey As String) As String
        Dim desProvider As New DESCryptoServiceProvider
        Dim inputByteArray As Byte()
        inputByteArray = Encoding.Default.GetBytes(pToEncrypt)
        ' The key is the first 8 characters of the hex MD5 digest of sKey, taken as ASCII, which
        ' gives the 8 bytes DES needs.
        desProvider.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(sKey, "MD5"), 8))
        desProvider.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(sKey, "MD5"), 8))
        Dim memoryStream As New MemoryStream
        Try
            Using transform As ICryptoTransform = desProvider.CreateEncryptor, cryptoStream As New CryptoStream(memoryStream, transform, CryptoStreamMode.Write)
                cryptoStream.Write(inputByteArray, 0, inputByteArray.Length)
                cryptoStream.FlushFinalBlock()
            End Using
        Finally
            ' The call sits in Finally, so the provider is cleared even when encryption throws.
            desProvider.Clear()
        End Try
        Dim sb As New StringBuilder
        Dim byteTempChar As Byte
        For Each byteTempChar In memoryStream.ToArray
            ' Each byte becomes two lowercase hex digits, so byte 10 becomes "0a".
            sb.AppendFormat("{0:x2}", byteTempChar)
        Next
        Return sb.ToString
    End Function

    Public Function DecryptWithDes(ByVal pToDecrypt As String, ByVal sKey As String) As String
        Dim desProvider As New DESCryptoServiceProvider
        Dim upper As Integer
        ' A 16-character input gives 16/2-1 = 7, which makes an 8-byte array. For 15 characters,
        ' CInt(6.5) rounds to 6 and the last character is ignored.
        upper = CInt(pToDecrypt.Length / 2 - 1)
        Dim inputByteArray(upper) As Byte
        Dim x, i As Integer
        For x = 0 To upper
            ' Characters that are not hex digits throw a FormatException.
            i = Convert.ToInt32(pToDecrypt.Substring(x * 2, 2), 16)
            inputByteArray(x) = CByte(i)
        Next
        ' This must match the key and IV derivation in EncryptWithDes.
        desProvider.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(sKey, "MD5"), 8))
        desProvider.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(sKey, "MD5"), 8))
        Dim memoryStream As New MemoryStream
        Try
            Using transform As ICryptoTransform = desProvider.CreateDecryptor, cryptoStream As New CryptoStream(memoryStream, transform, CryptoStreamMode.Write)
                cryptoStream.Write(inputByteArray, 0, inputByteArray.Length)
                cryptoStream.FlushFinalBlock()
            End Using
        Finally
            desProvider.Clear()
        End Try
        ' This must use the same encoding as EncryptWithDes, and Encoding.Default depends on the
        ' machine's settings.
        Return Encoding.Default.GetString(memoryStream.ToArray)
    End Function

End Class
End Namespace
