' Loads a chosen book from the library recordset into the library form and supports the reading
' views. GetABook filters the shared rsDorberexLibrary recordset to one book, opens rsDorberexBook
' over its first pages, fills the preview and metadata controls, and writes back a missing page
' count, normalized title or creation date through cnDorberexLibrary. It calls loadMetaCategories,
' which reads _tbMetaData_5, and leaves a file path in a Tag that openOriginalTextFile reads.
' GetFillerLines pads page text for the current font size, RecordsetToDataTable copies an ADO
' recordset into a DataTable, and CLearLinesTable empties LinesTbl.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Module DorberexFunctions


    ''' <summary>
    ''' Works through the module-level recordset rsDorberexLibrary, which must already be open; the
    ''' filter set here narrows it to the chosen book and is cleared at the end, so other code sees
    ''' the whole library again. It also sets the shared nFontSize, lngCurrentBookID, title and
    ''' author strings, and rsDorberexBook.
    ''' </summary>
    Public Sub GetABook(ByRef lngBookID As Integer)
        'CHANGES  BOOK IN READER VIEW
        If rsDorberexLibrary Is Nothing Then Exit Sub
        rsDorberexLibrary.Filter = "BookID=" & lngBookID & ""
        If (rsDorberexLibrary.RecordCount > 0) Then
            nFontSize = CShort(rsDorberexLibrary.Fields("BookFontSize").Value)
            lngCurrentBookID = lngBookID

        Else
            ' An unknown BookID falls back to font size 9 and leaves lngCurrentBookID unchanged;
            ' the display block below is skipped, so only the list Tag and status text are
            ' cleared.
            nFontSize = 9
        End If
        'RE OPEN A PROPER RECORDSET BASED ON THIS FILTER
        rsDorberexBook = New ADODB.Recordset
        ' Only pages numbered below 7 are fetched, in ascending order; the static cursor reports a
        ' RecordCount, which the next test relies on.
        SQLDorberexBook = "SELECT BookID, PageNumber, PageContent FROM PagesTbl WHERE BookID=" & lngBookID & " AND PageNumber<7 ORDER BY PageNumber ASC"
        rsDorberexBook.Open(SQLDorberexBook, cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        If rsDorberexBook.RecordCount > 0 And rsDorberexLibrary.RecordCount > 0 Then
            rsDorberexBook.MoveFirst()
            ' With more than four pages fetched, the cursor moves four records past the first, so
            ' the preview shows the fifth fetched page, not the first.
            If rsDorberexBook.RecordCount > 4 Then
                rsDorberexBook.Move(4)
            End If

            'SHOW THE FIRST PAGE OF THE BOOK
            frmDorberexLibrary.tbPreview.Font = New System.Drawing.Font("Arial Unicode MS", nFontSize)
            frmDorberexLibrary.tbPreview.Text = rsDorberexBook.Fields("PageContent").Value
            frmDorberexLibrary.tbBookComment.Text = rsDorberexLibrary.Fields("BookComment").Value
            frmDorberexLibrary.tbEditComment.Text = frmDorberexLibrary.tbBookComment.Text

            strCurrentBookTitle = rsDorberexLibrary.Fields("BookTitle").Value
            strCurrentBookAuthor = rsDorberexLibrary.Fields("BookAuthor").Value

            'FILL SECOND TAB
            frmDorberexLibrary._tbMetaData_0.Text = rsDorberexLibrary.Fields("BookID").Value
            ' Apostrophes are stored doubled, as the normalized-title update below writes them, so
            ' they are undoubled for display; appending an empty string turns a DBNull field into
            ' empty text.
            frmDorberexLibrary._tbMetaData_1.Text = (rsDorberexLibrary.Fields("BookFullTitle").Value & "").ToString().Replace("''", "'")
            frmDorberexLibrary._tbMetaData_2.Text = (rsDorberexLibrary.Fields("BookFullAuthor").Value & "").ToString().Replace("''", "'")
            frmDorberexLibrary._tbMetaData_3.Text = rsDorberexLibrary.Fields("BookFontSize").Value
            frmDorberexLibrary._tbMetaData_4.Text = rsDorberexLibrary.Fields("BookMarkedAt").Value
            frmDorberexLibrary._tbMetaData_5.Text = rsDorberexLibrary.Fields("BookCategory").Value
            ' Must come after _tbMetaData_5 is set, because loadMetaCategories reads the category
            ' IDs from that textbox.
            Call loadMetaCategories()
            'SEE HOW MANY PAGES THERE ARE FOR THE BOOK
            frmDorberexLibrary._tbMetaData_6.Text = (rsDorberexLibrary.Fields("BookPageCount").Value) & ("")
            'MAKE SURE IT GETS CALCULATED AND UPDATED
            If frmDorberexLibrary._tbMetaData_6.Text = "" Then
                ' A blank page count is computed by GetCount over PagesTbl for this book and
                ' written to BooksTbl; the requery lets the next line show the new value.
                cnDorberexLibrary.Execute("UPDATE BooksTbl SET BookPageCount = " & GetCount("PagesTbl", "WHERE BookID = " & lngBookID, "") & " WHERE BookID = " & lngBookID & "")
                rsDorberexLibrary.Requery()
                frmDorberexLibrary._tbMetaData_6.Text = (rsDorberexLibrary.Fields("BookPageCount").Value) & ("")
            End If

            'GET THE REST
            frmDorberexLibrary._tbMetaData_7.Text = (rsDorberexLibrary.Fields("BookOriginalPublisher").Value) & ("")
            frmDorberexLibrary._tbMetaData_8.Text = (rsDorberexLibrary.Fields("BookOriginalPublishYear").Value) & ("")
            frmDorberexLibrary._tbMetaData_9.Text = (rsDorberexLibrary.Fields("BookCopyrightYear").Value) & ("")
            frmDorberexLibrary._tbMetaData_10.Text = (rsDorberexLibrary.Fields("BookExtendedRightsDeclaration").Value) & ("")
            frmDorberexLibrary._tbMetaData_11.Text = (rsDorberexLibrary.Fields("BookAcknowledgements").Value) & ("")
            frmDorberexLibrary._tbMetaData_12.Text = (rsDorberexLibrary.Fields("BookISBNCode").Value) & ("")

            '//SPECIAL
            frmDorberexLibrary._tbMetaData_13.Text = (VB.Replace(rsDorberexLibrary.Fields("BookNormalizedTitle").Value, "''", "'")) & ("")
            If frmDorberexLibrary._tbMetaData_13.Text = "" Then
                Dim strSomeTitle As String
                ' Moves a leading article to the end for sorting: "The Hobbit" becomes "Hobbit,
                ' The" and "A Tale" becomes "Tale, A"; titles of three characters or fewer are
                ' kept as trimmed.
                If frmDorberexLibrary._tbMetaData_1.Text.Length > 3 AndAlso UCase(Mid(Trim(frmDorberexLibrary._tbMetaData_1.Text), 1, 4)) = "THE " Then
                    strSomeTitle = Trim(Mid(Trim(frmDorberexLibrary._tbMetaData_1.Text), 4, VB.Len(Trim(frmDorberexLibrary._tbMetaData_1.Text)) - 3)) & ", The"
                ElseIf frmDorberexLibrary._tbMetaData_1.Text.Length > 3 AndAlso UCase(Mid(Trim(frmDorberexLibrary._tbMetaData_1.Text), 1, 2)) = "A " Then
                    strSomeTitle = Trim(Mid(Trim(frmDorberexLibrary._tbMetaData_1.Text), 2, VB.Len(Trim(frmDorberexLibrary._tbMetaData_1.Text)) - 1)) & ", A"
                Else
                    strSomeTitle = Trim(frmDorberexLibrary._tbMetaData_1.Text)
                End If
                ' Single and double quotes are both doubled and the value is wrapped in double
                ' quotes to form the SQL literal.
                cnDorberexLibrary.Execute("UPDATE BooksTbl SET BookNormalizedTitle = """ & Trim(VB.Replace(VB.Replace(strSomeTitle, "'", "''"), """", """""")) & """ WHERE BookID = " & lngBookID & "")
                rsDorberexLibrary.Requery()
            End If
            frmDorberexLibrary._tbMetaData_14.Text = (rsDorberexLibrary.Fields("BookCountryOfOriginalPublishing").Value) & ("")
            frmDorberexLibrary._tbMetaData_15.Text = (rsDorberexLibrary.Fields("BookOriginalLanguage").Value) & ("")
            frmDorberexLibrary._tbMetaData_16.Text = (rsDorberexLibrary.Fields("BookDedication").Value) & ("")
            frmDorberexLibrary._tbMetaData_17.Text = (rsDorberexLibrary.Fields("BookBackCoverText").Value) & ("")
            frmDorberexLibrary._tbMetaData_18.Text = (rsDorberexLibrary.Fields("BookJacketText").Value) & ("")
            frmDorberexLibrary._tbMetaData_19.Text = (rsDorberexLibrary.Fields("BookSourceOrganization").Value) & ("")
            frmDorberexLibrary._tbMetaData_20.Text = (rsDorberexLibrary.Fields("BookDigitizersName").Value) & ("")
            frmDorberexLibrary._tbMetaData_21.Text = (rsDorberexLibrary.Fields("BookProofReaderName").Value) & ("")
            If rsDorberexLibrary.Fields("BookEditedFromOriginal").Value = True Then
                frmDorberexLibrary.chbEditedFromOriginal.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                frmDorberexLibrary.chbEditedFromOriginal.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If rsDorberexLibrary.Fields("BookCreationDate").Value Is DBNull.Value Then
                ' A missing creation date is stamped with today's date, formatted MM/dd/yyyy with
                ' the invariant culture inside # delimiters so the date literal is month-first
                ' whatever the machine's locale; the requery lets the next line format it.
                cnDorberexLibrary.Execute("UPDATE BooksTbl SET BookCreationDate = #" & Now().ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# WHERE BookID = " & lngBookID & "")
                rsDorberexLibrary.Requery()
            End If
            frmDorberexLibrary._tbMetaData_23.Text = FormatDateTime(rsDorberexLibrary.Fields("BookCreationDate").Value, DateFormat.ShortDate)
            frmDorberexLibrary._tbMetaData_24.Text = (rsDorberexLibrary.Fields("BookISBN13Code").Value) & ("")
            frmDorberexLibrary._tbMetaData_25.Text = (rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value) & ("")

            'SEE IF THE FILE LOCATION EVEN EXISTS, IF IT DOES; TURN LED ON; OTHERWISE; TURN OFF.
            If frmDorberexLibrary._tbMetaData_25.Text.Trim <> "" Then
                If IO.File.Exists(frmDorberexLibrary._tbMetaData_25.Text.Trim) = True Then
                    frmDorberexLibrary.pbOriginalFileExists.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
                    frmDorberexLibrary.pbOriginalFileExists.Enabled = True
                    frmDorberexLibrary.pbOriginalFileExists.Tag = frmDorberexLibrary._tbMetaData_25.Text.Trim
                Else
                    frmDorberexLibrary.pbOriginalFileExists.BackColor = System.Drawing.Color.Gray
                    frmDorberexLibrary.pbOriginalFileExists.Enabled = False
                    frmDorberexLibrary.pbOriginalFileExists.Tag = ""
                End If
            Else
                frmDorberexLibrary.pbOriginalFileExists.BackColor = System.Drawing.Color.Gray
                frmDorberexLibrary.pbOriginalFileExists.Enabled = False
                frmDorberexLibrary.pbOriginalFileExists.Tag = ""
            End If
            ' Builds the status text; the stored bookmark is shown three lower, so a BookMarkedAt
            ' of 10 displays as page 7.
            frmDorberexLibrary.lstbxBooks.Tag = rsDorberexLibrary.Fields("BookTitle").Value.replace("''", "'") & " by " & rsDorberexLibrary.Fields("BookAuthor").Value & " - " & rsDorberexLibrary.Fields("BookPageCount").Value & " pages - Bookmarked at page: " & CStr(rsDorberexLibrary.Fields("BookMarkedAt").Value - 3)
            frmDorberexLibrary._cmdEditMeta_0.Enabled = False
        Else
            frmDorberexLibrary.lstbxBooks.Tag = ""
        End If
        ' Clearing the filter restores the full library recordset; DoEvents lets pending messages
        ' run before the status label is set from the Tag, which is empty when the book was not
        ' found.
        rsDorberexLibrary.Filter = ADODB.FilterGroupEnum.adFilterNone
        System.Windows.Forms.Application.DoEvents()
        frmDorberexLibrary.lblTaskbarPrompt.Text = frmDorberexLibrary.lstbxBooks.Tag

    End Sub


    ''' <summary>
    ''' Runs only when the library recordset has rows and GetABook has left a path in the
    ''' indicator's Tag, and checks again that the file exists before passing the path to
    ''' Process.Start.
    ''' </summary>
    Public Sub openOriginalTextFile()

        If rsDorberexLibrary IsNot Nothing Then
            If rsDorberexLibrary.RecordCount > 0 Then

                If frmDorberexLibrary.pbOriginalFileExists.Tag.trim <> "" Then
                    If IO.File.Exists(frmDorberexLibrary.pbOriginalFileExists.Tag.trim) = True Then
                        System.Diagnostics.Process.Start(frmDorberexLibrary.pbOriginalFileExists.Tag.trim)
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds tbMetaCategories by comparing each dotted ID from _tbMetaData_5 against every
    ''' CategoriesListItem in lstbxCategories, so names come out in the field's order, one per
    ''' CRLF-terminated line. For example "3.7" with items 3 and 7 present yields their two names;
    ''' an ID listed twice gives its name twice, and an ID with no matching item adds nothing.
    ''' </summary>
    Public Sub loadMetaCategories()
        Dim i As Short
        Dim j As Short
        Dim ovArray() As String

        frmDorberexLibrary.tbMetaCategories.Clear()
        ' BookCategory holds category IDs separated by dots; empty parts, from an empty field or
        ' a stray dot, are skipped because CDbl cannot convert them.
        ovArray = Split(frmDorberexLibrary._tbMetaData_5.Text, ".")
        For i = 0 To UBound(ovArray)
            For j = 0 To frmDorberexLibrary.lstbxCategories.Items.Count - 1
                If ovArray(i) <> "" AndAlso DirectCast(frmDorberexLibrary.lstbxCategories.Items(j), CategoriesListItem).CategoryID = CDbl(ovArray(i)) Then
                    frmDorberexLibrary.tbMetaCategories.Text = frmDorberexLibrary.tbMetaCategories.Text & CStr(DirectCast(frmDorberexLibrary.lstbxCategories.Items(j), CategoriesListItem).CategoryName) & Chr(13) & Chr(10)
                End If
            Next j
        Next i
    End Sub


    ''' <summary>
    ''' Returns a run of CRLFs that pads a page to nLinesPerPage lines. The shared nLinesPerPage is
    ''' set only for font sizes 7 to 10; any other size keeps whatever value it already held.
    ''' </summary>
    Public Function GetFillerLines(ByRef sSomeString As String) As String
        'CALCULATES THE # OF LINES NEEDED TO ADD TO THE PAGE SO IT RENDERS PERFECTLY IN LINE/CHARBYCHAR MODE
        'GET THE LENGTH OF AN AVERAGE/SPECIFIC FULL LINE BASED ON THE CURRENT FONT-SIZE

        If nFontSize = 7 Then
            nLinesPerPage = 39
        ElseIf nFontSize = 8 Then
            nLinesPerPage = 30
        ElseIf nFontSize = 9 Then
            nLinesPerPage = 28
            'Also works for font size 10, but then you need to reduce the NarratorForm textarea by 2 (26 lines),
            'So as not to show the scrollbar
        ElseIf nFontSize = 10 Then
            nLinesPerPage = 24
        End If

        Dim nLines As Short
        Dim nStartPos As Short
        nStartPos = 1
        GetFillerLines = ""
        ' Counts line breaks by searching again one character past each match; the first search
        ' starts at position 2, so a break at the very start of the string is not counted.
        Do While nStartPos <> 0
            nStartPos = InStr((nStartPos + 1), sSomeString, System.Environment.NewLine, Microsoft.VisualBasic.CompareMethod.Text)
            If nStartPos <> 0 Then
                nLines = nLines + 1
            End If
        Loop

        'nLines will now host the amount of lines to add to any given page
        Dim nFinalLines As Short
        nFinalLines = nLinesPerPage - nLines

        Dim k As Short

        ' Padding is added only when more than two lines are missing: at font size 9 (28 lines) a
        ' page with 20 breaks gets 8 CRLFs, while one with 26 breaks, or more than 28, gets an
        ' empty string.
        If nFinalLines > 2 Then
            For k = 1 To nFinalLines
                GetFillerLines = GetFillerLines & Chr(13) + Chr(10)
            Next
        End If

    End Function


    ''' <summary>
    ''' Uses the OleDbDataAdapter.Fill overload that accepts an ADO Recordset object to copy its
    ''' rows into a new DataTable named tablename, so ADO results can be used as ADO.NET data.
    ''' </summary>
    Public Function RecordsetToDataTable(ByVal tablename As String, ByVal recordset As ADODB.Recordset) As DataTable

        Dim nData As New OleDbDataAdapter
        Dim nDataTable As System.Data.DataTable
        nDataTable = New System.Data.DataTable(tablename)
        nData.Fill(nDataTable, recordset)
        Return nDataTable

    End Function


    ''' <summary>
    ''' Empties LinesTbl on a fresh client-side connection and reopens rsLines over the now empty
    ''' table as a static, batch-optimistic recordset. With blnAndKeep True, cnLines and rsLines
    ''' stay open for the caller to fill; with False both are closed and released.
    ''' </summary>
    Public Sub CLearLinesTable(ByRef blnAndKeep As Boolean)

        cnLines = New ADODB.Connection
        cnLines.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The mode is appended directly to the connection string, so strDorberexConnectionString
        ' is expected to end with a separator.
        cnLines.Open(strDorberexConnectionString & "Mode=Read|Write")

        rsLines = New ADODB.Recordset
        rsLines.ActiveConnection = cnLines
        ' The DELETE runs through Recordset.Open and returns no rows; rsLines is then reopened
        ' below with its own properties for the SELECT.
        rsLines.Open("DELETE * FROM LinesTbl", cnLines)
        System.Windows.Forms.Application.DoEvents()

        With rsLines
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .ActiveConnection = cnLines
            .Source = "SELECT * FROM LinesTbl"
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
            .Open(, , , , ADODB.CommandTypeEnum.adCmdText)
        End With


        ' Each object is closed only if its State has the open bit set, then its reference is
        ' dropped and a garbage collection is forced.
        If blnAndKeep = False Then
            If Not rsLines Is Nothing Then
                If (rsLines.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                    rsLines.Close()
                End If
                rsLines = Nothing
                System.GC.Collect()
            End If
            If Not cnLines Is Nothing Then
                If (cnLines.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                    cnLines.Close()
                End If
                cnLines = Nothing
                System.GC.Collect()
            End If
        End If

    End Sub


End Module
