' Converts a text file into numbered line records in rsLines and passes them on for paging.
' JustDoIt sets the page width and lines per page from nFontSize, reads the file in the encoding
' GetFileEncoding picks, and normalizes line breaks. It then either checks line lengths only, or
' fills rsLines through TextFileToLineRecordsSimple (one record per source line) or
' TextFileToLineRecords (paragraphs reflowed to the width), followed by RipToPages and cleanup.
' Both fillers share the module counter lngCurrentLine, which JustDoIt resets to zero.
' myfuncCenteredLine pads or splits a string to center it at the current font size.
Imports System.IO 'So we are able to read the file
Imports ADODB

Partial Module DorberexFunctions


    ''' <summary>
    ''' Returns True in check mode when every line fits nWidth, and otherwise returns True once the
    ''' records are built and paged. It returns False on the first over-long line or when the check
    ''' throws. strBuffer is the shared module buffer and is overwritten on each call. Errors from
    ''' opening or reading the file are not caught here and reach the caller.
    ''' </summary>
    Function JustDoIt(ByRef strFilename As String, Optional ByRef blnCheckLineLengths As Boolean = False, Optional ByVal silent As Boolean = False) As Boolean

        Dim lngLineCount As Double
        Dim blnCoolCountersFied As Boolean
        Dim strProducedString As String = ""
        Dim sReader As System.IO.StreamReader = Nothing
        Dim sWriter As System.IO.StreamWriter = Nothing
        Dim sbBuffer As New System.Text.StringBuilder

        ' Record numbering restarts at zero here; the two filler functions only increment it.
        lngCurrentLine = 0

        CLearLinesTable(True)
        Application.DoEvents()

        'Set the Font size stuff
        If nFontSize = 7 Then
            ' Only sizes 7 to 10 set the width and page depth; any other size leaves the previous
            ' nWidth and nLinesPerPage in place. myfuncCenteredLine repeats the same table.
            nWidth = 73
            nLinesPerPage = 39
        ElseIf nFontSize = 8 Then
            nWidth = 64
            nLinesPerPage = 30
        ElseIf nFontSize = 9 Then
            nWidth = 57
            nLinesPerPage = 28
        ElseIf nFontSize = 10 Then
            nWidth = 53
            nLinesPerPage = 24
        End If

        ' GetFileEncoding only inspects the byte order mark; files without one are read with
        ' Encoding.Default.
        sReader = New StreamReader(strFilename, GetFileEncoding(strFilename))


        'Read the raw text file into a big string
        strBuffer = sReader.ReadToEnd().Replace(vbCrLf, vbLf).Replace(vbLf, Environment.NewLine)

        ' The read above turns CRLF into LF and then every LF into Environment.NewLine, so Windows
        ' and Unix files split on the same separator below; a lone CR is left as it is.
        sReader.Close()


        Application.DoEvents()

        If blnCheckLineLengths Then

            ' Each element is one source line; a trailing newline gives a final empty element,
            ' which always passes the check.
            Dim arrLines() As String = Split(strBuffer, Environment.NewLine)

            Try
                'Look for lines longer than the page width
                For lngLineCount = 0 To UBound(arrLines)
                    ' The reported line number is the zero-based array index, so the first line
                    ' shows as 0.
                    If Len(arrLines(lngLineCount)) > nWidth Then
                        If Not silent Then MsgBox("Line number " & lngLineCount & " is " & Len(arrLines(lngLineCount)) & " characters long." & vbNewLine & "The maximum length of a line at this Font size is " & nWidth)
                        blnCoolCountersFied = False
                        ' Jumping straight to the result skips the remaining lines and all
                        ' conversion and paging.
                        GoTo ENDOFSUB
                    End If
                Next
                blnCoolCountersFied = True

            Catch ex As Exception
                Err.Clear()
                blnCoolCountersFied = False
            End Try
        Else
            Dim blnCoolCounters As Boolean

            ' If the user wanted to maintain the formatting of their text file when making the Gootiebook ...
            If blnMaintainFormatting And blnCanMaintainFormatting Then
                ' The value returned on this path comes from blnCoolCountersFied, set to True
                ' after the filler runs, not from this Boolean.
                blnCoolCounters = TextFileToLineRecordsSimple(strBuffer)
            Else
                ' ... Otherwise, don't maintain formatting and have Dorberex format the text for maximum space utilization on the pages
                blnCoolCounters = TextFileToLineRecords(strBuffer)
            End If

            Application.DoEvents()

            blnCoolCountersFied = True

            ' Status text is skipped here when silent, but the cleanup messages further down are
            ' written in either case.
            If Not silent Then frmCreateNewDorberex.lblSCHelp.Text = "Done Ripping lines ... Starting Page Compilation"
            If Not silent Then frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
            If Not silent Then frmCreateNewDorberex.Refresh()
            Application.DoEvents()
            'Walk through the rows of linerecords and place them into pages table
            RipToPages()

            frmCreateNewDorberex.lblSCHelp.Text = "Cleaning up"
            frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
            frmCreateNewDorberex.Refresh()
            CLearLinesTable(False)
            frmCreateNewDorberex.lblSCHelp.Text = "Finished"
            frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
            frmCreateNewDorberex.Refresh()

            'Ensure that there are no orphan pages hiding in the Pages table
            Try
                ' When recreating, the book under nRecreationId is deleted only after the new
                ' pages are built; any exception from the delete is discarded and does not change
                ' the result.
                If blnRecreating Then
                    DeleteABook(nRecreationId)
                End If
            Catch ex As Exception

            End Try
        End If


