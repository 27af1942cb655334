' Lets the user list, add, rename, delete and jump to chapter marks for the current book, kept as
' CHAPSTBL rows with BookID, ChapID, PageNum and ChapName. RebuildChapList reloads rsChaptersWork,
' refills the list box and sets lngNewChapNum to one past the highest ChapID. Delete and Okay call
' it after writing, and so does auto-creation when the book has pages. Selecting a list item
' filters rsChaptersWork down to that chapter, and Go To, Edit and Okay in edit mode all act on
' that filtered current record. New marks are typed into the edit frame, prefilled from a heading
' found in the viewer's text, or generated for the whole book by scanning every page for headings;
' closing the form re-shows and re-initializes the viewer named by tmpCallingChapterForm.
Option Strict Off
Option Explicit On
Imports System.text.RegularExpressions
Friend Class frmChapters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recordset over this book's CHAPSTBL rows, opened with a static cursor and batch-optimistic
    ''' locking so RecordCount is known and AddNew rows are written by UpdateBatch. Delete and
    ''' auto-creation also reuse it to run DELETE statements, so each later use checks State before
    ''' closing it.
    ''' </summary>
    Private rsChaptersWork As ADODB.Recordset

    ''' <summary>
    ''' Next ChapID to hand out: one past the highest ChapID seen by the last RebuildChapList, or 0
    ''' when the book has no marks; auto-creation increments it after each inserted row.
    ''' </summary>
    Dim lngNewChapNum As Integer
    ''' <summary>
    ''' True while the edit frame renames the selected chapter, False while it adds a new one;
    ''' cmdEditChap_Okay_Click branches on it and the Cancel handler resets it.
    ''' </summary>
    Dim blnEditChap As Boolean
    Dim nGotPage As Short

    ''' <summary>
    ''' Filtering to the selected ChapID makes that row the current record, which Go To, Edit and
    ''' Okay in edit mode then read or write.
    ''' </summary>
    Private Sub lstbxChapters_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxChapters.SelectedIndexChanged
        If rsChaptersWork.RecordCount > 0 And lstbxChapters.Items.Count > 0 And lstbxChapters.SelectedIndex > -1 Then
            rsChaptersWork.Filter = "ChapID=" & CType(lstbxChapters.Items(lstbxChapters.SelectedIndex), ChapterListItem).ChapterID
            If rsChaptersWork.RecordCount > 0 Then
                nGotPage = rsChaptersWork.Fields("PageNum").Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Double-click is a shortcut for Go To, under the same guard as selection.
    ''' </summary>
    Private Sub lstbxChapters_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxChapters.DoubleClick
        If rsChaptersWork.RecordCount > 0 And lstbxChapters.Items.Count > 0 And lstbxChapters.SelectedIndex > -1 Then
            cmdChapters_GoTo_Click(cmdChapters_GoTo, New System.EventArgs())
        End If
    End Sub
    Private Sub cmdChapters_SetNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapters_SetNew.Click
        fraSetNewChapterMark.Visible = True
        blnEditChap = False
        lblEditFrame.Text = "Add Chapter Title"

        ' A name proposed by the caller wins; otherwise the viewer's text is searched for a
        ' heading, and an empty result leaves the box empty for typing.
        If Not tmpProposedMarkOrChapterName = "" Then
            tbEditChap.Text = tmpProposedMarkOrChapterName
        Else
            tbEditChap.Text = FindTheChapterBreak()
        End If

        ' While the frame is open, all six chapter buttons and the list are disabled so the
        ' selection and its filter cannot change under the pending add; only Okay and Cancel stay
        ' live until Cancel restores the rest.
        cmdChapters_GoTo.Enabled = False
        cmdChapters_Close.Enabled = False
        cmdChapters_SetNew.Enabled = False
        cmdChapters_AutoCreate.Enabled = False
        cmdChapters_Edit.Enabled = False
        cmdChapters_Delete.Enabled = False
        lstbxChapters.Enabled = False
        cmdEditChap_Okay.Enabled = True
        cmdEditChap_Cancel.Enabled = True
        cmdEditChap_Cancel.Focus()

    End Sub
    ''' <summary>
    ''' Asks for confirmation, then replaces every mark for the book with ones found by scanning its
    ''' pages.
    ''' </summary>
    Private Sub cmdChapters_AutoCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapters_AutoCreate.Click
        FindAllChapterBreaks()
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which disposes the recordset and brings the calling viewer back.
    ''' </summary>
    Private Sub cmdChapters_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapters_Close.Click
        Me.Hide()
        Me.Close()
    End Sub
    Private Sub cmdChapters_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapters_Delete.Click
        If lstbxChapters.Items.Count > 0 And lstbxChapters.SelectedIndex > -1 Then
            ' An ADO recordset must be closed before it can be opened again, here to run the
            ' DELETE for the selected item's ChapterID.
            If Not rsChaptersWork Is Nothing AndAlso (rsChaptersWork.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsChaptersWork.Close()
            End If
            rsChaptersWork.Open("DELETE * FROM CHAPSTBL WHERE BookID=" & lngCurrentBook_IDAmongViewers & " AND ChapID=" & CType(lstbxChapters.Items(lstbxChapters.SelectedIndex), ChapterListItem).ChapterID, cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)

            ' Rebuilding reloads the rows, resets lngNewChapNum and disables Go To, Edit and
            ' Delete if the list is now empty.
            RebuildChapList()
        End If
    End Sub
    Private Sub cmdChapters_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapters_Edit.Click
        If lstbxChapters.Items.Count > 0 And lstbxChapters.SelectedIndex > -1 Then
            blnEditChap = True
            lblEditFrame.Text = "Edit Chapter Title"
            fraSetNewChapterMark.Visible = True
            cmdChapters_GoTo.Enabled = False
            cmdChapters_Close.Enabled = False
            cmdChapters_SetNew.Enabled = False
            cmdChapters_AutoCreate.Enabled = False
            cmdChapters_Edit.Enabled = False
            cmdChapters_Delete.Enabled = False
            lstbxChapters.Enabled = False
            cmdEditChap_Okay.Enabled = True
            cmdEditChap_Cancel.Enabled = True
            ' MoveFirst lands on the selected chapter because SelectedIndexChanged has filtered
            ' the recordset to its ChapID; Okay later writes ChapName back to this same record.
            rsChaptersWork.MoveFirst()
            tbEditChap.Text = rsChaptersWork.Fields("ChapName").Value
            cmdEditChap_Cancel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The page opened comes from PageNum of the filtered current record, so it is the selected
    ''' chapter's page.
    ''' </summary>
    Private Sub cmdChapters_GoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapters_GoTo.Click
        If lstbxChapters.Items.Count > 0 And lstbxChapters.SelectedIndex > -1 Then
            Me.Hide()
            ' The plain viewer is chosen by tmpCallingChapterForm, but the speaking viewers are
            ' chosen by pulledTTSType: "Sapi" opens the speech-API viewer and any other value
            ' opens the agent viewer.
            If tmpCallingChapterForm = "frmDorberexViewer" Then
                frmDorberexViewer.Show()
                PresentAPage(CShort(rsChaptersWork.Fields("PageNum").Value))
                frmDorberexViewer.tbFocus.Focus()

            ElseIf pulledTTSType = "Sapi" Then
                frmSapiDorberexViewer.Show()
                frmSapiDorberexViewer.MyInitialize()
                frmSapiDorberexViewer.PresentASpeakingPage(CShort(rsChaptersWork.Fields("PageNum").Value))
            Else

                frmAgentDorberexViewer.Show()
                frmAgentDorberexViewer.MyInitialize()
                frmAgentDorberexViewer.PresentASpeakingPage(CShort(rsChaptersWork.Fields("PageNum").Value))
            End If
            ' Close comes last because FormClosing closes rsChaptersWork, whose PageNum was read
            ' above; FormClosing also shows and re-initializes the viewer named by
            ' tmpCallingChapterForm.
            Me.Close()
        End If
    End Sub
    Public Function FindAllChapterBreaks() As Boolean
        FindAllChapterBreaks = False
        Dim rsBookPages As ADODB.Recordset
        ' Only Yes proceeds; any other answer falls to Case Else, leaving the table untouched and
        ' rsBookPages Nothing, so the cleanup at the end does nothing.
        Select Case MsgBox("Automatically generating Chapter Marks will also delete any Chapter Marks you have already entered for this book." & vbNewLine & "Are you sure?", MsgBoxStyle.YesNo, "Delete current Chapter Marks")
            Case MsgBoxResult.Yes

                ' get rid of all chapters currently recorded in the table
                If Not rsChaptersWork Is Nothing AndAlso (rsChaptersWork.State And ADODB.ObjectStateEnum.adStateOpen) Then
                    rsChaptersWork.Close()
                End If
                ' Every mark for the book is deleted before scanning, including marks entered by
                ' hand.
                rsChaptersWork.Open("DELETE * FROM CHAPSTBL WHERE BookID=" & lngCurrentBook_IDAmongViewers, cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)

                If Not rsChaptersWork Is Nothing AndAlso (rsChaptersWork.State And ADODB.ObjectStateEnum.adStateOpen) Then
                    rsChaptersWork.Close()
                End If
                ' Reopened on the book's rows, now none, so AddNew below appends to this book's
                ' set.
                rsChaptersWork.Open("SELECT * FROM CHAPSTBL WHERE BookID=" & lngCurrentBook_IDAmongViewers & " ORDER BY PageNum ASC", cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)

                Dim sSQL As String
                Dim strWordsInPage() As String
                Dim strWordsInStringArr() As String
                Dim strStringToGetWordsFrom As String


                Dim ii As Short
                Dim iii As Short
                Dim CountUp As Short
                rsChaptersWork.Filter = ADODB.FilterGroupEnum.adFilterNone

                ' Pages come back ordered by PageNumber, but the loop counter ii, not the
                ' PageNumber column, is stored as each mark's PageNum, so the first page returned
                ' is page 0.
                sSQL = "SELECT BookID, PageNumber, PageContent FROM PagesTbl WHERE BookID=" & lngCurrentBook_IDAmongViewers & " ORDER BY PageNumber ASC"
                rsBookPages = GetRS(sSQL, "")

                If Not rsBookPages Is Nothing Then
                    If rsBookPages.RecordCount > 0 Then
                        rsBookPages.MoveFirst()
                        Dim CVTR = rsBookPages.RecordCount - 1
                        For ii = 0 To CVTR
                            ' Trim strips surrounding whitespace, including blank lines at the
                            ' page's start and end, before the page is split.
                            strStringToGetWordsFrom = Trim(rsBookPages.Fields("PageContent").Value)

                            ' CRLF becomes LF so each element is one line. Words then come from
                            ' splitting the trimmed line on single spaces, so doubled spaces add
                            ' empty words: "Chapter  5" yields three words and is not treated as a
                            ' heading.
                            strWordsInPage = Split(strStringToGetWordsFrom.Replace(vbCrLf, vbLf), vbLf)
                            Dim CVTR2 = UBound(strWordsInPage)
                            For iii = 0 To CVTR2
                                strWordsInStringArr = Split(Trim(strWordsInPage(iii)), " ")

                                ' first start with any plain numeral followed by a line break

                                If UBound(strWordsInStringArr) = 0 Or UBound(strWordsInStringArr) = 1 Then
                                    ' With one word, a line holding just "12", or any word
                                    ' IsRomanNumeral accepts, qualifies, so a lone number on its
                                    ' own line also counts as a heading.
                                    If UBound(strWordsInStringArr) = 0 Then
                                        If IsNumeric(strWordsInStringArr(0)) Or IsRomanNumeral(strWordsInStringArr(0)) Then
                                            Dim CVTR3 = UBound(strWordsInPage)
                                            ' The title is the next non-blank line on the same
                                            ' page, so a heading on the last non-blank line of a
                                            ' page yields no mark. Example: lines "", "12", "",
                                            ' "The Storm" on the fifth page give ChapName "The
                                            ' Storm" with PageNum 4.
                                            For CountUp = iii + 1 To CVTR3
                                                If Trim(strWordsInPage(CountUp)) <> "" Then

                                                    'the case is passed so make sure the filter is negated

                                                    rsChaptersWork.Filter = ADODB.FilterGroupEnum.adFilterNone
                                                    rsChaptersWork.AddNew()
                                                    rsChaptersWork.Fields("BookID").Value = lngCurrentBook_IDAmongViewers
                                                    ' ChapIDs continue from the value left by the last
                                                    ' rebuild, not from 0: if the deleted marks had
                                                    ' ChapIDs up to 4, the new ones start at 5.
                                                    rsChaptersWork.Fields("ChapID").Value = lngNewChapNum
                                                    rsChaptersWork.Fields("PageNum").Value = ii
                                                    rsChaptersWork.Fields("ChapName").Value = Trim(strWordsInPage(CountUp))
                                                    ' Each mark is written as soon as it is found, not
                                                    ' batched at the end.
                                                    rsChaptersWork.UpdateBatch()
                                                    lngNewChapNum = lngNewChapNum + 1

                                                    Exit For

                                                End If
                                            Next
                                        End If
                                    Else

                                        ' second try the word chapter

                                        If UCase(strWordsInStringArr(0)) = "CHAPTER" Then
                                            ' With two words, the first must be "CHAPTER" in any
                                            ' case, as in "Chapter 7"; unlike the Text1 pass of
                                            ' FindTheChapterBreak, a number with a trailing
                                            ' character such as "7:" is not accepted.
                                            If IsNumeric(strWordsInStringArr(1)) Or IsRomanNumeral(strWordsInStringArr(1)) Then


                                                Dim CVTR3 = UBound(strWordsInPage)
                                                For CountUp = iii + 1 To CVTR3
                                                    If Trim(strWordsInPage(CountUp)) <> "" Then

                                                        'the case is passed so make sure the filter is negated
                                                        rsChaptersWork.Filter = ADODB.FilterGroupEnum.adFilterNone
                                                        rsChaptersWork.AddNew()
                                                        rsChaptersWork.Fields("BookID").Value = lngCurrentBook_IDAmongViewers
                                                        rsChaptersWork.Fields("ChapID").Value = lngNewChapNum
                                                        rsChaptersWork.Fields("PageNum").Value = ii
                                                        rsChaptersWork.Fields("ChapName").Value = Trim(strWordsInPage(CountUp))
                                                        rsChaptersWork.UpdateBatch()
                                                        lngNewChapNum = lngNewChapNum + 1
                                                        Exit For
                                                    End If

                                                Next
                                            End If

                                        End If
                                    End If
                                End If
                            Next
                            ' The page recordset advances in step with ii.
                            rsBookPages.MoveNext()
                        Next

                        ' Lets pending window messages run before the list is rebuilt from the new
                        ' rows.
                        System.Windows.Forms.Application.DoEvents()
                        RebuildChapList()
                    End If
                End If
            Case Else
        End Select

        ' Releases the page recordset when one was obtained, clearing its filter before closing.
        If Not rsBookPages Is Nothing Then
            If rsBookPages.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsBookPages.Filter = ADODB.FilterGroupEnum.adFilterNone
                rsBookPages.Close()
            End If
            rsBookPages = Nothing
            System.GC.Collect()
        End If
    End Function
    ''' <summary>
    ''' Returns the line after the first heading found in Text1, then in Text2, or "" when there is
    ''' none. Lines are trimmed, so the numeral or "CHAPTER" must be the first space-separated
    ''' word, as in "5" or "Chapter 5". The calling viewer's text is read when it is the plain or
    ''' speech-API viewer; any other caller reads the agent viewer's text.
    ''' </summary>
    Public Function FindTheChapterBreak() As String
        FindTheChapterBreak = ""
        Dim ii As Short
        Dim iii As Short
        Dim strWordsInStringArr() As String
        Dim strWordsInPage() As String
        Dim strPageContent As String

        If tmpCallingChapterForm = "frmDorberexViewer" Then
            strPageContent = frmDorberexViewer.Text1.Text
        ElseIf tmpCallingChapterForm = "frmSapiDorberexViewer" Then
            strPageContent = frmSapiDorberexViewer.Text1.Text
        Else
            strPageContent = frmAgentDorberexViewer.Text1.Text
        End If
        ' Text1 is split into lines after CRLF becomes LF; each trimmed line is then split on
        ' single spaces.
        strWordsInPage = Split(strPageContent.Replace(vbCrLf, vbLf), vbLf, , CompareMethod.Text)
        Dim CVTR = UBound(strWordsInPage)
        For ii = 0 To CVTR
            strWordsInStringArr = Split(Trim(strWordsInPage(ii)), " ", , CompareMethod.Text)

            ' Only one- or two-word lines can be headings; longer lines, including those
            ' lengthened by doubled spaces, are skipped.
            If UBound(strWordsInStringArr) = 0 Or UBound(strWordsInStringArr) = 1 Then
                If UBound(strWordsInStringArr) = 0 Then
                    If IsNumeric(strWordsInStringArr(0)) Or IsRomanNumeral(strWordsInStringArr(0)) Then
                        Dim CVTR2 = UBound(strWordsInPage)
                        ' Returns the first non-blank line after the heading in the same text; if
                        ' none follows, scanning moves on to later lines.
                        For iii = ii + 1 To CVTR2
                            If Trim(strWordsInPage(iii)) <> "" Then
                                FindTheChapterBreak = Trim(strWordsInPage(iii))
                                Exit Function
                            End If
                        Next
                    End If
                Else
                    If UCase(strWordsInStringArr(0)) = "CHAPTER" Then
                        If IsNumeric(strWordsInStringArr(1)) Or IsRomanNumeral(strWordsInStringArr(1)) Then
                            Dim CVTR2 = UBound(strWordsInPage)
                            For iii = ii + 1 To CVTR2
                                If Trim(strWordsInPage(iii)) <> "" Then
                                    FindTheChapterBreak = Trim(strWordsInPage(iii))
                                    Exit Function
                                End If
                            Next
                        ElseIf strWordsInStringArr(1).Length > 1 Then
                            If IsNumeric(strWordsInStringArr(1).Substring(0, strWordsInStringArr(1).Length - 1)) Then
                                Dim CVTR2 = UBound(strWordsInPage)
                                For iii = ii + 1 To CVTR2
                                    If Trim(strWordsInPage(iii)) <> "" Then
                                        FindTheChapterBreak = Trim(strWordsInPage(iii))
                                        Exit Function
                                    End If
                                Next
                            End If
                        End If

                    End If
                End If
            End If
        Next

        ' No heading was found in Text1, so the same search runs on Text2, picking the viewer in
        ' the same way.
        If tmpCallingChapterForm = "frmDorberexViewer" Then
            strPageContent = frmDorberexViewer.Text2.Text
        ElseIf tmpCallingChapterForm = "frmSapiDorberexViewer" Then
            strPageContent = frmSapiDorberexViewer.Text2.Text
        Else
            strPageContent = frmAgentDorberexViewer.Text2.Text
        End If

        strWordsInPage = Split(strPageContent.Replace(vbCrLf, vbLf), vbLf, , CompareMethod.Text)
        Dim CVTR3 = UBound(strWordsInPage)
        For ii = 0 To CVTR3

            strWordsInStringArr = Split(Trim(strWordsInPage(ii)), " ", , CompareMethod.Text)

            If UBound(strWordsInStringArr) = 0 Or UBound(strWordsInStringArr) = 1 Then
                If UBound(strWordsInStringArr) = 0 Then
                    If IsNumeric(strWordsInStringArr(0)) Or IsRomanNumeral(strWordsInStringArr(0)) Then

                        Dim CVTR2 = UBound(strWordsInPage)

                        For iii = ii + 1 To CVTR2
                            If Trim(strWordsInPage(iii)) <> "" Then
                                FindTheChapterBreak = Trim(strWordsInPage(iii))
                                Exit Function
                            End If
                        Next
                    End If

                Else
                    If UCase(strWordsInStringArr(0)) = "CHAPTER" Then
                        If IsNumeric(strWordsInStringArr(1)) Or IsRomanNumeral(strWordsInStringArr(1)) Then

                            Dim CVTR2 = UBound(strWordsInPage)

                            For iii = ii + 1 To CVTR2
                                If Trim(strWordsInPage(iii)) <> "" Then
                                    FindTheChapterBreak = Trim(strWordsInPage(iii))
                                    Exit Function
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Closes the edit frame and restores the buttons; Okay also calls it to finish.
    ''' </summary>
    Private Sub cmdEditChap_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditChap_Cancel.Click
        fraSetNewChapterMark.Visible = False
        lstbxChapters.Enabled = True
        If lstbxChapters.Items.Count > 0 Then
            ' Selecting the first item raises SelectedIndexChanged when the index changes,
            ' refiltering rsChaptersWork so the current record matches the highlighted item.
            lstbxChapters.SelectedIndex = 0
            cmdChapters_GoTo.Enabled = True
            cmdChapters_Edit.Enabled = True
            cmdChapters_Delete.Enabled = True
        End If
        cmdChapters_Close.Enabled = True
        cmdChapters_SetNew.Enabled = True
        cmdChapters_AutoCreate.Enabled = True
        cmdEditChap_Okay.Enabled = False
        cmdEditChap_Cancel.Enabled = False
        blnEditChap = False
    End Sub
    Private Sub cmdEditChap_Okay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditChap_Okay.Click

        ' A blank or all-space title does nothing and leaves the frame open.
        If Len(Trim(tbEditChap.Text)) > 0 Then
            If blnEditChap Then
                ' Edit mode writes to the current record, which the selection filter pins to the
                ' chapter loaded in cmdChapters_Edit_Click.
                rsChaptersWork.Fields("ChapName").Value = Trim(tbEditChap.Text)
                rsChaptersWork.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)

            Else

                ' Add mode clears the filter so the new row joins the full set, and stamps it with
                ' lngNewChapNum and nCurrentPage as its PageNum.
                rsChaptersWork.Filter = ADODB.FilterGroupEnum.adFilterNone
                rsChaptersWork.AddNew()
                rsChaptersWork.Fields("BookID").Value = lngCurrentBook_IDAmongViewers
                rsChaptersWork.Fields("ChapID").Value = lngNewChapNum
                rsChaptersWork.Fields("PageNum").Value = nCurrentPage
                rsChaptersWork.Fields("ChapName").Value = Trim(tbEditChap.Text)
                rsChaptersWork.UpdateBatch(ADODB.AffectEnum.adAffectAll)
            End If
            System.Windows.Forms.Application.DoEvents()
            ' Rebuilding picks up the change and recomputes lngNewChapNum, then the Cancel handler
            ' closes the frame and re-enables the buttons.
            RebuildChapList()
            cmdEditChap_Cancel_Click(cmdEditChap_Cancel, New System.EventArgs())
        End If


    End Sub
    Private Sub frmChapters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Me.Text = "Chapters marks in - " & strCurrentBookTitle
        blnAlreadySaidHello = True
        RebuildChapList()

    End Sub
    ''' <summary>
    ''' Discards any previous recordset, reopens this book's marks ordered by PageNum and refills
    ''' the list, also refreshing lngNewChapNum and the Go To, Edit and Delete buttons.
    ''' </summary>
    Private Sub RebuildChapList()


        If Not rsChaptersWork Is Nothing Then
            If rsChaptersWork.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsChaptersWork.Filter = ADODB.FilterGroupEnum.adFilterNone
                rsChaptersWork.Close()
            End If
            rsChaptersWork = Nothing
            System.GC.Collect()
        End If

        rsChaptersWork = New ADODB.Recordset
        ' The static cursor supplies the RecordCount that drives the loop below.
        rsChaptersWork.Open("SELECT * FROM CHAPSTBL WHERE BookID=" & lngCurrentBook_IDAmongViewers & " ORDER BY PageNum ASC", cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)

        rsChaptersWork.Filter = ADODB.FilterGroupEnum.adFilterNone
        lngNewChapNum = 0
        lstbxChapters.Items.Clear()
        If rsChaptersWork.RecordCount > 0 Then
            rsChaptersWork.MoveFirst()
            ' Tracks the highest ChapID while listing. Labels number chapters by position in page
            ' order, not by ChapID, and show PageNum minus 3: ChapID 7, PageNum 10, name "Dawn",
            ' listed second, reads "Chapter 2- Page 7 - Dawn".
            For XKount = 1 To rsChaptersWork.RecordCount
                If rsChaptersWork.Fields("ChapID").Value > lngNewChapNum Then
                    lngNewChapNum = rsChaptersWork.Fields("ChapID").Value
                End If
                lstbxChapters.Items.Add(New ChapterListItem(rsChaptersWork.Fields("ChapID").Value, ("Chapter " & CStr(XKount) & "- Page " & rsChaptersWork.Fields("PageNum").Value - 3 & " - " & rsChaptersWork.Fields("ChapName").Value)))
                rsChaptersWork.MoveNext()

            Next
            ' One past the highest ChapID: ChapIDs 0, 3 and 7 give 8. With no rows it stays 0.
            lngNewChapNum = lngNewChapNum + 1
        End If
        ' Go To, Edit and Delete need a selected item, so they are disabled when the list is
        ' empty.
        If lstbxChapters.Items.Count < 1 Then
            cmdChapters_GoTo.Enabled = False
            cmdChapters_Edit.Enabled = False
            cmdChapters_Delete.Enabled = False
        Else
            cmdChapters_GoTo.Enabled = True
            cmdChapters_Edit.Enabled = True
            cmdChapters_Delete.Enabled = True
        End If
        lstbxChapters.Refresh()
    End Sub
    ''' <summary>
    ''' Runs on every close, including those from Close and Go To. It closes rsChaptersWork, then
    ''' shows and re-initializes the viewer that tmpCallingChapterForm names; an unmatched name
    ''' shows no viewer.
    ''' </summary>
    Private Sub frmChapters_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not rsChaptersWork Is Nothing Then
            If rsChaptersWork.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsChaptersWork.Close()
            End If
            rsChaptersWork = Nothing
            System.GC.Collect()
        End If
        If tmpCallingChapterForm = "frmDorberexViewer" Then
            frmDorberexViewer.Show()
            ' Reloads the viewer's chapter list, so Next and Previous Chapter know the changes.
            frmDorberexViewer.myInitialize()
            frmDorberexViewer.tbFocus.Focus()
        ElseIf tmpCallingChapterForm = "frmSapiDorberexViewer" Then
            frmSapiDorberexViewer.Show()
            frmSapiDorberexViewer.MyInitialize()
        ElseIf tmpCallingChapterForm = "frmAgentDorberexViewer" Then
            blnAlreadySaidHello = True
            frmAgentDorberexViewer.Show()
            frmAgentDorberexViewer.MyInitialize()
        End If
        ' Cancel is copied in and written back unchanged, so this handler never cancels a close.
        eventArgs.Cancel = Cancel
    End Sub
End Class
