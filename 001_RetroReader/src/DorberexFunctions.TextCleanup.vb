' Each pass rewrites a plain-text file in place. It reads the whole file with the encoding
' GetFileEncoding gives for that path, turns line endings into CRLF, and splits the text into
' paragraphs, lines or words. It then changes the pieces, joins them back, writes the file with
' the same encoding and returns True. The passes recase shouted words, regroup lines into
' paragraphs, turn Roman chapter numerals into digits, and strip star lines, dash lines,
' underscores and colon-bearing verse markers. FixCapitalization, TranslateRomanNumeralChaptering
' and DeBiblify use the module-level strBuffer as scratch space. When silent is False, progress
' text goes to frmCreateNewDorberex. TranslateRoman converts only uppercase letters, so a word
' that FixCapitalization has upper-cased as a numeral can later be translated.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports itextsharp.text.pdf
Imports System.Text
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Management
Imports ADODB
Imports VB = Microsoft.VisualBasic


Partial Module DorberexFunctions

    ''' <summary>
    ''' Finds all-caps words in the first 13 words of each paragraph and recases them. Roman
    ''' numerals become uppercase. Opening words, one-letter words and words in short paragraphs
    ''' become proper case. Other words become lowercase unless the form's isName accepts them.
    ''' </summary>
    Function FixCapitalization(ByRef strFilename As String, Optional ByVal silent As Boolean = False) As Boolean
        Dim strArrayofWords() As String, blnIsWord As Boolean, strPreviousLine As String
        ' This resets the module-level lngCurrentLine; nothing else in this function reads it.
        lngCurrentLine = 0
        Dim i As Double, i2 As Short, strCurrentWord As String
        Dim dblParagraph As Double, lngLine As Short
        Dim sb As New StringBuilder()
        strPreviousLine = Nothing
        Dim reader As System.IO.StreamReader = Nothing
        reader = New StreamReader(strFilename, GetFileEncoding(strFilename))
        ' CRLF is first folded to LF so that existing pairs are not doubled, then every LF becomes
        ' CRLF; a lone CR is left as it is.
        strBuffer = reader.ReadToEnd().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        reader.Close()
        Dim arrStrings As String() = Split(strBuffer, vbCrLf)
        If silent = False Then frmCreateNewDorberex.NotifyIcon1.Text = "Fixing Paragraph Amplification"
        ' Paragraphs are the pieces between blank lines; the file is rejoined with the same double
        ' CRLF, so paragraph layout survives.
        arrStrings = Split(strBuffer, vbCrLf & vbCrLf)
        For dblParagraph = 0 To UBound(arrStrings)
            If Not Trim(arrStrings(CInt(dblParagraph))) = "" Then
                strArrayofWords = Split(arrStrings(CInt(dblParagraph)), " ")
                ' Only word indexes 0 through 12 are examined, so a long paragraph keeps its later
                ' words exactly as written.
                If UBound(strArrayofWords) > 12 Then
                    lngLine = 12
                Else
                    lngLine = UBound(strArrayofWords)
                End If
                ' The flag is set once per paragraph, not per word, so a word whose character scan
                ' does not run (one character long) keeps the previous word's verdict.
                blnIsWord = True
                For i = 0 To lngLine
                    ' The scan runs from character 1 to one short of the length. For "HELLO", 'H'
                    ' sets the flag and 'E' at position 2 confirms it and exits, so the word
                    ' counts as all-caps. For "Hello", the 'e' clears the flag and exits.
                    For i2 = 1 To strArrayofWords(CInt(i)).Replace(vbCrLf, "").Length - 1
                        If Char.IsLetter(Mid(strArrayofWords(CInt(i)).Replace(vbCrLf, ""), i2, 1)) Then
                            If ((Asc(Mid(strArrayofWords(CInt(i)).Replace(vbCrLf, ""), i2, 1)) > 96 And (Asc(Mid(strArrayofWords(CInt(i)).Replace(vbCrLf, ""), i2, 1)) < 123)) Or ((Asc(Mid(strArrayofWords(CInt(i)).Replace(vbCrLf, ""), i2, 1)) > 64 And (Asc(Mid(strArrayofWords(CInt(i)).Replace(vbCrLf, ""), i2, 1)) < 91)))) Then
                                If ((Asc(Mid(strArrayofWords(CInt(i)).Replace(vbCrLf, ""), i2, 1)) > 64 And (Asc(Mid(strArrayofWords(CInt(i)).Replace(vbCrLf, ""), i2, 1)) < 91))) Then
                                    blnIsWord = True
                                    ' A second uppercase ASCII letter is enough to call the word
                                    ' all-caps, so the scan stops there with the flag still True.
                                    If (Len(Trim(strArrayofWords(CInt(i)))) > 1 And i2 > 1) Then
                                        Exit For
                                    End If
                                Else
                                    ' Any lowercase ASCII letter marks the word as normal text,
                                    ' and scanning stops.
                                    blnIsWord = False
                                    Exit For
                                End If
                            Else
                                blnIsWord = False
                            End If
                        Else
                            ' Digits and punctuation clear the flag, but a later uppercase letter
                            ' can set it again, so "\"HELLO" still counts as all-caps.
                            blnIsWord = False
                        End If
                    Next
                    If blnIsWord = True Then
                        strCurrentWord = strArrayofWords(CInt(i))
                        ' The first word, a one-character word, or any word in a paragraph of
                        ' fewer than five words is treated as a title or sentence start and kept
                        ' capitalized.
                        If (i = 0 Or Len(strArrayofWords(CInt(i))) = 1 Or UBound(strArrayofWords) < 4) Then
                            If IsRomanNumeral(strCurrentWord) = True Then
                                strArrayofWords(CInt(i)) = UCase(strCurrentWord)
                            Else
                                If (strCurrentWord <> "") Then
                                    ' A word opening with a double quote keeps its first two
                                    ' characters and lowercases the rest: "\"HELLO" becomes
                                    ' "\"Hello".
                                    If (Asc(strCurrentWord) = 34 And Not Len(strArrayofWords(CInt(i))) = 1) Then
                                        strArrayofWords(CInt(i)) = Mid(strCurrentWord, 1, 2) & LCase(Mid(strCurrentWord, 3, Len(strCurrentWord) - 2))
                                    Else
                                        strArrayofWords(CInt(i)) = StrConv(strCurrentWord.Trim(), VbStrConv.ProperCase)
                                    End If
                                Else
                                    strArrayofWords(CInt(i)) = strCurrentWord
                                End If
                            End If
                        Else
                            If (strCurrentWord <> "") Then
                                If (Asc(strCurrentWord) = 34 And Not Len(strArrayofWords(CInt(i))) = 1) Then
                                    strArrayofWords(CInt(i)) = Mid(strCurrentWord, 1, 2) & LCase(Mid(strCurrentWord, 3, Len(strCurrentWord) - 2))
                                ElseIf (silent = True) Then
                                    ' Which form's isName decides proper-name casing depends on
                                    ' silent: folder import uses frmImportEntireFolderOfTextFiles,
                                    ' otherwise frmCreateNewDorberex.
                                    If (frmImportEntireFolderOfTextFiles.isName(strCurrentWord) = False) Then
                                        strArrayofWords(CInt(i)) = LCase(strCurrentWord)
                                    Else
                                        strArrayofWords(CInt(i)) = StrConv(strCurrentWord.Trim(), VbStrConv.ProperCase)
                                    End If
                                Else
                                    If (frmCreateNewDorberex.isName(strCurrentWord) = False) Then
                                        strArrayofWords(CInt(i)) = LCase(strCurrentWord)
                                    Else
                                        strArrayofWords(CInt(i)) = StrConv(strCurrentWord.Trim(), VbStrConv.ProperCase)
                                    End If
                                End If
                            Else
                                strArrayofWords(CInt(i)) = strCurrentWord
                            End If
                        End If
                        ' This last check ignores periods and overrides the choices above. "IV."
                        ' stays "IV.", and any word made only of I, V, X, L, C, D and M, such as
                        ' "DID", ends up uppercase.
                        If IsRomanNumeral(strArrayofWords(CInt(i)).Replace(".", "")) = True Then strArrayofWords(CInt(i)) = UCase(strArrayofWords(CInt(i)))
                    End If
                Next
                ' Rejoining with single spaces keeps the original spacing, because Split turned
                ' runs of spaces into empty words.
                arrStrings(CInt(dblParagraph)) = Join(strArrayofWords, " ")
            End If
        Next
        Dim writer As System.IO.StreamWriter
        writer = New StreamWriter(strFilename, False, GetFileEncoding(strFilename))
        writer.Write(Join(arrStrings, vbCrLf & vbCrLf))
        writer.Close()
        FixCapitalization = True
        If silent = False Then
            frmCreateNewDorberex.NotifyIcon1.Text = ""
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the text so that each line is followed by a blank line unless the next line begins
    ''' at column 1 with a lowercase ASCII letter. Every line is written with one leading space.
    ''' </summary>
    Function DoubleUpLineBreaks(ByRef strFilename As String, Optional ByVal silent As Boolean = False) As Boolean
        Dim strTextfile, arrStrings() As String, blnIsCapital As Boolean, strPreviousLine As String
        Dim i As Double, dblLastLine As Double
        Dim sb As New StringBuilder()
        strPreviousLine = Nothing
        Dim reader As System.IO.StreamReader = Nothing
        reader = New StreamReader(strFilename, GetFileEncoding(strFilename))
        strTextfile = reader.ReadToEnd().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        reader.Close()
        Dim strTempVar As String
        strTempVar = ""
        arrStrings = Split(strTextfile, vbCrLf)
        dblLastLine = UBound(arrStrings)
        ' An empty element is appended so the look-ahead at i + 1 is valid on the real last line;
        ' that empty line always counts as a break.
        ReDim Preserve arrStrings(CInt(dblLastLine + 1))
        dblLastLine = UBound(arrStrings) - 1
        For i = 0 To dblLastLine
            ' A next line that is empty or starts with whitespace counts as a paragraph start, as
            ' does one starting with a digit or punctuation.
            If Trim(Mid(arrStrings(CInt(i + 1)), 1, 1)) <> "" Then
                If ((Asc(Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) > 96 And (Asc(Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) < 123)) Or _
                    ((Asc(Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) > 64 And (Asc(Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) < 91))) Or _
                    (Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) = "") Then
                    If ((Asc(Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) > 64 And (Asc(Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) < 91)) Or _
                        (Mid(Trim(arrStrings(CInt(i + 1))), 1, 1)) = "") Then
                        blnIsCapital = True
                    ElseIf (Asc(Mid(Trim(arrStrings(i + 1)), 1, 1)) > 96 And (Asc(Mid(Trim(arrStrings(i + 1)), 1, 1)) < 123)) Then
                        blnIsCapital = False
                    Else
                        blnIsCapital = True
                    End If
                Else
                    blnIsCapital = True
                End If
            Else
                blnIsCapital = True
            End If
            ' Example lines "The cat", "sat down." and "Next" become " The cat" CRLF " sat down."
            ' CRLF CRLF " Next" CRLF CRLF.
            If blnIsCapital = True Then
                strTempVar = strTempVar & " " & arrStrings(CInt(i)) & vbCrLf & vbCrLf
                If silent = False Then
                    frmCreateNewDorberex.lblSCHelp.Text = i & " of " & dblLastLine & " lines doubled up."
                End If
            Else
                ' When the next line continues the sentence, a single CRLF is added. The exception
                ' is index dblLastLine - 1, which gets none, so that line runs straight into the
                ' text after it.
                If i <> dblLastLine - 1 Then
                    strTempVar = strTempVar & " " & arrStrings(CInt(i)) & vbCrLf
                Else
                    strTempVar = strTempVar & " " & arrStrings(CInt(i))
                End If
            End If
        Next
        Dim TextLine As String
        ' Every piece between four-CRLF runs except the last has its line breaks removed and its
        ' double spaces folded once into single spaces; the pieces are then rejoined with the same
        ' separator.
        arrStrings = Split(strTempVar, vbCrLf & vbCrLf & vbCrLf & vbCrLf)
        For i = 0 To UBound(arrStrings) - 1
            arrStrings(CInt(i)) = arrStrings(CInt(i)).Replace(vbCrLf, "")
            arrStrings(CInt(i)) = arrStrings(CInt(i)).Replace("  ", " ")
        Next
        TextLine = Join(arrStrings, vbCrLf & vbCrLf & vbCrLf & vbCrLf)
        Dim writer As System.IO.StreamWriter
        writer = New StreamWriter(strFilename, False, GetFileEncoding(strFilename))
        writer.Write(TextLine)
        writer.Close()
        If silent = False Then
            frmCreateNewDorberex.lblSCHelp.Text = ""
        End If
        ' lblSCHelp was just cleared, so this blanks the notify-icon text as well.
        If silent = False Then frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
        DoubleUpLineBreaks = True
    End Function

    ''' <summary>
    ''' Case-insensitive test that every character is one of I, V, X, L, C, D or M. The order is not
    ''' checked, so "mix" and "IIIIM" both pass. Empty or whitespace-only input returns False.
    ''' </summary>
    Function IsRomanNumeral(ByRef strWord As String) As Boolean
        Dim lngCount As Int16, strCurrentLetter As String, strUpperWord As String
        IsRomanNumeral = True
        strUpperWord = UCase(strWord)
        If Trim(strWord) = "" Then
            IsRomanNumeral = False
        Else
            For lngCount = 1 To Len(strUpperWord)
                strCurrentLetter = Mid(strUpperWord, lngCount, 1)
                If (strCurrentLetter = "I") Or (strCurrentLetter = "V") Or (strCurrentLetter = "X") _
                    Or (strCurrentLetter = "L") Or (strCurrentLetter = "C") Or (strCurrentLetter = "D") _
                    Or (strCurrentLetter = "M") Then
                    IsRomanNumeral = True
                Else
                    IsRomanNumeral = False
                    Exit For
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Returns the decimal value of an uppercase Roman numeral as a string. It returns the input
    ''' unchanged if any character is not an uppercase numeral letter, if the sum overflows, or if
    ''' the value is zero.
    ''' </summary>
    Function TranslateRoman(ByRef strWord As String) As String
        Dim lngIndex As Int16, intWordValue As Int16, arrChars() As Char
        TranslateRoman = ""
        intWordValue = 0
        arrChars = strWord.ToCharArray()
        Dim alphaNumerical As New ArrayList()
        For lngIndex = 0 To arrChars.Length - 1
            ' The match is case-sensitive, so "xiv" is returned as "xiv" even though
            ' IsRomanNumeral accepts it.
            Select Case arrChars(lngIndex)
                Case "I"c
                    alphaNumerical.Add("1")
                Case "V"c
                    alphaNumerical.Add("5")
                Case "X"c
                    alphaNumerical.Add("10")
                Case "L"c
                    alphaNumerical.Add("50")
                Case "C"c
                    alphaNumerical.Add("100")
                Case "D"c
                    alphaNumerical.Add("500")
                Case "M"c
                    alphaNumerical.Add("1000")
                Case Else
                    TranslateRoman = strWord
                    Exit Function
            End Select
        Next
        For lngIndex = 0 To arrChars.Length - 1
            If lngIndex = arrChars.Length - 1 Then
                intWordValue += CShort(alphaNumerical.Item(lngIndex)) 'Last letter EX: VLI, the I in VLI
            Else
                Try
                    ' A smaller value before a larger one is added as their difference. "MCMXC"
                    ' gives 1000, then CM as 900, then XC as 90, for 1990.
                    If CShort(alphaNumerical.Item(lngIndex)) < CShort(alphaNumerical.Item(lngIndex + 1)) Then
                        intWordValue += CShort(alphaNumerical.Item(lngIndex + 1)) - CShort(alphaNumerical.Item(lngIndex))
                        ' Changing the loop variable skips the letter already used in the pair, so
                        ' the following Next moves past it.
                        lngIndex += 1
                    Else
                        intWordValue += CShort(alphaNumerical.Item(lngIndex))
                    End If
                Catch ex As Exception
                    intWordValue = 0
                    TranslateRoman = strWord
                    Exit Function
                End Try
            End If
        Next lngIndex
        ' Only an empty input leaves the total at zero, and it comes back as itself.
        If Not intWordValue = 0 Then
            ' The Int16 total is converted to a string here, so "XIV" returns "14".
            TranslateRoman = intWordValue
        Else
            TranslateRoman = strWord
        End If
    End Function

    ''' <summary>
    ''' Converts Roman chapter numbers to digits in two passes. Short lines made of a numeral get
    ''' digits and a line break, and a lone numeral also gets a "Chapter" prefix. Any numeral that
    ''' follows the word "chapter" on the same line is converted too.
    ''' </summary>
    Function TranslateRomanNumeralChaptering(ByRef strFilename As String, Optional ByVal silent As Boolean = False) As Boolean

        Dim strArrayofWords() As String, blnIsWord As Boolean, strPreviousLine As String
        Dim i As Double, shrHighLine As Short, blnIsPrepositions As Boolean
        Dim sb As New StringBuilder()
        strPreviousLine = Nothing
        If silent = False Then frmCreateNewDorberex.lblSCHelp.Text = "Fixing Roman Numeral Chaptering"
        If silent = False Then frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
        Dim reader As System.IO.StreamReader = Nothing
        reader = New StreamReader(strFilename, GetFileEncoding(strFilename))
        strBuffer = reader.ReadToEnd().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        reader.Close()
        Dim arrStrings As String() = Split(strBuffer, vbCrLf)
        Dim strCurrentWord As String
        For i = 0 To arrStrings.Length - 1
            If (Not Trim(arrStrings(CInt(i))) = "") Then
                strArrayofWords = Split(RTrim(arrStrings(CInt(i))), " ")
                ' Only lines of one or two space-separated words are examined. Leading spaces
                ' become empty words and count toward that limit.
                If ((UBound(strArrayofWords) >= 0) And (UBound(strArrayofWords) < 2)) Then
                    shrHighLine = UBound(strArrayofWords)
                Else
                    shrHighLine = -1
                End If
                For j As Short = 0 To shrHighLine
                    strCurrentWord = strArrayofWords(j)
                    ' IsRomanNumeral ignores case, but TranslateRoman converts only uppercase, so
                    ' requiring a changed result skips lowercase words like "mix".
                    blnIsWord = IsRomanNumeral(strCurrentWord) AndAlso TranslateRoman(strCurrentWord) <> strCurrentWord
                    If (blnIsWord = True) Then
                        ' A line holding just "XII" becomes "Chapter 12" plus CRLF; in a two-word
                        ' line such as "PART IV", only the numeral changes, giving "PART 4" plus
                        ' CRLF.
                        If UBound(strArrayofWords) = 0 Then
                            strArrayofWords(j) = "Chapter " & TranslateRoman(strCurrentWord) & vbCrLf
                        Else
                            strArrayofWords(j) = TranslateRoman(strCurrentWord) & vbCrLf
                        End If
                    End If
                Next
                arrStrings(CInt(i)) = Join(strArrayofWords, " ")
            End If
        Next
        ' The flag marks that the next word must be converted. It is raised only when "chapter" is
        ' followed on the same line by a numeral, and cleared after one word.
        blnIsPrepositions = False
        For i = 0 To arrStrings.Length - 1
            If (Not Trim(arrStrings(CInt(i))) = "") Then
                strArrayofWords = Split(RTrim(arrStrings(CInt(i))), " ")
                shrHighLine = UBound(strArrayofWords)
                For zC As Short = 0 To shrHighLine
                    strCurrentWord = strArrayofWords(zC)
                    If blnIsPrepositions = True Then
                        ' Periods, colons and commas are removed and the word is uppercased before
                        ' translating, then one trailing mark is put back. "Chapter xii:" becomes
                        ' "Chapter 12:".
                        If strCurrentWord.EndsWith(".") Then
                            strArrayofWords(zC) = TranslateRoman(strCurrentWord.Replace(".", "").Replace(":", "").Replace(",", "").ToUpper) & "."
                        ElseIf strCurrentWord.EndsWith(":") Then
                            strArrayofWords(zC) = TranslateRoman(strCurrentWord.Replace(".", "").Replace(":", "").Replace(",", "").ToUpper) & ":"
                        ElseIf strCurrentWord.EndsWith(",") Then
                            strArrayofWords(zC) = TranslateRoman(strCurrentWord.Replace(".", "").Replace(":", "").Replace(",", "").ToUpper) & ","
                        Else
                            strArrayofWords(zC) = TranslateRoman(strCurrentWord.Replace(".", "").Replace(":", "").Replace(",", "").ToUpper)
                        End If
                        blnIsPrepositions = False
                    Else
                        ' "chapter" matches in any case. It must not be the last word of the line,
                        ' since the following word is read from the same array.
                        If strCurrentWord.ToUpper = "CHAPTER" And zC < shrHighLine Then
                            Dim currentWord As String = strArrayofWords(zC + 1).Replace(".", "").Replace(":", "").Replace(",", "")
                            If IsRomanNumeral(currentWord) = True Then
                                blnIsPrepositions = True
                            Else
                                blnIsPrepositions = False
                            End If
                        End If
                    End If
                Next
                arrStrings(CInt(i)) = Join(strArrayofWords, " ")
            End If
        Next
        Dim writer As System.IO.StreamWriter
        writer = New StreamWriter(strFilename, False, GetFileEncoding(strFilename))
        writer.Write(Join(arrStrings, vbCrLf))
        writer.Close()
        TranslateRomanNumeralChaptering = True
    End Function

    ''' <summary>
    ''' Replaces each line that is only stars and spaces with line breaks, then does the same for
    ''' lines that are only dashes and spaces. Blank lines match both tests.
    ''' </summary>
    Function RemoveAllStarLines(ByVal filepathandname As String) As Boolean
        Dim strTemp As String
        Dim sb As New StringBuilder()
        Dim reader As System.IO.StreamReader = Nothing
        Dim writer As System.IO.StreamWriter = Nothing
        Dim CleanCode As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim strCodeContent As String = ""
        strTemp = Nothing
        reader = New StreamReader(filepathandname, GetFileEncoding(filepathandname))
        strCodeContent = reader.ReadToEnd.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        reader.Close()
        Dim strLine() As String = Split(strCodeContent, vbCrLf)
        Dim counted As Integer
        Dim i As String
        For counted = 0 To strLine.Length - 1
            i = strLine(counted).Replace(" ", "").Replace("*", "")
            If i = "" Then
                ' AppendLine adds its own terminator after the vbCrLf given, so each matching line
                ' turns into two empty lines.
                sb.AppendLine(vbCrLf)
            Else
                sb.AppendLine(strLine(counted))
            End If
        Next counted
        Dim NewStrArray() As String
        ' The builder's terminators are folded back to CRLF so the dash pass splits the same way
        ' the star pass did.
        strCodeContent = sb.ToString.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        sb.Clear()
        NewStrArray = Split(strCodeContent, vbCrLf)
        For counted = 0 To NewStrArray.Length - 1
            ' Empty lines from the first pass match again here and are doubled a second time.
            i = NewStrArray(counted).Replace(" ", "").Replace("-", "")
            If i = "" Then
                sb.AppendLine(vbCrLf)
            Else
                sb.AppendLine(NewStrArray(counted))
            End If
        Next counted
        writer = New StreamWriter(filepathandname, False, GetFileEncoding(filepathandname))
        writer.Write(sb.ToString)
        writer.Close()
        RemoveAllStarLines = True
    End Function

    ''' <summary>
    ''' Removes every underscore from the file while keeping the line structure.
    ''' </summary>
    Function RemoveAllUnderscores(ByVal filepathandname As String) As Boolean
        Dim fileStr As String
        Dim NewStrBuilder As New StringBuilder()
        Dim reader As System.IO.StreamReader = Nothing
        Dim writer As System.IO.StreamWriter = Nothing
        Dim CleanCode As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim strCodeContent As String = ""
        fileStr = Nothing
        reader = New StreamReader(filepathandname, GetFileEncoding(filepathandname))
        strCodeContent = reader.ReadToEnd.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        reader.Close()
        Dim strLine() As String = Split(strCodeContent, vbCrLf)
        With NewStrBuilder
            Dim i As Integer
            For i = 0 To strLine.Length - 1
                ' AppendLine puts a terminator after every line, including the last, so the
                ' rewritten file always ends with a line break.
                NewStrBuilder.AppendLine(strLine(i).Replace("_", ""))
            Next i
        End With
        writer = New StreamWriter(filepathandname, False, GetFileEncoding(filepathandname))
        writer.Write(NewStrBuilder.ToString)
        writer.Close()
        RemoveAllUnderscores = True
    End Function

    ''' <summary>
    ''' Drops verse-marker words from every non-blank line and rewrites the file. Despite the status
    ''' text, the rule is about colons, not about the first word.
    ''' </summary>
    Function DeBiblify(ByRef strFilename As String, Optional ByVal silent As Boolean = False) As Boolean
        Dim strArrayofWords() As String, strPreviousLine As String
        If silent = False Then frmCreateNewDorberex.lblSCHelp.Text = "Removing the first word from every line"
        If silent = False Then frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
        Dim sb As New StringBuilder()
        strPreviousLine = Nothing
        Dim reader As System.IO.StreamReader = Nothing
        reader = New StreamReader(strFilename, GetFileEncoding(strFilename))
        strBuffer = reader.ReadToEnd().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        reader.Close()
        Dim arrStrings As String() = Split(strBuffer, vbCrLf)
        Dim i As Short, j As Short, strTempvar As String
        Dim shrHighLine As Double, blnIsVerseMarker As Boolean, dblCurrentLine As Double
        shrHighLine = UBound(arrStrings)
        For dblCurrentLine = 0 To shrHighLine
            If Not Trim(arrStrings(CInt(dblCurrentLine))) = "" Then
                strArrayofWords = Split(arrStrings(CInt(dblCurrentLine)), " ")
                If UBound(strArrayofWords) >= 0 Then
                    strTempvar = ""
                    For j = 0 To UBound(strArrayofWords)
                        blnIsVerseMarker = False
                        For i = 1 To Len(strArrayofWords(CInt(j)))
                            ' The colon test does not depend on i, and a colon is itself a
                            ' non-letter. So a word is dropped exactly when its first colon exists
                            ' and is not its final character. "3:16" and "a:b" are dropped, while
                            ' "Note:" and "John" stay.
                            If (Not (Asc(Mid(strArrayofWords(CInt(j)), CInt(i), 1)) > 96 And (Asc(Mid(strArrayofWords(CInt(j)), CInt(i), 1)) < 123)) And _
                                Not ((Asc(Mid(strArrayofWords(CInt(j)), CInt(i), 1)) > 64 And (Asc(Mid(strArrayofWords(CInt(j)), CInt(i), 1)) < 91)))) AndAlso _
                                (InStr(1, strArrayofWords(CInt(j)), ":") > 0 And (Not InStr(1, strArrayofWords(CInt(j)), ":") = Len(strArrayofWords(CInt(j))))) Then
                                blnIsVerseMarker = True
                                Exit For
                            End If
                        Next
                        If blnIsVerseMarker = True Then
                            strTempvar = strTempvar & ""
                        Else
                            ' Kept words are rebuilt with a leading space each; the Trim below
                            ' removes only the space in front of the first word.
                            strTempvar = strTempvar & " " & strArrayofWords(CInt(j))
                        End If
                    Next
                    ' Runs of spaces in the source become empty words, which pass the test and are
                    ' kept. Inner double spaces therefore survive, and only the ends are trimmed.
                    arrStrings(CInt(dblCurrentLine)) = Trim(strTempvar)
                End If
                If silent = False Then
                    frmCreateNewDorberex.lblSCHelp.Text = dblCurrentLine & " of " & shrHighLine & " cleaned of verse markers."
                End If
                If silent = False Then frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
            End If
        Next
        Dim writer As System.IO.StreamWriter
        writer = New StreamWriter(strFilename, False, GetFileEncoding(strFilename))
        ' Lines are rejoined with CRLF, so blank lines and the line count are unchanged.
        writer.Write(Join(arrStrings, vbCrLf))
        writer.Close()
        If silent = False Then
            frmCreateNewDorberex.lblSCHelp.Text = ""
        End If
        If silent = False Then frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
        DeBiblify = True
    End Function

End Module
