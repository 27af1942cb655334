' Displays one book two pages at a time and handles every way of moving through it: the
' first/back/forward/last buttons with hold-to-accelerate, number and arrow keys, a text search
' with Find Next, and chapter menus. PresentASpeakingPage is the hub. The navigation handlers and
' the search pass it a record index. It positions rsReaderDB, fills Text1 and Text2 with their
' header and footer labels, and updates the page-position menu and the bookmark marker. The Load
' handler must run first, because it filters the book recordsets and builds the read-only
' rsReaderDB clone that the other routines read. State shared across calls lives in nPageToRead
' and in DorberexGlobals fields such as nCurrentPage, blnTriggerLastPage and the nSecondsDown
' counters. The first four records come before the content, so a record index N is shown as page N
' - 3.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmSapiDorberexViewer
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Draws the page pair starting at record index nPage and returns True, or returns False
	''' without drawing when rsReaderDB is Nothing or when the last-page trigger fires. Because
	''' nPage is ByRef, the caller's variable receives the adjusted index. Example with 20 records
	''' and nPage 9: 9 is below 19, so the trigger is cleared and 9 becomes 8. Text1 then shows
	''' index 8 (footer 5), Text2 shows index 9 (footer 6), and the menu reads Page 5.
	''' </summary>
	Public Function PresentASpeakingPage(ByRef nPage As Short) As Boolean
        ' While the trigger is set, a call for the last pair or past it only records that the last
        ' pair was reached and returns False without moving or redrawing.
        If DorberexGlobals.blnTriggerLastPage = True AndAlso (rsReaderDB Is Nothing OrElse nPage >= rsReaderDB.RecordCount - 2) Then ' the second set of pages have been presented
            ' Records that the end of the book was reached and disarms the trigger, so the next
            ' call draws normally again.
            DorberexGlobals.blnRedLastPage = True
            DorberexGlobals.blnTriggerLastPage = False
        Else
            If rsReaderDB Is Nothing Then
                PresentASpeakingPage = False
                Exit Function
            Else
            End If

            ' Indexes 0 to 3 are never displayed, so 4 is the lowest page index.
            If nPage < 4 Then nPage = 4

            ' An index past the end is pulled back to the last record and the trigger is armed.
            ' Example with 20 records: 25 becomes 19 here, then 18 on the odd-index line below.
            If nPage >= rsReaderDB.RecordCount - 1 Then
                nPage = rsReaderDB.RecordCount - 1 'linking to last page causes a leading / non-trailing line break issues
                DorberexGlobals.blnTriggerLastPage = True
            Else
                DorberexGlobals.blnTriggerLastPage = False
            End If
            strTempPage = ""
            ' A nonzero Mod result counts as True, so any odd index drops to the even one before
            ' it and the left page is always an even index.
            If nPage Mod 2 Then nPage = nPage - 1
            ' Moving relative to the first record (start 1) leaves the cursor on index nPage, so
            ' AbsolutePosition equals nPage + 1.
            rsReaderDB.MoveFirst()
            rsReaderDB.Move(nPage, 1)
            nPageToRead = nPage 'We're going to need this for the rsLookUpPage.
            DorberexGlobals.nCurrentPage = nPageToRead
            ' Doubled single quotes in the stored title are shown as one.
            lblText1Header.Text = myfuncCenteredLine(Replace(DorberexGlobals.strCurrentBookTitle, "''", "'"))
            Text1.Text = System.Environment.NewLine & rsReaderDB.Fields("PageContent").Value
            ' Content pages get a footer number equal to AbsolutePosition - 4. Within three
            ' records of the end, filler lines are added; for example, with 20 records, position
            ' 17 gets filler because 17 + 3 >= 20.
            If rsReaderDB.AbsolutePosition > 3 And rsReaderDB.Fields("PageContent").Value <> "" Then
                If rsReaderDB.AbsolutePosition + 3 >= rsReaderDB.RecordCount Then
                    Text1.Text = Text1.Text & GetFillerLines(CStr(rsReaderDB.Fields("PageContent").Value))
                    lblText1Footer.Text = myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
                Else
                    Text1.Text = System.Environment.NewLine & rsReaderDB.Fields("PageContent").Value
                    lblText1Footer.Text = myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
                End If
            Else
                Text1.Text = System.Environment.NewLine & rsReaderDB.Fields("PageContent").Value
                lblText1Footer.Text = myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
            End If

            strTempPage = "" 'reset strTempPage
            ' Fills the right-hand box from the following record unless the left page is already
            ' the last record. In that case the right side is blanked and the trigger is armed.
            If rsReaderDB.AbsolutePosition <> rsReaderDB.RecordCount Then
                rsReaderDB.MoveNext()
                ' The right header shows the author, while the left header shows the title.
                lblText2Header.Text = myfuncCenteredLine(DorberexGlobals.strCurrentBookAuthor) ' trying to get the subsequent page's header first
                strTempPage = System.Environment.NewLine & rsReaderDB.Fields("PageContent").Value
                If rsReaderDB.AbsolutePosition > 3 And rsReaderDB.Fields("PageContent").Value <> "" Then
                    If rsReaderDB.AbsolutePosition + 3 >= rsReaderDB.RecordCount Then
                        strTempPage = strTempPage & GetFillerLines(CStr(rsReaderDB.Fields("PageContent").Value))
                        lblText2Footer.Text = myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
                    Else
                        lblText2Footer.Text = myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
                    End If
                Else
                    ' The right footer stays blank for records at position 3 or below and for
                    ' empty pages.
                    lblText2Footer.Text = ""
                End If
                ' Focus is moved only while both the form and the box are visible.
                If Me.Visible = True And Text2.Visible = True Then Text2.Focus()
                Text2.Text = strTempPage
            Else
                If Me.Visible = True And Text2.Visible = True Then Text2.Focus()
                Text2.Text = ""
                lblText2Footer.Text = ""
                DorberexGlobals.blnTriggerLastPage = True ' the second set of pages have been presented; it's funky but hey...
            End If

            ' The position text uses nPage - 3 over BookPageCount - 4, taken from the library row
            ' that the Load handler filtered to this book.
            mnuPagePosition.Text = "Page " & CStr(nPage - 3) & " of " & rsDorberexLibrary.Fields("BookPageCount").Value - 4
            ' The bookmark marker is shown only when the stored BookMarkedAt equals the left
            ' page's record index.
            If nPageToRead = rsDorberexLibrary.Fields("BookMarkedAt").Value Then
                lnBookmark.Visible = True
            Else
                lnBookmark.Visible = False
            End If
            PresentASpeakingPage = True
        End If
    End Function
    ''' <summary>
    ''' Prepares the hidden tray icon and either centers the form or restores its saved position. It
    ''' then replaces rsReaderDB with a fresh read-only clone of the filtered book. No page is drawn
    ''' here; nPageToRead is only seeded from the global current page.
    ''' </summary>
    Private Sub frmSapiDorberexViewer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        blnFormInitializing = True
        NotifyIcon1.Icon = icon1
        NotifyIcon1.Visible = False
        NotifyIcon1.Text = Me.Text
        NotifyIcon1.ContextMenu = ContextMenu1
        tbWhichBox = Text1
        tbSelectionBox = Text1
        m_bHighlightWords = True 'Default to yes.
        If DorberexGlobals.blnMyPos = False Then
            ' With no saved position, the form is centered on the primary screen.
            Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
            Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Else
            FormPosRestore(Me)
        End If
        If DorberexGlobals.blnWordAvailable = True Then
            mnuPrint.Enabled = True
        Else
            mnuPrint.Enabled = False
        End If
        mnuFindNext.Enabled = False
        ' Both recordsets are narrowed to the current book before the clone is taken from
        ' rsDorberexBook.
        rsDorberexLibrary.Filter = "BookID=" & DorberexGlobals.lngCurrentBookID & ""
        rsDorberexBook.Filter = "BookID=" & DorberexGlobals.lngCurrentBookID & ""
        mnuFindNext.Enabled = False
        mnuStartReading.Enabled = True
        mnuStopReading.Enabled = False
        ' Any earlier clone is closed only if it is still open, and then it is released.
        If Not rsReaderDB Is Nothing Then
            If rsReaderDB.State And ADODB.ObjectStateEnum.adStateOpen Then rsReaderDB.Close()
            rsReaderDB = Nothing
            System.GC.Collect()
        End If
        System.Windows.Forms.Application.DoEvents()
        ' The book recordset's filter is reapplied to the clone so that it holds the same book's
        ' pages.
        rsReaderDB = rsDorberexBook.Clone(ADODB.LockTypeEnum.adLockReadOnly)
        rsReaderDB.Filter = rsDorberexBook.Filter
        If DorberexGlobals.blnWordAvailable = True Then
            mnuPrint.Enabled = True
        Else
            mnuPrint.Enabled = False
        End If
        Text2.Font = New System.Drawing.Font("Arial Unicode MS", CSng(DorberexGlobals.nFontSize))
        Text1.Font = New System.Drawing.Font("Arial Unicode MS", CSng(DorberexGlobals.nFontSize))
        ' Sets the text width and lines per page from the font size. Sizes other than 7 to 10
        ' leave the earlier values in place.
        If DorberexGlobals.nFontSize = 7 Then
            DorberexGlobals.nWidth = 73
            DorberexGlobals.nLinesPerPage = 39
        ElseIf DorberexGlobals.nFontSize = 8 Then
            DorberexGlobals.nWidth = 64
            DorberexGlobals.nLinesPerPage = 30
        ElseIf DorberexGlobals.nFontSize = 9 Then
            DorberexGlobals.nWidth = 57
            DorberexGlobals.nLinesPerPage = 28
        ElseIf DorberexGlobals.nFontSize = 10 Then
            DorberexGlobals.nWidth = 53
            DorberexGlobals.nLinesPerPage = 24
        End If
        Me.Text = "Retro Reader - " & DorberexGlobals.strCurrentBookTitle & " by " & DorberexGlobals.strCurrentBookAuthor
        Me.Show()
        ' Navigation clicks use nPageToRead as their base, so it starts at the book's current
        ' page.
        nPageToRead = DorberexGlobals.nCurrentPage
        blnFormInitializing = False
    End Sub
    ''' <summary>
    ''' Copies each stored speech setting into the voice and its matching control, but only when the
    ''' stored string is non-empty. The alert boundary is always set to phonemes.
    ''' </summary>
    Private Sub instantiateVoice(ByRef v As SpeechLib.SpVoice)
        If DorberexGlobals.pulledSapiVolume <> "" Then
            v.Volume = DorberexGlobals.pulledSapiVolume
            VoiceVolumeSldr.Value = DorberexGlobals.pulledSapiVolume
        End If
        If DorberexGlobals.pulledSapiRate <> "" Then
            v.Rate = DorberexGlobals.pulledSapiRate
            VoiceRateSldr.Value = DorberexGlobals.pulledSapiRate
        End If
        If DorberexGlobals.pulledSapiVoice <> "" Then
            VoiceCB.Text = DorberexGlobals.pulledSapiVoice
            ' Sets the combo's text and then uses its SelectedIndex into the GetVoices list, so
            ' the combo must list voices in the same order as GetVoices.
            v.Voice = Voice.GetVoices("", "").Item(VoiceCB.SelectedIndex)
        End If
        If DorberexGlobals.pulledSapiFormat <> "" Then
            FormatCB.Text = DorberexGlobals.pulledSapiFormat
        End If
        If DorberexGlobals.pulledSapiAudioOutput <> "" Then
            AudioOutputCB.Text = DorberexGlobals.pulledSapiAudioOutput
        End If
        v.AlertBoundary = SpeechLib.SpeechVoiceEvents.SVEPhoneme
    End Sub
    ''' <summary>
    ''' Releases the voice and then runs the library form's exit handler, so closing the viewer goes
    ''' through that handler.
    ''' </summary>
    Private Sub frmSapiDorberexViewer_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not (Voice Is Nothing) Then
            Voice = Nothing
            System.GC.Collect()
        End If
        frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Stops the hold timer and hides the speech controls whenever the pointer enters the form.
    ''' </summary>
    Private Sub frmSapiDorberexViewer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        timerSecondsDown.Enabled = False
        VoiceRateSldr.Visible = False
        VoiceVolumeSldr.Visible = False
        chkHighlightWordsPreference.Visible = False
        SkipBtn.Visible = False
        PauseBtn.Visible = False
        StopBtn.Visible = False
        SpeakBtn.Visible = False
        nudSkipTxtBox.Visible = False
    End Sub
    ''' <summary>
    ''' Bookmarks automatically only when the stored setting is exactly the string True. Cancel is
    ''' read and written back unchanged.
    ''' </summary>
    Private Sub frmSapiDorberexViewer_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        If DorberexGlobals.pulledAutoBookmark = "True" Then 'bookmark automatically if autobookmark is set to true
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If
        FormPosSave(Me)
        System.Windows.Forms.Application.DoEvents()
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmSapiDorberexViewer_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier flags sit above bit 16 of KeyData, so dividing by &H10000 gives 1 for Shift, 2
        ' for Ctrl and 4 for Alt. Alt combined with Shift gives 5, which matches neither branch.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Enter while the search box is showing confirms the search instead of navigating.
        If fraToSearchFor.Visible = True And KeyCode = 13 Then 'performing a search
            cmdAssignSearchText_Okay_Click(cmdAssignSearchText_Okay, New System.EventArgs())
            Exit Sub
        End If
        Select Case KeyCode
            ' Digit keys 1 to 6 mirror the six navigation buttons.
            Case Keys.D1 ' 49: FirstPage
                Call PresentAPage(4)
            Case Keys.D2 ' 50: Previous 4
                Call PresentAPage(nCurrentPage - 4)
            Case Keys.Left, Keys.D3 ' 51, 37: Previous 2
                Call PresentAPage(nCurrentPage - 2)
            Case Keys.Right, Keys.D4 ' 52, 39: Next 2
                Call PresentAPage(nCurrentPage + 2)
            Case Keys.D5 ' 53: Next 4
                Call PresentAPage(nCurrentPage + 4)
            Case Keys.D6 ' 54: LastPage
                Call PresentAPage(rsDorberexBook.RecordCount - 1)
            Case Keys.F ' 70: F:
                If Shift = 4 Then 'Find Next is Alt+F
                    If Not (rsLocationOfText Is Nothing) Then
                        If rsLocationOfText.State And ADODB.ObjectStateEnum.adStateOpen Then
                            ' Find Next steps to the following hit and wraps to the first hit
                            ' after the last one.
                            If Not rsLocationOfText.EOF Then rsLocationOfText.MoveNext()
                            If rsLocationOfText.EOF Then
                                rsLocationOfText.MoveFirst()
                            End If
                            Call PresentAPage(CShort(rsLocationOfText.Fields("PageNumber").Value))
                        Else
                            mnuFindNext.Enabled = False
                        End If
                    Else
                        mnuFindNext.Enabled = False
                    End If
                ElseIf Shift = 2 Then 'Find is Ctrl+F
                    fraToSearchFor.Visible = True
                    If Me.Visible = True Then tbToSearchFor.Focus()
                    tbToSearchFor.SelectionStart = 0
                    tbToSearchFor.SelectionLength = Len(tbToSearchFor.Text)
                    DorberexGlobals.strToSearchFor = ""
                End If
        End Select
    End Sub
    Private Sub cmdNav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdNav_0.Click, _cmdNav_1.Click, _cmdNav_2.Click, _cmdNav_3.Click, _cmdNav_4.Click, _cmdNav_5.Click
        ' The ninth character of a name such as _cmdNav_3 is the button's digit, which is used as
        ' Index.
        Dim Index As Short = CShort(CType(eventSender, System.Windows.Forms.Control).Name.Chars(8).ToString())

        Dim r As Boolean
        ' Any speech in progress is purged and the voice is released before the view changes. A
        ' paused voice is resumed before the speaking state is reset.
        m_nPositionReadingFromCursor = 2
        timerSecondsDown.Enabled = False 'reset the nav button timer.
        System.Windows.Forms.Application.DoEvents()
        If m_bSpeaking = True Then 'Stop the previous voice 
            Voice.Speak(Nothing, SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
            If m_bPaused Then
                Voice.Resume()
            End If
            SetSpeakingState(False, False)
            Voice = Nothing
            System.GC.Collect()
        End If
        ' Buttons 0 to 5 are first, back four, back two, forward two, forward four and last.
        ' Buttons 1 and 4 also add four pages for each timer tick counted while the button was
        ' held.
        Select Case Index
            Case 0
                nPageToRead = 4
                DorberexGlobals.nCurrentPage = 1
            Case 1
                ' Example: from 20 with two ticks, 20 - 4 - 8 = 8. Results below 4 are floored to
                ' 4.
                nPageToRead = nPageToRead - 4 - (DorberexGlobals.nSecondsDown * 4)
                If nPageToRead < 4 Then nPageToRead = 4
                DorberexGlobals.nCurrentPage = nPageToRead - 3
            Case 2
                nPageToRead = nCurrentPage - 2
                DorberexGlobals.nCurrentPage = nPageToRead - 3
            Case 3
                nPageToRead = nPageToRead + 2
                ' A forward move past the end lands on RecordCount - 2, the start of the last
                ' pair.
                If nPageToRead >= rsReaderDB.RecordCount Then nPageToRead = rsReaderDB.RecordCount - 2
                DorberexGlobals.nCurrentPage = nPageToRead - 3
            Case 4
                ' Each held second adds four pages, e.g. from 20 after two seconds 20 + 4 + 8 = 32.
                nPageToRead = nPageToRead + 4 + (DorberexGlobals.nSecondsDown * 4)
                If nPageToRead >= rsReaderDB.RecordCount Then nPageToRead = rsReaderDB.RecordCount - 2
                DorberexGlobals.nCurrentPage = nPageToRead - 3
            Case 5
                nPageToRead = rsReaderDB.RecordCount - 2 'Note this is RecordCount from rsReaderDB
                DorberexGlobals.nCurrentPage = nPageToRead - 3
        End Select
        ' Final clamp to the range 4 to RecordCount - 1. PresentASpeakingPage may still lower an
        ' odd index by one.
        If nPageToRead < 4 Then nPageToRead = 4
        If nPageToRead > rsReaderDB.RecordCount - 1 Then
            nPageToRead = rsReaderDB.RecordCount - 1
            DorberexGlobals.nCurrentPage = nPageToRead - 3
        End If
        mnuReadSelection.Enabled = False
        mnuReadFromCursor.Enabled = False
        ' The result is ignored. Because nPageToRead is passed ByRef, it comes back holding the
        ' index that was actually drawn.
        r = PresentASpeakingPage(nPageToRead)
        PauseBtn.Enabled = False
        If Me.Visible = True Then
            tbWhichBox = Text1
            tbWhichBox.Focus()
            tbWhichBox.SelectionStart = 0
            tbWhichBox.SelectionLength = 0
        End If
    End Sub
    ''' <summary>
    ''' Counts ticks while button 1 or 4 is held and previews the target page. Example: from Page 10
    ''' going forward, three ticks show Moving to page 22.
    ''' </summary>
    Private Sub timerSecondsDown_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerSecondsDown.Tick
        Dim strSplit() As String
        DorberexGlobals.nSecondsDown = DorberexGlobals.nSecondsDown + 1
        ' The start page is read only while the menu still says Page. After the first tick the
        ' menu reads Moving to page, so the start page stays fixed.
        If mnuPagePosition.Text.StartsWith("Page ") Then
            strSplit = Split(mnuPagePosition.Text, " ")
            DorberexGlobals.nSecondsDownStartPage = CShort(strSplit(1))
        Else
            'LEAVE IT UNCHANGED
        End If
        mnuPagePosition.Text = "Moving to page " & CStr(DorberexGlobals.nSecondsDown * 4 * DorberexGlobals.nSecondsDirection + DorberexGlobals.nSecondsDownStartPage)
        ' After more than 50 ticks the count resets to zero and the timer stops.
        If DorberexGlobals.nSecondsDown > 50 Then
            DorberexGlobals.nSecondsDown = 0
            timerSecondsDown.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only the back-four and forward-four buttons accelerate. Button 1 counts downward and button
    ''' 4 counts upward.
    ''' </summary>
    Private Sub cmdNav_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _cmdNav_1.MouseDown, _cmdNav_4.MouseDown
        If CType(eventSender, System.Windows.Forms.Control).Name = "_cmdNav_1" Then
            DorberexGlobals.nSecondsDirection = -1
        Else
            DorberexGlobals.nSecondsDirection = 1
        End If
        DorberexGlobals.nSecondsDown = 0
        timerSecondsDown.Enabled = True
    End Sub
    ''' <summary>
    ''' Stops the timer but leaves nSecondsDown unchanged, because the Click that follows MouseUp
    ''' reads it.
    ''' </summary>
    Private Sub cmdNav_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _cmdNav_0.MouseUp, _cmdNav_1.MouseUp, _cmdNav_2.MouseUp, _cmdNav_3.MouseUp, _cmdNav_4.MouseUp, _cmdNav_5.MouseUp
        timerSecondsDown.Enabled = False
    End Sub
    Private Sub cmdAssignSearchText_Okay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAssignSearchText_Okay.Click
        ' The search starts only if the text is still non-empty after replaceThese cleans it.
        ' Enter in the search box also leads here through the KeyUp handler.
        If Len(replaceThese(tbToSearchFor.Text, genreplaceChars, "", True, 2, True, " ", False)) > 0 Then
            DorberexGlobals.strToSearchFor = replaceThese(tbToSearchFor.Text, genreplaceChars, "", True, 2, True, " ", False)
            fraToSearchFor.Visible = False
            ActuallySearch()
        End If
    End Sub
    ''' <summary>
    ''' Hides the search box and clears the stored search text.
    ''' </summary>
    Private Sub cmdAssignSearchText_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAssignSearchText_Cancel.Click
        fraToSearchFor.Visible = False
        DorberexGlobals.strToSearchFor = ""
    End Sub
    ''' <summary>
    ''' Searches in two passes. The first pass scans every content page for a case-sensitive match
    ''' and collects the matching page numbers. The second pass fetches only those pages into
    ''' rsLocationOfText. The view then jumps to the first hit past the current page and selects the
    ''' text there.
    ''' </summary>
    Sub ActuallySearch()
        Dim nSearchCount As Short
        Dim nFoundAt As Short
        Dim nPageIndex As Short
        Dim nPageLocationStart As Short
        Dim nFoundInText As Short
        Dim strIterativePage As String
        Dim strStoreWhereFound As String

        If Not (rsLocationOfText Is Nothing) Then 'last search; release for garbage collection
            If rsLocationOfText.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsLocationOfText.Close()
            End If
            rsLocationOfText = Nothing
            System.GC.Collect()
        End If
        strStoreWhereFound = ""
        Dim resstr As String
        resstr = "SELECT BookID, PageNumber,  PageContent FROM PagesTbl WHERE BookID=" & DorberexGlobals.lngCurrentBookID & " AND PageNumber > 3 ORDER BY PageNumber ASC"
        Dim rstResult As ADODB.Recordset
        rstResult = GetRS(resstr, "")
        ' An empty result makes the loop run from 0 to -1, so no page is read.
        If Not rstResult.EOF Then rstResult.MoveFirst()
        For nPageIndex = 0 To rstResult.RecordCount - 1
            strIterativePage = rstResult.Fields("PageContent").Value
            'CS THIS SEARCH IS CASE SENSITIVE b/c strIterativePage and strToSearchFor are both not vbUpcased.
            nPageLocationStart = InStr(1, strIterativePage, DorberexGlobals.strToSearchFor, VB.CompareMethod.Binary)
            If nPageLocationStart > 0 Then
                nSearchCount = nSearchCount + 1
                strStoreWhereFound = strStoreWhereFound & rstResult.Fields("PageNumber").Value & ","
            End If
            rstResult.MoveNext()
        Next
        rstResult.Close()
        rstResult = Nothing
        System.GC.Collect()
        ' Only 1 to 999 hits are kept. Zero hits, or 1000 or more, clear the hit list and disable
        ' Find Next.
        If nSearchCount > 0 And nSearchCount < 1000 Then 'Performing a Search
            ' Drops the trailing comma for the IN list; for example, 5,9,12, becomes 5,9,12.
            strStoreWhereFound = Mid(strStoreWhereFound, 1, Len(strStoreWhereFound) - 1) 'the last comma
            resstr = "SELECT BookID, PageNumber,  PageContent FROM PagesTbl WHERE BookID=" & DorberexGlobals.lngCurrentBookID & " AND PageNumber > 3 AND PageNumber IN (" & strStoreWhereFound & ") ORDER BY PageNumber ASC"
            DorberexGlobals.rsLocationOfText = GetRS(resstr, "")
            If DorberexGlobals.rsLocationOfText.RecordCount > 0 Then
                DorberexGlobals.rsLocationOfText.MoveFirst()
                mnuFindNext.Enabled = True
                For nFoundAt = 0 To DorberexGlobals.rsLocationOfText.RecordCount - 1
                    ' Takes the first hit, in query order, that lies beyond the right-hand page.
                    ' Example: current 8 with hits 6, 9 and 15: 8 < 5 and 8 < 8 fail, so page 15
                    ' is shown. If no hit qualifies, the view does not move and the cursor ends at
                    ' EOF, so Find Next wraps to the first hit.
                    If DorberexGlobals.nCurrentPage < CShort(DorberexGlobals.rsLocationOfText.Fields("PageNumber").Value) - 1 Then
                        PresentASpeakingPage(CShort(DorberexGlobals.rsLocationOfText.Fields("PageNumber").Value))
                        Exit For
                    Else
                        DorberexGlobals.rsLocationOfText.MoveNext()
                    End If
                Next
            Else 'vbNullString found
                mnuFindNext.Enabled = False
            End If
        ElseIf nSearchCount < 1 Then 'nothing found
            mnuFindNext.Enabled = False
            DorberexGlobals.rsLocationOfText = Nothing
            System.GC.Collect()
        ElseIf nSearchCount > 999 Then
            MsgBox("The search revealed too many hits. Try being more specific.", MsgBoxStyle.OkOnly, "Find in Text")
            mnuFindNext.Enabled = False
            DorberexGlobals.rsLocationOfText = Nothing
            System.GC.Collect()
        End If
        If Not (DorberexGlobals.rsLocationOfText Is Nothing) Then
            If DorberexGlobals.rsLocationOfText.RecordCount > 0 Then
                ' InStr is 1-based and SelectionStart is 0-based, hence the minus one. Text1 is
                ' checked before Text2.
                nFoundInText = InStr(1, Text1.Text, DorberexGlobals.strToSearchFor, VB.CompareMethod.Binary)
                If nFoundInText > 0 Then
                    Text1.Focus()
                    Text1.SelectionStart = nFoundInText - 1
                    Text1.SelectionLength = Len(DorberexGlobals.strToSearchFor)
                    Text1.Refresh()
                Else
                    nFoundInText = InStr(1, Text2.Text, DorberexGlobals.strToSearchFor, VB.CompareMethod.Binary)
                    If nFoundInText > 0 Then
                        Text2.Focus()
                        Text2.SelectionStart = nFoundInText - 1
                        Text2.SelectionLength = Len(DorberexGlobals.strToSearchFor)
                        Text2.Refresh()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides the form behind the tray icon and sets the global minimized flag.
    ''' </summary>
    Public Sub mnuMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMinimize.Click
        DorberexGlobals.flSpeakingViewer_Min = True
        NotifyIcon1.Visible = True
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' Enables Next Chapter if any chapter start in arnCompareTo lies after the current page, and
    ''' Previous Chapter if one lies before it. The backward scan starts at the second-to-last
    ''' entry, matching mnuPreviousChapter_Click.
    ''' </summary>
    Public Sub mnuChapters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChapters.Click
        mnuNextChapter.Enabled = False
        mnuPreviousChapter.Enabled = False
        If Not rsChapters Is Nothing Then
            For XKount = 0 To UBound(arnCompareTo)
                If nCurrentPage < arnCompareTo(XKount) Then
                    mnuNextChapter.Enabled = True
                    Exit For
                End If
            Next
            For XKount = UBound(arnCompareTo) - 1 To 0 Step -1
                If nCurrentPage > arnCompareTo(XKount) Then
                    mnuPreviousChapter.Enabled = True
                    Exit For
                End If
            Next
        End If
    End Sub
    Public Sub mnuPreviousChapter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviousChapter.Click
        ' Jumps to the first entry below the current page, scanning downward from the
        ' second-to-last entry.
        For XKount = UBound(arnCompareTo) - 1 To 0 Step -1
            If nCurrentPage > arnCompareTo(XKount) Then
                PresentAPage(arnCompareTo(XKount))
                Exit For
            End If
        Next
    End Sub
    Public Sub mnuNextChapter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNextChapter.Click
        ' Jumps to the first entry, in array order, that is greater than the current page.
        For XKount = 0 To UBound(arnCompareTo)
            If nCurrentPage < arnCompareTo(XKount) Then
                PresentAPage(arnCompareTo(XKount))
                Exit For
            End If
        Next
    End Sub
    Public Sub mnuManageChapters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuManageChapters.Click
        ' Records this form's name for the chapter form before hiding this one.
        tmpCallingChapterForm = Me.Name
        Me.Hide()
        frmChapters.Show()
    End Sub
End Class
