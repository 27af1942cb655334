Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The program's settings files: lines "key=value" under "[section]" headers. Each value is
''' enciphered (AES) under a key made from the crypto key the caller passes, and deciphered under
''' the same key.
''' </summary>
Module modINI

    ''' <summary>
    ''' The value of the key in the section, or sDefault when the file, the section or the key is
    ''' missing, or the value does not decipher under the crypto key.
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
    ''' AES under a key made from the caller's crypto key (its SHA-256).
    ''' </summary>
    Private Function IniCipher(ByVal sCryptoKey As String) As Aes
        IniCipher = Aes.Create()
        IniCipher.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(sCryptoKey))
    End Function

    ''' <summary>
    ''' Base64 of a random IV and the cipher text.
    ''' </summary>
    Private Function EncryptIniValue(ByVal sValue As String, ByVal sCryptoKey As String) As String
        Using cipher As Aes = IniCipher(sCryptoKey)
            Dim plain() As Byte = Encoding.UTF8.GetBytes(sValue)
            Return Convert.ToBase64String(cipher.IV.Concat(cipher.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)).ToArray())
        End Using
    End Function

    ''' <summary>
    ''' The value, or Nothing when the text does not decipher under this crypto key.
    ''' </summary>
    Private Function DecryptIniValue(ByVal sStored As String, ByVal sCryptoKey As String) As String
        Try
            Dim stored() As Byte = Convert.FromBase64String(sStored)
            Using cipher As Aes = IniCipher(sCryptoKey)
                cipher.IV = stored.Take(16).ToArray()
                Return Encoding.UTF8.GetString(cipher.CreateDecryptor().TransformFinalBlock(stored, 16, stored.Length - 16))
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