ENDOFSUB:

        JustDoIt = blnCoolCountersFied


    End Function

    ''' <summary>
    ''' Writes one rsLines record per source line, keeping the text as is and appending
    ''' Environment.NewLine. For "a" &amp; NewLine &amp; "b" with lngCurrentLine at 0, it writes "a"
    ''' plus NewLine as 0 and "b" plus NewLine as 1. A file ending in a newline adds a last record
    ''' holding only the newline. Whitespace-only input writes nothing, and the function always
    ''' returns True.
    ''' </summary>
    Function TextFileToLineRecordsSimple(ByRef sBigString As String) As Boolean


        Dim lngLineCount As Double
        Dim lngMax As Integer
        Dim MyStrings() As String
        Dim strAString As String
        Dim myAddition As String = ""

        If Len(Trim(sBigString)) > 0 Then
            strAString = Environment.NewLine

            MyStrings = Split(sBigString, strAString, , vbTextCompare)

            If UBound(MyStrings) >= 0 Then
                lngMax = UBound(MyStrings)
                For lngLineCount = 0 To UBound(MyStrings)

                    rsLines.AddNew()
                    rsLines("LineNumber").Value = lngCurrentLine
                    myAddition = MyStrings(lngLineCount) & strAString
                    rsLines("LineContent").Value = myAddition
                    ' Each record is committed with UpdateBatch as soon as it is filled, one call
                    ' per line.
                    rsLines.UpdateBatch()

                    myAddition = ""
                    lngCurrentLine = lngCurrentLine + 1

                    ' Progress shows at indexes 0, 200, 400 and so on; lngMax is the last index,
                    ' not the count.
                    If (lngLineCount Mod 200) = 0 Then
                        frmCreateNewDorberex.lblSCHelp.Text = lngLineCount & " of " & lngMax & " blocks completed"
                        frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
                        frmCreateNewDorberex.Refresh()
                    End If
                Next
            End If
        End If


ENDOFSUB:
        TextFileToLineRecordsSimple = True

    End Function

    ''' <summary>
    ''' Reflows text paragraph by paragraph: line breaks inside a paragraph become spaces, and the
    ''' words are packed greedily into lines. A paragraph of two or more words is followed by a
    ''' record holding only Environment.NewLine as a separator. Words too long for a line are first
    ''' cut into chunks. Whitespace-only input writes nothing, and the function always returns True.
    ''' </summary>
    Function TextFileToLineRecords(ByRef sBigString As String) As Boolean
        Dim lngLineCount As Double
        Dim RowCount2 As Double
        Dim myMaxRowCount As Integer
        Dim MyStrings() As String
        Dim firstOrderStrings() As String
        Dim strAString As String
        Dim strBuffer2 As String = ""
        Dim myAddition As String = ""

        If Len(Trim(sBigString)) > 0 Then
            strAString = Environment.NewLine

            ' Splitting on two newlines in a row makes each element one paragraph.
            MyStrings = Split(sBigString, strAString & strAString, , vbTextCompare)

            ' Three newlines in a row leave one newline at the start of the next paragraph, which
            ' the Replace below turns into a space and Trim removes.
            If UBound(MyStrings) >= 0 Then
                myMaxRowCount = UBound(MyStrings)
                For lngLineCount = 0 To UBound(MyStrings)

                    Dim myList As New ArrayList()
                    Dim sWords() As String
                    Dim i As Short
                    Dim j As Short

                    i = 0
                    j = 0

                    ' Consecutive spaces produce empty words, which are kept and later joined with
                    ' single spaces. An empty paragraph gives one empty word, so it takes the
                    ' single-word path below.
                    sWords = Split(Trim(Replace(MyStrings(lngLineCount), Environment.NewLine, " ")), " ", , vbTextCompare)
                    'put them into two piles, the strings that cannot be cut 
                    For k = 0 To sWords.Length() - 1
                        ' Words shorter than nWidth - 2 pass through whole; longer ones are cut
                        ' into pieces of nWidth - 2. With nWidth 53 the piece size is 51: a
                        ' 120-character word gives 120 \ 51 = 2 with remainder 18, so i = 3 pieces
                        ' of 51, 51 and 18. A word of exactly 51 gives i = 1 and stays whole.
                        If sWords(k).Length() < nWidth - 2 Then
                            myList.Add(CStr(sWords(k).ToString()))
                        Else
                            i = CShort(sWords(k).Length() \ (nWidth - 2))
                            If sWords(k).Length() Mod (nWidth - 2) <> 0 Then i += CShort(1)
                            For j = 0 To i - 1
                                If j <> i - 1 Then
                                    myList.Add(CStr(sWords(k).ToString().Substring(j * (nWidth - 2), nWidth - 2)))
                                Else
                                    myList.Add(CStr(sWords(k).ToString().Substring(j * (nWidth - 2))))
                                End If
                            Next
                        End If
                    Next

                    firstOrderStrings = CType(myList.ToArray(GetType(String)), String())

                    If UBound(firstOrderStrings) >= 1 Then

                        ' strBuffer2 holds the line being built; it starts with the first word and
                        ' is flushed to a record when the next word would not fit.
                        strBuffer2 = firstOrderStrings(0)
                        For RowCount2 = 1 To UBound(firstOrderStrings)
                            If RowCount2 <> UBound(firstOrderStrings) Then
                                ' Len(a & b) + 2 < nWidth means the joined line a & " " & b is at
                                ' most nWidth - 2 characters, so with nWidth 53 inner lines reach
                                ' 51 characters.
                                If Len(strBuffer2 & firstOrderStrings(RowCount2)) + 2 < nWidth Then
                                    strBuffer2 = strBuffer2 & " " & firstOrderStrings(RowCount2)
                                Else

                                    rsLines.AddNew()
                                    rsLines("LineNumber").Value = lngCurrentLine
                                    myAddition = strBuffer2 & strAString
                                    rsLines("LineContent").Value = myAddition
                                    rsLines.UpdateBatch()

                                    myAddition = ""
                                    lngCurrentLine = lngCurrentLine + 1
                                    strBuffer2 = firstOrderStrings(RowCount2)

                                End If
                            Else

                                ' The last word is tested with its space counted, so the final
                                ' line is held to nWidth - 3 characters. The record is opened
                                ' before the test and filled in either branch.
                                rsLines.AddNew()
                                rsLines("LineNumber").Value = lngCurrentLine
                                If Len(strBuffer2 & " " & firstOrderStrings(RowCount2)) + 2 < nWidth Then
                                    myAddition = strBuffer2 & " " & firstOrderStrings(RowCount2) & strAString
                                    rsLines("LineContent").Value = myAddition
                                    rsLines.UpdateBatch()

                                    myAddition = ""
                                    lngCurrentLine = lngCurrentLine + 1

                                    'We now make another line record
                                    rsLines.AddNew()
                                    rsLines("LineNumber").Value = lngCurrentLine
                                    rsLines("LineContent").Value = strAString
                                    rsLines.UpdateBatch()
                                    lngCurrentLine = lngCurrentLine + 1
                                    strBuffer2 = ""
                                Else
                                    ' When the last word does not fit, the buffer becomes one
                                    ' line, the last word its own line, and then the separator
                                    ' record follows.
                                    myAddition = strBuffer2 & strAString
                                    rsLines("LineContent").Value = myAddition
                                    rsLines.UpdateBatch()

                                    myAddition = ""
                                    lngCurrentLine = lngCurrentLine + 1

                                    rsLines.AddNew()
                                    rsLines("LineNumber").Value = lngCurrentLine
                                    rsLines("LineContent").Value = firstOrderStrings(RowCount2) & strAString
                                    rsLines.UpdateBatch()
                                    lngCurrentLine = lngCurrentLine + 1
                                    strBuffer2 = ""

                                    rsLines.AddNew()
                                    rsLines("LineNumber").Value = lngCurrentLine
                                    rsLines("LineContent").Value = strAString
                                    rsLines.UpdateBatch()
                                    lngCurrentLine = lngCurrentLine + 1

                                    strBuffer2 = ""
                                End If
                            End If


                        Next
                    ElseIf UBound(firstOrderStrings) <> -1 Then

                        ' A one-word paragraph is written as a single line with no separator
                        ' record after it. strBuffer2 is empty here after any earlier paragraph.
                        rsLines.AddNew()
                        rsLines("LineNumber").Value = lngCurrentLine
                        myAddition = strBuffer2 & firstOrderStrings(0) & strAString
                        rsLines("LineContent").Value = myAddition
                        rsLines.UpdateBatch()

                        lngCurrentLine = lngCurrentLine + 1
                        strBuffer2 = ""
                        myAddition = ""
                    Else
                        ' Reached only when the word list is empty. The raw paragraph is written
                        ' if shorter than nWidth, with a newline added only when it is empty or a
                        ' bare newline, and a separator record follows. Longer paragraphs write
                        ' nothing.
                        If Len(MyStrings(lngLineCount)) < nWidth Then

                            rsLines.AddNew()
                            rsLines("LineNumber").Value = lngCurrentLine

                            If MyStrings(lngLineCount) = strAString Or MyStrings(lngLineCount) = "" Then
                                myAddition = MyStrings(lngLineCount) & strAString
                            Else
                                myAddition = MyStrings(lngLineCount)
                            End If
                            rsLines("LineContent").Value = myAddition
                            rsLines.UpdateBatch()

                            lngCurrentLine = lngCurrentLine + 1
                            strBuffer2 = ""
                            myAddition = ""

                            rsLines.AddNew()
                            rsLines("LineNumber").Value = lngCurrentLine
                            rsLines("LineContent").Value = strAString
                            rsLines.UpdateBatch()
                            lngCurrentLine = lngCurrentLine + 1

                        End If
                    End If

                    ' Progress counts paragraphs, not output lines.
                    If (lngLineCount Mod 200) = 0 Then
                        frmCreateNewDorberex.lblSCHelp.Text = lngLineCount & " of " & myMaxRowCount & " blocks completed"
                        frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
                        frmCreateNewDorberex.Refresh()
                    End If


                Next
            End If
        End If


        TextFileToLineRecords = True


    End Function

    ''' <summary>
    ''' Returns the first of UTF-16 big endian, UTF-16 little endian and UTF-8 whose byte order mark
    ''' (FE FF, FF FE, EF BB BF) matches the file's first bytes, and Encoding.Default otherwise. An
    ''' IOException, including a missing file, also ends in Encoding.Default.
    ''' </summary>
    Function GetFileEncoding(ByVal FileName As String) As System.Text.Encoding
        Dim Ret As System.Text.Encoding = Nothing

        Dim FI As New System.IO.FileInfo(FileName)
        Dim FS As System.IO.FileStream = Nothing

        Try
            Dim Preamble() As Byte
            Dim i As Integer
            Dim j As Integer
            Dim ConfirmedAnswer As Boolean

            FS = FI.OpenRead
            Dim CandidateEncoding() As System.Text.Encoding = {System.Text.Encoding.BigEndianUnicode, System.Text.Encoding.Unicode, System.Text.Encoding.UTF8}

            i = 0
            Do While Ret Is Nothing AndAlso i < CandidateEncoding.Length
                ' The stream is rewound for each candidate, since the previous comparison consumed
                ' bytes.
                FS.Position = 0
                Preamble = CandidateEncoding(i).GetPreamble 'Preamble of UTF8, UTF16, etc
                ConfirmedAnswer = True
                j = 0
                Do While ConfirmedAnswer AndAlso j < Preamble.Length
                    ' ReadByte gives -1 at end of file, which never equals a byte, so a file
                    ' shorter than the mark fails that candidate.
                    ConfirmedAnswer = Preamble(j) = FS.ReadByte
                    j += 1
                Loop
                If ConfirmedAnswer Then Ret = CandidateEncoding(i)
                i += 1
            Loop
        Catch exIO As System.IO.IOException
            'A problem occurred calling OpenRead
        Finally
            If FS IsNot Nothing Then FS.Close()
        End Try

        'We've done our best
        If Ret Is Nothing Then Ret = System.Text.Encoding.Default

        Return Ret
    End Function

    ''' <summary>
    ''' Centers strTempString within a character count picked from nFontSize, and as a side effect
    ''' sets nWidth and nLinesPerPage the same way JustDoIt does. Lengths are measured before
    ''' trimming. Shorter strings are left-padded, and one of exactly the count is returned as is.
    ''' One longer but under twice the count minus 2 is split at a space into two centered lines.
    ''' Anything longer, or with no space past the middle, is cut to the count.
    ''' </summary>
    Function myfuncCenteredLine(ByRef strTempString As String) As String
        'YO DAMMIT< SET WIDTH LENGTH ACCORTING TO FONT SIZE>
        If nFontSize = 7 Then
            nWidth = 73
            nLinesPerPage = 39
        ElseIf nFontSize = 8 Then
            nWidth = 64
            nLinesPerPage = 30
        ElseIf nFontSize = 9 Then
            nWidth = 57
            nLinesPerPage = 28
        ElseIf nFontSize = 10 Then
            nWidth = 53
            nLinesPerPage = 24
        End If


        Dim strReturnMe As String = ""
        Dim intSpaceCount, intCharsInStrTempString As Short

        If nFontSize = 7 Then
            intCharsInStrTempString = 73
        ElseIf nFontSize = 8 Then
            intCharsInStrTempString = 64
        ElseIf nFontSize = 9 Then
            intCharsInStrTempString = 57
        ElseIf nFontSize = 10 Then
            ' Size 10 centers on 55 characters, not the nWidth of 53 set above; unknown sizes also
            ' use 55.
            intCharsInStrTempString = 55
        Else
            intCharsInStrTempString = 55
        End If


        If Len(strTempString) < intCharsInStrTempString Then
            ' Padding is half the free space, rounded down: with count 57 and "Chapter One" (11
            ' characters) it is (57 - 11) \ 2 = 23 spaces. No right padding is added.
            intSpaceCount = (intCharsInStrTempString - Len(Trim(strTempString))) \ 2
            strReturnMe = Space(intSpaceCount) & Trim(strTempString)
        ElseIf Len(strTempString) = intCharsInStrTempString Then
            strReturnMe = strTempString
        ElseIf Len(strTempString) > intCharsInStrTempString And Len(strTempString) < (intCharsInStrTempString * 2 - 2) Then

            'don't get me wrong it randomly works every other time..if I am lucky
            'I fucking wrote this so long ago that I forgot i even was trying to do

            intSpaceCount = InStr(Len(strTempString) \ 2, strTempString, " ")
            ' The InStr search starts at the one-based position Len \ 2, so the split uses the
            ' first space at or after the middle; for an 80-character string the search starts at
            ' 40.
            If intSpaceCount = 0 Then
                strReturnMe = Mid(strTempString, 1, intCharsInStrTempString)
            Else
                ' The first part keeps the space at its end and the second part starts with it;
                ' Trim drops it from both halves.
                Dim strFirstPart As String = Mid(strTempString, 1, intSpaceCount)
                Dim strSecondPart As String = Mid(strTempString, intSpaceCount)
                ' Math.Max stops the pad count going negative when the only space lies so far
                ' right that the first half is longer than the count, since Space rejects a
                ' negative length.
                strReturnMe = Space(Math.Max(0, (intCharsInStrTempString - Len(Trim(strFirstPart))) \ 2)) & Trim(strFirstPart) & Environment.NewLine & Space(Math.Max(0, (intCharsInStrTempString - Len(Trim(strSecondPart))) \ 2)) & Trim(strSecondPart)
            End If

        Else
            ' Strings at or above twice the count minus 2 are cut to the count with no centering;
            ' for a count of 55 that means 108 or more characters.
            strReturnMe = Mid(strTempString, 1, intCharsInStrTempString)
        End If

SKIPIT:
        myfuncCenteredLine = strReturnMe
    End Function

End Module
