' Drives a two-page reading window in which Text1 and Text2 show one spread of the current book.
' Clicks, arrow keys, the six nav buttons, the chapter menus, Go To Page and search hits all end
' in PresentAPage, with a page number derived from the shared nCurrentPage that usually steps by 2
' per spread. myInitialize must run once a book is chosen: it filters the shared library and book
' recordsets to lngCurrentBookID and loads chapter start pages into arnCompareTo, which the
' chapter menus read. Searching takes two steps: ActuallySearchBook fills the shared
' rsLocationOfText with the pages that hold strToSearchFor, and mnuFindNext walks that recordset,
' selecting each occurrence in the left or right box. Handlers that switch to another form first
' save a bookmark when pulledAutoBookmark is "True" and then hide this form; closing it instead
' runs the library form's exit handler.
Option Strict Off
Option Explicit On

Imports System.IO
Imports ADODB
Friend Class frmDorberexViewer
    Inherits System.Windows.Forms.Form
    Dim icon1 As System.Drawing.Icon

    ''' <summary>
    ''' The setting is kept as the string form of a Boolean, so CBool reads it back and CStr writes
    ''' it. The menu check mark is kept in step here, and myInitialize sets it again from the same
    ''' setting.
    ''' </summary>
    Public Sub mnuUIpageturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUIpageturn.Click
        If CBool(pulledSingleClickPageTurning) = True Then
            pulledSingleClickPageTurning = CStr(False)
            mnuUIpageturn.Checked = False
        Else
            pulledSingleClickPageTurning = CStr(True)
            mnuUIpageturn.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Text1 is the left page. A single click turns back one spread, but only while single-click
    ''' turning is on. Focus then moves to cmdDummie so the text box loses focus, which also runs
    ''' Text1_Leave.
    ''' </summary>
    Private Sub Text1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text1.Click
        Dim anint As Short
        If CBool(pulledSingleClickPageTurning) Then
            ' Example: with nCurrentPage at 10, the spread is presented from 8.
            anint = nCurrentPage - 2
            Call PresentAPage(anint)
            cmdDummie.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A double click turns back one spread whether or not the single-click setting is on.
    ''' </summary>
    Private Sub Text1_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text1.DoubleClick
        Dim anint As Short
        anint = nCurrentPage - 2
        Call PresentAPage(anint)
        cmdDummie.Focus()
    End Sub
    ''' <summary>
    ''' Keeps the text selected on the left page as the proposed bookmark or chapter name. It is
    ''' cleared when nothing is selected, so an older selection is not offered by mistake.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text1.Leave
        If Text1.SelectionLength > 0 Then
            tmpProposedMarkOrChapterName = Text1.SelectedText
        Else
            tmpProposedMarkOrChapterName = ""
        End If
    End Sub
    ''' <summary>
    ''' Text2 is the right page. A single click turns forward one spread when the setting allows it;
    ''' the focus move works as it does for Text1.
    ''' </summary>
    Private Sub Text2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text2.Click
        Dim anint As Short
        If CBool(pulledSingleClickPageTurning) Then
            anint = nCurrentPage + 2
            Call PresentAPage(anint)
            cmdDummie.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Does the same for the right page as Text1_Leave does for the left. Whichever box loses focus
    ''' last decides the proposed name.
    ''' </summary>
    Private Sub Text2_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text2.Leave
        If Text2.SelectionLength > 0 Then
            tmpProposedMarkOrChapterName = Text2.SelectedText
        Else
            tmpProposedMarkOrChapterName = ""
        End If
    End Sub
    ''' <summary>
    ''' A double click always turns forward one spread, whatever the single-click setting.
    ''' </summary>
    Private Sub Text2_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text2.DoubleClick
        Dim anint As Short
        anint = nCurrentPage + 2
        Call PresentAPage(anint)
        cmdDummie.Focus()
    End Sub
    ''' <summary>
    ''' With no saved position the form is centred on the primary screen; otherwise FormPosRestore
    ''' places it. Both recordsets are then filtered to the current book, and the ascending chapter
    ''' start pages are copied into arnCompareTo.
    ''' </summary>
    Public Sub myInitialize()
        Dim blnRestored As Boolean
        If blnMyPos = False Then
            ' Example: a screen 1080 high and a form 600 high give Top = 240.
            Top = CInt((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
            Left = CInt((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)
        Else
            blnRestored = FormPosRestore(Me)
        End If


        lnBookmark.BackColor = System.Drawing.Color.FromName(pulledBookmark_Color)
        ' The filter string comes out like "BookID=42" and limits the shared recordset to this
        ' book's rows.
        rsDorberexLibrary.Filter = "BookID=" & CStr(lngCurrentBookID) & ""
        rsDorberexBook.Filter = "BookID=" & CStr(lngCurrentBookID) & ""
        lngCurrentBook_IDAmongViewers = lngCurrentBookID
        Dim strSQL As String
        strSQL = "SELECT * FROM CHAPSTBL WHERE BookID=" & lngCurrentBook_IDAmongViewers & " ORDER BY PageNum ASC"
        rsChapters = GetRS(strSQL, "")
        If Not rsChapters Is Nothing Then
            ' ReDim with RecordCount as the upper bound makes one slot more than there are
            ' chapters. The last slot stays 0: chapters at pages 5 and 20 give {5, 20, 0}. This is
            ' why the previous-chapter loops start at UBound - 1.
            ReDim arnCompareTo(rsChapters.RecordCount)
            For XKount = 0 To rsChapters.RecordCount - 1
                arnCompareTo(XKount) = CShort(rsChapters.Fields("PageNum").Value)
                rsChapters.MoveNext()
            Next
            ' Rewinds after the copy loop so later readers of rsChapters start at the first
            ' chapter.
            If rsChapters.RecordCount > 0 Then rsChapters.MoveFirst()
        Else
            ' With no chapter recordset the array is {0}. The next-chapter test never matches 0,
            ' and the previous-chapter loop runs from -1 down to 0, so it does not run at all.
            ReDim arnCompareTo(0)
        End If

        If CBool(pulledSingleClickPageTurning) Then
            mnuUIpageturn.Checked = True
        Else
            mnuUIpageturn.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Closing the viewer window runs the library form's Exit handler, so closing here leads into
    ''' the library's exit path.
    ''' </summary>
    Private Sub frmDorberexViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' The tray icon stays hidden until Minimize is used. Print is enabled only when Word is
    ''' available, and Find Next stays disabled until a search yields pages.
    ''' </summary>
    Private Sub frmDorberexViewer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        NotifyIcon1.Icon = icon1
        NotifyIcon1.Visible = False
        NotifyIcon1.Text = Me.Text
        NotifyIcon1.ContextMenu = ContextMenu1
        mnuPrint.Enabled = blnWordAvailable
        mnuFindNext.Enabled = False
        rsDorberexLibrary.Filter = "BookID=" & CStr(lngCurrentBookID) & ""
        rsDorberexBook.Filter = "BookID=" & CStr(lngCurrentBookID) & ""
    End Sub

    ''' <summary>
    ''' Moving the mouse over the form stops the hold-to-scroll counter.
    ''' </summary>
    Private Sub frmDorberexViewer_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        timerSecondsDown.Enabled = False
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub frmDorberexViewer_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel is copied from the event args and written back unchanged, so this handler never
        ' vetoes the close.
        Dim Cancel As Boolean = eventArgs.Cancel

        ' When auto-bookmarking is on, the bookmark is saved before the position is saved and the
        ' data is flushed. DoEvents lets pending messages run between these steps.
        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If

        Call FormPosSave(Me)
        System.Windows.Forms.Application.DoEvents()
        Call FlushTwice()

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' While the search frame is open, Return acts as its OK button. Otherwise the Left and Right
    ''' arrows each turn one spread.
    ''' </summary>
    Private Sub frmDorberexViewer_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Dim anint As Short
        If Me.fraToSearchFor.Visible = True AndAlso KeyCode = Keys.Return Then
            Call cmdAssignSearchText_Click(_cmdAssignSearchText_0, New System.EventArgs())
        Else
            Select Case KeyCode
                Case Keys.Left
                    'moveleft
                    anint = nCurrentPage - 2
                    Call PresentAPage(anint)
                Case Keys.Right
                    'moveright
                    anint = nCurrentPage + 2
                    Call PresentAPage(anint)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Index 0 jumps to page 4, the first page the search also considers, and index 5 jumps to
    ''' RecordCount - 1 of the book. Indexes 1 and 4 add 4 pages for every tick counted while the
    ''' button was held. Example: nCurrentPage 20 with nSecondsDown 3 gives 20 + 4 + 12 = 36 for
    ''' index 4. The timer is stopped first so the count cannot change during the jump.
    ''' </summary>
    Public Sub navMethod(ByVal Index As Short)
        timerSecondsDown.Enabled = False
        Select Case Index
            Case 0
                Call PresentAPage(4)
            Case 1
                Call PresentAPage(nCurrentPage - 4 - (nSecondsDown * 4))
            Case 2
                Call PresentAPage(nCurrentPage - 2)
            Case 3
                Call PresentAPage(nCurrentPage + 2)
            Case 4
                Call PresentAPage(nCurrentPage + 4 + (nSecondsDown * 4))
            Case 5
                Call PresentAPage(rsDorberexBook.RecordCount - 1)
        End Select
    End Sub
    Public Sub cmdNav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdNav_0.Click, _cmdNav_1.Click, _cmdNav_2.Click, _cmdNav_3.Click, _cmdNav_4.Click, _cmdNav_5.Click

        ' The index is the ninth character (position 8) of the control's name: "_cmdNav_3" gives
        ' 3. This works only for single-digit suffixes.
        Dim Index As Short = CShort(DirectCast(eventSender, System.Windows.Forms.Control).Name(8).ToString)
        Call navMethod(Index)
    End Sub
    ''' <summary>
    ''' On the first tick the status text still reads "Page N", so N is captured as the start page.
    ''' Later ticks find "Moving to page ..." and keep that start. Example: start 20, direction -1,
    ''' third tick shows 20 - 12 = 8. Once the count passes 50 it resets to 0 and the timer stops,
    ''' so a very long hold jumps only the base distance.
    ''' </summary>
    Private Sub timerSecondsDown_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerSecondsDown.Tick
        Dim strArray() As String
        nSecondsDown = nSecondsDown + 1
        If mnuPagePosition.Text.StartsWith("Page ") Then
            strArray = Split(mnuPagePosition.Text, " ")
            nSecondsDownStartPage = CShort(strArray(1))
        End If
        mnuPagePosition.Text = "Moving to page " & CStr((nSecondsDown * 4 * nSecondsDirection) + nSecondsDownStartPage)
        If nSecondsDown > 50 Then
            nSecondsDown = 0
            timerSecondsDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Pressing button 1 or 4 starts a fresh count, negative for button 1 and positive for button
    ''' 4. The count goes on until the button is released, the mouse moves over the form, or
    ''' navMethod runs.
    ''' </summary>
    Private Sub cmdNav_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _cmdNav_1.MouseDown, _cmdNav_4.MouseDown
        'MouseDown and MouseUp on buttons 1 and 4 to act like pageup and pagedown
        If DirectCast(eventSender, System.Windows.Forms.Control).Name = "_cmdNav_1" Then
            nSecondsDirection = -1
        Else
            nSecondsDirection = 1
        End If
        nSecondsDown = 0
        timerSecondsDown.Enabled = True
    End Sub

    ''' <summary>
    ''' Releasing any nav button stops the counter, and the count reached is left for navMethod to
    ''' use.
    ''' </summary>
    Private Sub cmdNav_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _cmdNav_0.MouseUp, _cmdNav_2.MouseUp, _cmdNav_3.MouseUp, _cmdNav_4.MouseUp, _cmdNav_5.MouseUp, _cmdNav_1.MouseUp
        timerSecondsDown.Enabled = False
    End Sub

    ''' <summary>
    ''' Any earlier result set is closed and released first, so Find Next never walks results from
    ''' an older term. The first pass scans every page above 3 of lngCurrentBookID with InStr and
    ''' builds a list such as "5,9,12,". The second query reloads only those pages into
    ''' rsLocationOfText.
    ''' </summary>
    Public Sub ActuallySearchBook(ByVal bookidtosearch As Integer, ByVal blnsimplesearch As Boolean)
        If Not rsLocationOfText Is Nothing Then
            If rsLocationOfText.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsLocationOfText.Close()
            End If
            rsLocationOfText = Nothing
            ' Forces a collection so the released COM recordset is let go at once rather than
            ' later.
            System.GC.Collect()
        End If

        Dim nPages As Short
        Dim strPagesWithText As String = ""
        Dim Pgcounter As Short
        Dim strPageContent As String
        Dim intAt As Short
        Dim anotherint As Short
        Dim strSQL As String
        'begin by finding pages with the text
        strSQL = "SELECT BookID, PageNumber,  PageContent FROM PagesTbl WHERE " & "BookID=" & lngCurrentBookID & " AND " & "PageNumber > 3 ORDER BY PageNumber ASC"
        Dim rsBookLoc As ADODB.Recordset
        rsBookLoc = GetRS(strSQL, "")
        ' RecordCount drives the loop, so an empty result gives zero passes.
        If Not rsBookLoc.EOF Then rsBookLoc.MoveFirst()
        For anotherint = 0 To rsBookLoc.RecordCount - 1
            strPageContent = rsBookLoc.Fields("PageContent").Value
            'this will need to be case sensitive reader.
            intAt = InStr(1, strPageContent, strToSearchFor)
            If intAt > 0 Then
                Pgcounter = Pgcounter + 1
                strPagesWithText = strPagesWithText & rsBookLoc.Fields("PageNumber").Value & ","
            End If
            rsBookLoc.MoveNext()
        Next anotherint

        rsBookLoc = Nothing
        System.GC.Collect()

        ' Between 1 and 999 hits the search goes ahead, with none Find Next is disabled, and with
        ' 1000 or more the user is asked to narrow the term.
        If Pgcounter > 0 And Pgcounter < 1000 Then
            'now we only want about the pages where the text starts. Not necessarily the page number where the variable below actually winds up containing the string.
            strPagesWithText = Mid(strPagesWithText, 1, Len(strPagesWithText) - 1)
            'for individuality thru the book followers, use ADORS rsLocationOfText
            strSQL = "SELECT BookID, PageNumber,  PageContent FROM PagesTbl WHERE " & "BookID=" & CStr(lngCurrentBookID) & " AND " & "PageNumber > 3 AND PageNumber IN (" & strPagesWithText & ") ORDER BY PageNumber ASC"
            rsLocationOfText = GetRS(strSQL, "")
            If rsLocationOfText.RecordCount > 0 Then
                rsLocationOfText.MoveFirst()
                mnuFindNext.Enabled = True
                For nPages = 0 To rsLocationOfText.RecordCount - 1
                    ' Skips hits at or before the page just past the current one. Example: with
                    ' nCurrentPage 10 and hits on 10, 11 and 14, the test fails for 10 (10 < 9)
                    ' and 11 (10 < 10) and passes for 14. If nothing passes, the recordset ends at
                    ' EOF, the page does not change, and Find Next later wraps to the first hit.
                    If nCurrentPage < CShort(rsLocationOfText.Fields("PageNumber").Value) - 1 Then
                        Call PresentAPage(CShort(rsLocationOfText.Fields("PageNumber").Value))
                        Exit For
                    Else
                        rsLocationOfText.MoveNext()
                    End If
                Next
            Else
                mnuFindNext.Enabled = False
            End If
        ElseIf Pgcounter < 1 Then
            mnuFindNext.Enabled = False
            rsLocationOfText = Nothing
            System.GC.Collect()
        ElseIf Pgcounter > 999 Then
            MsgBox("The search revealed too many hits. Try being more specific.", , "Find in Text")
            mnuFindNext.Enabled = False
            rsLocationOfText = Nothing
            System.GC.Collect()
        End If

        ' Selects the first occurrence, preferring the left box. InStr counts from 1 and
        ' SelectionStart from 0, hence the minus 1.
        If Not rsLocationOfText Is Nothing Then
            If rsLocationOfText.RecordCount > 0 Then
                'okay, now that we are on both known and solid pagenumber and string both exist on this page, it's time to show it to the user too
                'start with left hand text box
                intAt = InStr(1, Text1.Text, strToSearchFor)
                If intAt > 0 Then
                    Text1.Focus()
                    Text1.SelectionStart = intAt - 1
                    Text1.SelectionLength = Len(strToSearchFor)
                    Text1.Refresh()
                Else
                    'now it must be on the right hand text box
                    intAt = InStr(1, Text2.Text, strToSearchFor)
                    If intAt > 0 Then
                        Text2.Focus()
                        Text2.SelectionStart = intAt - 1
                        Text2.SelectionLength = Len(strToSearchFor)
                        Text2.Refresh()
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Hides the window and shows the tray icon instead; flViewer_Min records that the viewer is
    ''' minimized to the tray.
    ''' </summary>
    Public Sub mnuMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMinimize.Click
        flViewer_Min = True
        NotifyIcon1.Visible = True
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' Runs as the Chapters menu opens. Next is enabled if any chapter starts above the current
    ''' page, and Previous if any real chapter (ignoring the trailing 0 slot) starts below it.
    ''' Example: with {5, 20, 0} and page 12, both are enabled.
    ''' </summary>
    Public Sub mnuChapters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChapters.Click
        mnuNextChapter.Enabled = False
        mnuPreviousChapter.Enabled = False
        If Not rsChapters Is Nothing Then
            For XKount = 0 To UBound(arnCompareTo, 1)
                If nCurrentPage < arnCompareTo(XKount) Then
                    mnuNextChapter.Enabled = True
                    Exit For
                End If
            Next
            For XKount = UBound(arnCompareTo, 1) - 1 To 0 Step -1
                If nCurrentPage > arnCompareTo(XKount) Then
                    mnuPreviousChapter.Enabled = True
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Scans down from the last real chapter and jumps to the nearest start below the current page.
    ''' Example: page 25 with {5, 20, 0} jumps to 20.
    ''' </summary>
    Public Sub mnuPreviousChapter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviousChapter.Click
        For XKount = UBound(arnCompareTo, 1) - 1 To 0 Step -1
            If nCurrentPage > arnCompareTo(XKount) Then
                Call PresentAPage(arnCompareTo(XKount))
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Records which viewer opened the chapter manager, so that form can tell where to return.
    ''' </summary>
    Public Sub mnuManageChapters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuManageChapters.Click
        tmpCallingChapterForm = Me.Name
        Me.Hide()
        frmChapters.Show()
    End Sub
    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
        frmDorberexAbout.Show()
    End Sub
    ''' <summary>
    ''' The chapter pages were read in ascending order, so the first start above the current page is
    ''' the nearest one. The trailing 0 slot never matches.
    ''' </summary>
    Public Sub mnuNextChapter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNextChapter.Click
        For XKount = 0 To UBound(arnCompareTo, 1)
            If nCurrentPage < arnCompareTo(XKount) Then
                Call PresentAPage(arnCompareTo(XKount))
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Pre-selects the old text so typing replaces it. The active term is cleared until OK confirms
    ''' a new one.
    ''' </summary>
    Public Sub mnuFindinText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindinText.Click
        fraToSearchFor.Visible = True
        tbToSearchFor.Focus()
        tbToSearchFor.SelectionStart = 0
        tbToSearchFor.SelectionLength = Len(tbToSearchFor.Text)
        strToSearchFor = ""
    End Sub
    ''' <summary>
    ''' lngReplacement holds the page of the current hit. A following search inside the left or
    ''' right box is tried first; failing that, the next hit page is presented, wrapping from the
    ''' end back to the first hit.
    ''' </summary>
    Public Sub mnuFindNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindNext.Click
        Dim lngReplacement As Short
        Dim bln_reverseHold As Boolean
        Dim lngAt As Short
        Dim nSelStart As Short = 1

        'can assume a valid recordset and strToSearchFor if this menu item is available
        'assume each found result is always before the named selstart
        'so have to decide if user wants from leftmost edge or just beyond same old same old
        '  notice even if left side was found for searchtext originally,
        '    it must have been concealed because text was changed. So must skip to at least the insert point
        'if both sides have selected text, must know position of selstart to decide which to use
        '  must start to search again from new nAt point, both on the left and/or the right or cross the page
        '  straightway avoiding repeated pickup

        If rsLocationOfText Is Nothing Then
            mnuFindNext.Enabled = False
            Exit Sub
        End If

        ' A state without the open bit masks to adStateClosed (0), which means the results can no
        ' longer be read.
        If (rsLocationOfText.State And ADODB.ObjectStateEnum.adStateOpen) = ADODB.ObjectStateEnum.adStateClosed Then
            mnuFindNext.Enabled = False
            Exit Sub
        End If

        If rsLocationOfText.EOF = True Then
            GoTo TriggerRestart
        Else
            lngReplacement = rsLocationOfText.Fields("PageNumber").Value
        End If

        ' The search resumes at 1-based position SelectionStart + Len, which is the last character
        ' of the current match, so the same match is never found again. Example: "abcabc", term
        ' "abc", selection at 0: InStr starts at 3 and finds 4, so SelectionStart becomes 3.
        If Text1.SelectionStart >= 0 And Text1.SelectionLength > 0 Then
            'selected text is displayed and presumably within our current strsearchfor result
            nSelStart = Text1.SelectionStart + Len(strToSearchFor)
            lngAt = InStr(nSelStart, Text1.Text, strToSearchFor)
            If lngAt <> 0 Then
                'trust that the next result will be in the first box
                'whether just beyond insert point or after complete string end point
                Text1.Focus()
                Text1.SelectionStart = lngAt - 1
                Text1.SelectionLength = Len(strToSearchFor)
                Text1.Refresh()
                GoTo MightHaveFound
            End If
        End If

        If Text2.SelectionStart >= 0 And Text2.SelectionLength > 0 Then
            'selected text must be displayed in the other box within the current search range
            nSelStart = Text2.SelectionStart + Len(strToSearchFor)
            lngAt = InStr(nSelStart, Text2.Text, strToSearchFor)
            If lngAt <> 0 Then
                'trust that the next result will be in the second box
                'whether just beyond insert point or after complete string end point
                Text2.Focus()
                Text2.SelectionStart = lngAt - 1
                Text2.SelectionLength = Len(strToSearchFor)
                Text2.Refresh()
                GoTo MightHaveFound
            End If
        End If

        'wound up tabbing out or whatever and need the 1st result on next page
        rsLocationOfText.MoveNext()
TriggerRestart:
        ' At the end the walk wraps to the first hit, and the flag makes a message appear once the
        ' new page is shown.
        If rsLocationOfText.EOF Then
            rsLocationOfText.MoveFirst()
            bln_reverseHold = True
        End If
        Call PresentAPage(CShort(rsLocationOfText.Fields("PageNumber").Value))
        'open to the next page: left or right; find text there and select it
        'wherever the first instance starts is sufficient at this point
        lngAt = InStr(1, Text1.Text, strToSearchFor)
        If lngAt <> 0 Then
            'virtually reverse the results if there's text on both pages tho
            If Not (lngReplacement Mod 2 = 0 And rsLocationOfText.Fields("PageNumber").Value = lngReplacement + 1) Then
                Text1.Focus()
                Text1.SelectionStart = lngAt - 1
                Text1.SelectionLength = Len(strToSearchFor)
                Text1.Refresh()
            Else
                lngAt = InStr(1, Text2.Text, strToSearchFor)
                If lngAt <> 0 Then
                    Text2.Focus()
                    Text2.SelectionStart = lngAt - 1
                    Text2.SelectionLength = Len(strToSearchFor)
                    Text2.Refresh()
                End If
            End If
        Else
            lngAt = InStr(1, Text2.Text, strToSearchFor)
            If lngAt <> 0 Then
                Text2.Focus()
                Text2.SelectionStart = lngAt - 1
                Text2.SelectionLength = Len(strToSearchFor)
                Text2.Refresh()
            End If
        End If
        If bln_reverseHold = True Then MsgBox("End of book reached. Searched from beginning.")
MightHaveFound:
    End Sub
    Public Sub mnuGoToPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGoToPage.Click
        Dim strPageToGo As String
        strPageToGo = InputBox("Page Number?")
        ' The check keeps CShort and the +3 below inside Short: with a limit of 32764, input up to
        ' 32763 plus 3 gives 32766. Even input n presents n + 2 and odd input presents n + 3.
        ' Example: 10 presents 12 and 11 presents 14.
        If IsNumeric(strPageToGo) AndAlso Math.Abs(CDbl(strPageToGo)) < Short.MaxValue - 3 Then
            If CShort(strPageToGo) Mod 2 = 0 Then
                Call PresentAPage(CShort(strPageToGo) + 2)
            Else
                Call PresentAPage(CShort(strPageToGo) + 3)
            End If
        Else
            MsgBox("Please enter a number.")
        End If

    End Sub
    Public Sub mnuHelpForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Click
        frmHelpThem.Show()
    End Sub
    ''' <summary>
    ''' Shows the bookmark line, stores the current page as this book's bookmark, and requeries the
    ''' book recordset so it reflects the stored bookmark.
    ''' </summary>
    Public Sub mnuBookmark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBookmark.Click
        lnBookmark.Visible = True
        Call SetMyBookmark(lngCurrentBookID, nCurrentPage)
        If Not rsDorberexBook Is Nothing Then rsDorberexBook.Requery()
    End Sub
    ''' <summary>
    ''' Close returns to the library through the Library handler, including its auto-bookmark and
    ''' position save.
    ''' </summary>
    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        mnuLibrary_Click(mnuLibrary, New System.EventArgs())
    End Sub
    Public Sub mnuLocateInLibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLocateInLibrary.Click

        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If

        ' Remembers the library list's selection before handing over to the library form's locate
        ' handler.
        nFormerIndex = CShort(frmDorberexLibrary.lstbxBooks.SelectedIndex)
        Me.Hide()
        frmDorberexLibrary.mnuLocateInLibrary_Click(Nothing, New System.EventArgs())
    End Sub
    Public Sub mnuImportText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportText.Click

        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If

        ' Assigning Nothing to the Short resets the remembered library index to 0.
        nFormerIndex = Nothing
        Me.Hide()
        frmCreateNewDorberex.Show()
        frmCreateNewDorberex.myInitialize()
    End Sub
    Public Sub mnuLibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLibrary.Click

        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If

        nFormerIndex = CShort(frmDorberexLibrary.lstbxBooks.SelectedIndex)
        ' Unlike Open Book, this path also saves the window position before hiding.
        Call FormPosSave(Me)
        Me.Hide()
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()
    End Sub
    Public Sub mnuOpenBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenBook.Click

        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If

        nFormerIndex = CShort(frmDorberexLibrary.lstbxBooks.SelectedIndex)
        Me.Hide()
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()
    End Sub

    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        Dim bln_Front As Boolean
        Dim vbresult As MsgBoxResult

        ' Printing is refused outright in the shareware build, before Word is touched.
        If blnSharewareOnly = True Then
            MsgBox("Printing only allowed from the registered version of Retro Reader")
            Exit Sub
        End If

        MyWord = Nothing
        GC.Collect()

        blnPrintComment = False
        ' The comment question is asked only when the book has a non-empty comment; otherwise
        ' blnPrintComment stays False.
        If Len(rsDorberexLibrary.Fields("BookComment").Value) > 0 Then
            vbresult = MsgBox("Would you like to include the Comment on the inside cover?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Include your comment?")
            If vbresult = MsgBoxResult.Yes Then blnPrintComment = True
        End If

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' The two halves run in sequence and produce separate front and back documents, which the
        ' message below tells the user to print in that order.
        bln_Front = PrintAsWordFirstHalf()

        bln_Front = PrintAsWordSecondHalf()

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        MsgBox("Your Book has been created as two Word Documents" & vbCrLf & "Print out the one whose name ends with 'FrontPrint', first." & vbCrLf & "Then just pull the stack out and slide it back into your feeder tray and print the file whose name ends with 'BackPrint'.")
exiting:

    End Sub

    ''' <summary>
    ''' Saves the position and hides this viewer, then opens the Agent or SAPI speaking viewer as
    ''' pulledTTSType selects. For SAPI, the left page's text is copied into tbWhichBox with the
    ''' caret at its start.
    ''' </summary>
    Private Sub mnuSpeechEnabler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSpeechEnabler.Click
        On Error GoTo hell

        Call FormPosSave(Me)
        Me.Hide()
        If pulledTTSType = "Agent" Then
            frmAgentDorberexViewer.Show()
            frmAgentDorberexViewer.myInitialize()
        Else
            frmSapiDorberexViewer.Show()
            frmSapiDorberexViewer.myInitialize()
            frmSapiDorberexViewer.tbWhichBox.Text = frmSapiDorberexViewer.Text1.Text
            frmSapiDorberexViewer.tbWhichBox.SelectionStart = 0
            frmSapiDorberexViewer.tbWhichBox.SelectionLength = 0
        End If
        Exit Sub

hell:
        ' On any other error this viewer is shown again, the error is reported and then cleared.
        If Err.Number = 364 Then
            ' User has canceled out of the voice load, just close the whole program
            End
        End If
        Me.Show()
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    Private Sub TrayAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayAbout.Click
        frmDorberexAbout.Show()
    End Sub

    ''' <summary>
    ''' Saves the position, flushes, unloads the other forms and then ends the process at once,
    ''' without running this form's closing handler.
    ''' </summary>
    Private Sub TrayExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayExit.Click
        Call FormPosSave(Me)
        Call FlushTwice()
        Call UnloadAllForms(Me.Name)
        End
    End Sub

    ''' <summary>
    ''' Restoring from the tray menu undoes mnuMinimize_Click: the flag is cleared, the icon hidden
    ''' and the window shown.
    ''' </summary>
    Private Sub TrayRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayRestore.Click
        flViewer_Min = False
        NotifyIcon1.Visible = False
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' A left click on the tray icon restores the window the same way the tray Restore item does.
    ''' </summary>
    Private Sub NotifyIcon1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            flViewer_Min = False
            NotifyIcon1.Visible = False
            Me.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Button 0 is OK: the trimmed text is cleaned by replaceThese, and only a non-empty result
    ''' becomes the term and starts a search. An empty result clears the term and leaves the frame
    ''' open. Button 1 cancels, closing the frame and clearing the term.
    ''' </summary>
    Private Sub cmdAssignSearchText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdAssignSearchText_1.Click, _cmdAssignSearchText_0.Click

        Dim strName As String = CType(sender, System.Windows.Forms.Control).Name

        Select Case strName
            Case "_cmdAssignSearchText_0"
                If Len(replaceThese(Trim(tbToSearchFor.Text), genreplaceChars, "", True, 2, True, " ", False)) <> 0 Then
                    strToSearchFor = replaceThese(Trim(tbToSearchFor.Text), genreplaceChars, "", True, 2, True, " ", False)
                    fraToSearchFor.Visible = False
                    Call ActuallySearchBook(lngCurrentBook_IDAmongViewers, True)
                Else
                    strToSearchFor = ""
                End If
            Case "_cmdAssignSearchText_1"
                fraToSearchFor.Visible = False
                strToSearchFor = ""
            Case Else
                strToSearchFor = ""
        End Select

    End Sub

    Private Sub mnuFileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMenu.Click
        ' The menu item is enabled only when the stored source path exists on disk. An empty path
        ' disables it.
        If Len(rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value) > 0 Then
            If System.IO.File.Exists(rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value) = True Then
                mnuOriginalText.Enabled = True
            Else : mnuOriginalText.Enabled = False
            End If
        Else
            mnuOriginalText.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reachable only when mnuFileMenu found the stored source file on disk.
    ''' </summary>
    Private Sub mnuOriginalText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOriginalText.Click
        Call openOriginalTextFile()
    End Sub
End Class
