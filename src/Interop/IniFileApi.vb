Option Explicit On
Option Strict On
Imports System.Web.Security
Imports System.Text
Imports System.Security.Cryptography
Namespace Interop

Friend Class IniFileApi

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Reads key from section of the INI file at path as GetPrivateProfileString does, in managed
    ''' code: names match whatever their case, the value is trimmed, and a missing file, section
    ''' or key gives defaultValue. The file is in the system code page, as the Ansi calls wrote it.
    ''' </summary>
    Public Shared Function dpy(ByVal path As String, ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        If Not System.IO.File.Exists(path) Then Return defaultValue
        Dim inSection As Boolean = False
        For Each line As String In System.IO.File.ReadAllLines(path, Encoding.Default)
            If IsSection(line) Then
                inSection = IsSection(line, section)
            ElseIf inSection AndAlso IsKey(line, key) Then
                Return line.Substring(line.IndexOf("="c) + 1).Trim()
            End If
        Next
        Return defaultValue
    End Function

    ''' <summary>
    ''' Writes key=value into section of the INI file at path as WritePrivateProfileString does:
    ''' the key's line is replaced, or added at the end of its section, and a missing section or
    ''' file is made. Like the API, a file that cannot be written gives False, not an error.
    ''' </summary>
    Public Shared Function WriteValue(ByVal path As String, ByVal section As String, ByVal key As String, ByVal value As String) As Boolean
        Try
            Dim lines As New System.Collections.Generic.List(Of String)
            If System.IO.File.Exists(path) Then lines.AddRange(System.IO.File.ReadAllLines(path, Encoding.Default))
            Dim sectionEnd As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                If IsSection(lines(i)) Then
                    If sectionEnd >= 0 Then Exit For
                    If IsSection(lines(i), section) Then sectionEnd = i + 1
                ElseIf sectionEnd >= 0 AndAlso IsKey(lines(i), key) Then
                    lines(i) = key & "=" & value
                    sectionEnd = -2
                    Exit For
                ElseIf sectionEnd >= 0 AndAlso lines(i).Trim() <> "" Then
                    sectionEnd = i + 1
                End If
            Next
            If sectionEnd = -1 Then
                lines.Add("[" & section & "]")
                lines.Add(key & "=" & value)
            ElseIf sectionEnd >= 0 Then
                lines.Insert(sectionEnd, key & "=" & value)
            End If
            System.IO.File.WriteAllLines(path, lines, Encoding.Default)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function IsSection(ByVal line As String, Optional ByVal name As String = Nothing) As Boolean
        Dim text As String = line.Trim()
        If Not (text.StartsWith("[") AndAlso text.EndsWith("]")) Then Return False
        Return name Is Nothing OrElse String.Equals(text.Substring(1, text.Length - 2).Trim(), name, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function IsKey(ByVal line As String, ByVal key As String) As Boolean
        Dim index As Integer = line.IndexOf("="c)
        Return index >= 0 AndAlso String.Equals(line.Substring(0, index).Trim(), key, StringComparison.OrdinalIgnoreCase)
    End Function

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
