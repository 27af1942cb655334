Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The program's settings files: lines "key=value" under "[section]" headers. Each value is
''' encrypted (AES) and sealed (HMAC-SHA256) with keys derived from the crypto key the caller
''' passes, so a value reads back only under the key that wrote it.
''' </summary>
Module modINI

    ''' <summary>
    ''' The value of the key in the section, or sDefault when the file, the section or the key is
    ''' missing, or the value was written under another crypto key.
    ''' </summary>
    Public Function ReadIni(ByVal sIniFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sDefault As String, ByVal sCryptoKey As String) As String
        Dim lines As List(Of String) = ReadIniLines(sIniFile)
        Dim i As Integer = FindIniKey(lines, sSection, sKey)
        If i < 0 Then Return sDefault
        Dim sValue As String = DecryptIniValue(lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim(), sCryptoKey)
        If sValue Is Nothing Then Return sDefault
        Return sValue
    End Function

    ''' <summary>
    ''' Stores the value under the key in the section, replacing an earlier value and adding the
    ''' section when it is new. False when the file can't be written.
    ''' </summary>
    Public Function WriteIni(ByVal sIniFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sValue As String, ByVal sCryptoKey As String) As Boolean
        Try
            Dim lines As List(Of String) = ReadIniLines(sIniFile)
            Dim sLine As String = sKey & "=" & EncryptIniValue(sValue, sCryptoKey)
            Dim i As Integer = FindIniKey(lines, sSection, sKey)
            If i >= 0 Then
                lines(i) = sLine
            Else
                i = FindIniSection(lines, sSection)
                If i < 0 Then
                    lines.Add("[" & sSection & "]")
                    lines.Add(sLine)
                Else
                    ' The key goes at the end of its section, before the next header.
                    i += 1
                    Do While i < lines.Count AndAlso Not lines(i).StartsWith("[")
                        i += 1
                    Loop
                    lines.Insert(i, sLine)
                End If
            End If
            File.WriteAllLines(sIniFile, lines.ToArray())
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function ReadIniLines(ByVal sIniFile As String) As List(Of String)
        Dim lines As New List(Of String)
        If File.Exists(sIniFile) Then
            For Each sLine As String In File.ReadAllLines(sIniFile)
                If sLine.Trim() <> "" Then lines.Add(sLine.Trim())
            Next
        End If
        Return lines
    End Function

    Private Function FindIniSection(ByVal lines As List(Of String), ByVal sSection As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If String.Equals(lines(i), "[" & sSection & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Function FindIniKey(ByVal lines As List(Of String), ByVal sSection As String, ByVal sKey As String) As Integer
        Dim i As Integer = FindIniSection(lines, sSection)
        If i < 0 Then Return -1
        For i = i + 1 To lines.Count - 1
            If lines(i).StartsWith("[") Then Exit For
            If lines(i).Contains("=") AndAlso String.Equals(lines(i).Substring(0, lines(i).IndexOf("="c)).Trim(), sKey, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' 32 bytes of AES key, then 32 bytes of HMAC key, derived from the caller's crypto key.
    ''' </summary>
    Private Function DeriveIniKeys(ByVal sCryptoKey As String) As Byte()
        Using kdf As New Rfc2898DeriveBytes(sCryptoKey, Encoding.UTF8.GetBytes("RetroReader settings"), 1000)
            Return kdf.GetBytes(64)
        End Using
    End Function

    ''' <summary>
    ''' Base64 of a random IV, the AES-CBC cipher text and the HMAC of both.
    ''' </summary>
    Private Function EncryptIniValue(ByVal sValue As String, ByVal sCryptoKey As String) As String
        Dim keys() As Byte = DeriveIniKeys(sCryptoKey)
        Dim aesKey(31) As Byte
        Dim macKey(31) As Byte
        Array.Copy(keys, 0, aesKey, 0, 32)
        Array.Copy(keys, 32, macKey, 0, 32)
        Using cipher As Aes = Aes.Create()
            cipher.Key = aesKey
            cipher.GenerateIV()
            Dim plain() As Byte = Encoding.UTF8.GetBytes(sValue)
            Dim encrypted() As Byte = cipher.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)
            Dim sealedValue(cipher.IV.Length + encrypted.Length + 31) As Byte
            Array.Copy(cipher.IV, 0, sealedValue, 0, cipher.IV.Length)
            Array.Copy(encrypted, 0, sealedValue, cipher.IV.Length, encrypted.Length)
            Using mac As New HMACSHA256(macKey)
                Array.Copy(mac.ComputeHash(sealedValue, 0, cipher.IV.Length + encrypted.Length), 0, sealedValue, cipher.IV.Length + encrypted.Length, 32)
            End Using
            Return Convert.ToBase64String(sealedValue)
        End Using
    End Function

    ''' <summary>
    ''' The value, or Nothing when the text was not sealed with this crypto key.
    ''' </summary>
    Private Function DecryptIniValue(ByVal sStored As String, ByVal sCryptoKey As String) As String
        Dim sealedValue() As Byte
        Try
            sealedValue = Convert.FromBase64String(sStored)
        Catch ex As FormatException
            Return Nothing
        End Try
        If sealedValue.Length < 16 + 16 + 32 Then Return Nothing
        Dim keys() As Byte = DeriveIniKeys(sCryptoKey)
        Dim aesKey(31) As Byte
        Dim macKey(31) As Byte
        Array.Copy(keys, 0, aesKey, 0, 32)
        Array.Copy(keys, 32, macKey, 0, 32)
        Dim dataLength As Integer = sealedValue.Length - 32
        Dim expected() As Byte
        Using mac As New HMACSHA256(macKey)
            expected = mac.ComputeHash(sealedValue, 0, dataLength)
        End Using
        Dim difference As Integer = 0
        For i As Integer = 0 To 31
            difference = difference Or (expected(i) Xor sealedValue(dataLength + i))
        Next
        If difference <> 0 Then Return Nothing
        Using cipher As Aes = Aes.Create()
            cipher.Key = aesKey
            Dim iv(15) As Byte
            Array.Copy(sealedValue, 0, iv, 0, 16)
            cipher.IV = iv
            Dim plain() As Byte = cipher.CreateDecryptor().TransformFinalBlock(sealedValue, 16, dataLength - 16)
            Return Encoding.UTF8.GetString(plain)
        End Using
    End Function

End Module
