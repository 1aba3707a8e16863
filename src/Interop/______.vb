Option Explicit On
Option Strict On
Imports System.Web.Security
Imports System.Text
Imports System.Security.Cryptography
Namespace Interop

Friend Class IniFileApi

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

End Class
End Namespace
Namespace Crypto

''' <summary>
''' 加密组件
''' </summary>
Partial Friend Class StringCipher

    Private des As TripleDESCryptoServiceProvider


    Public Sub New(ByVal key As String)
        Me.des = New TripleDESCryptoServiceProvider
        Me.des.Key = GetLegalKey(key, des.KeySize \ 8)
        Me.des.IV = GetLegalKey("", des.BlockSize \ 8)
    End Sub
    Private Function GetLegalKey(ByVal key As String, ByVal length As Integer) As Byte()

        Dim arr As Byte()
        Dim sha1 As System.Security.Cryptography.SHA1CryptoServiceProvider

        sha1 = New SHA1CryptoServiceProvider
        arr = sha1.ComputeHash(System.Text.Encoding.Unicode.GetBytes(key))
        ReDim Preserve arr(length - 1)
        GetLegalKey = arr
    End Function

End Class
End Namespace
