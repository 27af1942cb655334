Option Strict Off
Option Explicit On
Partial Friend Class frmAgentDorberexViewer
	Inherits System.Windows.Forms.Form

	'This section must be set from within "Sub Main()" Not up here.
	'UPGRADE_NOTE: Object AgentChar may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'

	Public Sub myInitialize()

        ' With no saved position, the form is centered on the primary screen. A 600-pixel-tall
        ' form on a 1080-pixel screen gets Top 240.
        If DorberexGlobals.blnMyPos = False Then
            Me.Top = CInt((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
            Me.Left = CInt((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)
        Else
            Dim Y As Boolean
            Y = FormPosRestore(Me)
        End If

        tbWhichBox = Text1
        nStartHere = 0
        mblnAgentAlwaysAppearsFast = False

        ' When the viewer comes back from minimized, the agent and page setup are skipped and only
        ' the flag is cleared. The chapter list below is reloaded either way.
        If DorberexGlobals.flSpeakingViewer_Min = False Then

            ' The character is stopped and hidden before the reference is dropped. Every teardown
            ' in this form unloads the same character name.
            If AgentChar Is Nothing = False Then
                If AgentChar.Visible Then

                    AgentChar.StopAll()
                    AgentChar.Hide(mblnAgentAlwaysAppearsFast)

                End If
                AgentChar = Nothing
                GC.Collect()
            End If
            If MSAgent Is Nothing = False Then
                MSAgent.Characters.Unload("MitchCharacter")
                MSAgent = Nothing
                GC.Collect()

            End If


            'The TextBox holding the parts of the page I can't read. Letter size needs to be bigger than normal.
            'I wanted to set the box up for appararently being 47 lines tall, but instead I'll make the letters bigger than usual.
            'Aparently, font size doesn't show larger to the end user, the boxes just get bigger. :( Make options 7, 8, 9, and 10.

            Text1.Font = New System.Drawing.Font("Arial Unicode MS", CSng(DorberexGlobals.nFontSize))
            Text2.Font = New System.Drawing.Font("Arial Unicode MS", CSng(DorberexGlobals.nFontSize))

            ' Only sizes 7 to 10 set the characters per line and lines per page, and any other
            ' size keeps the previous values. Larger type gives fewer of both.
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

            If rsReaderDB Is Nothing = False Then
                ' State is a bit mask, so the open bit is tested with And. Close runs only on an
                ' open recordset.
                If rsReaderDB.State And ADODB.ObjectStateEnum.adStateOpen Then rsReaderDB.Close()
                rsReaderDB = Nothing
                GC.Collect()
            End If

            'odp 2.0
            Application.DoEvents()
            ' Reading uses its own read-only clone, so moving through pages does not move the
            ' cursor of DorberexGlobals.rsDorberexBook.
            rsReaderDB = DorberexGlobals.rsDorberexBook.Clone(ADODB.LockTypeEnum.adLockReadOnly)
            Application.DoEvents()

            ' A book must be selected in the library list. The filter limits the clone to that
            ' book's pages.
            rsReaderDB.Filter = "BookID=" & CStr(CType(frmDorberexLibrary.lstbxBooks.Items(frmDorberexLibrary.lstbxBooks.SelectedIndex), BookListItem).BookID)

            ' Doubled single quotes in the stored title are shown as one.
            Me.Text = "Retro Reader - " & Replace(DorberexGlobals.strCurrentBookTitle, "''", "'") & " by " & DorberexGlobals.strCurrentBookAuthor
            mnuFindNext.Enabled = False
            mnuStartStopReading.Enabled = True
            mnuReadFromCursor.Enabled = False
            mnuPauseReading.Enabled = False
            mnuPauseReading.Checked = False
            PauseBtn.Enabled = False

            nPageToRead = DorberexGlobals.nCurrentPage

            Dim blnUgh As Boolean
            blnUgh = InstateAgent(DorberexGlobals.pulledAgentScale, DorberexGlobals.pulledAgentSpeed, DorberexGlobals.pulledAgentPitch, DorberexGlobals.pulledAgentVoice)

            ' Show is called without a check, so InstateAgent must have left AgentChar set.
            AgentChar.Show(mblnAgentAlwaysAppearsFast)
            AgentChar.Play("show1")


            ' The greeting is spoken only while blnAlreadySaidHello is False, and Load sets it to
            ' False.
            If DorberexGlobals.blnAlreadySaidHello = False Then
                AgentChar.Speak(DorberexGlobals.strPitchParam & DorberexGlobals.strSpeedParam & "Good " & myGetTimeOfDay() & ", " & DorberexGlobals.pulledAIFirstName & "!")
            End If
            AgentChar.IdleOn = True

            DorberexGlobals.blnContinue = PresentASpeakingPage(nPageToRead)


            mnuStartStopReading.Text = "Start Reading"
            SpeakBtn.Enabled = True
            StopBtn.Enabled = False
            PauseBtn.Enabled = False
        Else
            DorberexGlobals.flSpeakingViewer_Min = False
        End If

        Dim sSQL As String
        Dim strWHERE As String

        sSQL = "SELECT * FROM CHAPSTBL WHERE BookID=" & DorberexGlobals.lngCurrentBook_IDAmongViewers & " ORDER BY PageNum ASC"
        strWHERE = ""
        DorberexGlobals.rsChapters = GetRS(sSQL, strWHERE)
        If DorberexGlobals.rsChapters Is Nothing = False Then

            ' The array gets RecordCount + 1 slots. The loop fills slots 0 to RecordCount - 1 with
            ' chapter start pages in ascending order, and the last slot stays 0.
            ReDim DorberexGlobals.arnCompareTo(DorberexGlobals.rsChapters.RecordCount)

            For DorberexGlobals.XKount = 0 To DorberexGlobals.rsChapters.RecordCount - 1
                DorberexGlobals.arnCompareTo(DorberexGlobals.XKount) = DorberexGlobals.rsChapters.Fields("PageNum").Value
                DorberexGlobals.rsChapters.MoveNext()
            Next DorberexGlobals.XKount

            If DorberexGlobals.rsChapters.RecordCount > 0 Then
                ' The recordset is rewound for later use. This is skipped when it is empty,
                ' because MoveFirst on an empty recordset raises an error.
                DorberexGlobals.rsChapters.MoveFirst()
            End If
        Else
            ' With no chapters, a single zero slot still gives later lookups an element.
            ReDim DorberexGlobals.arnCompareTo(0)
        End If

        If DorberexGlobals.pulledSingleClickPageTurning Then
            mnuUIpageturn.Checked = True
        Else
            mnuUIpageturn.Checked = False
        End If

        lnBookmark.BackColor = Color.FromName(DorberexGlobals.pulledBookmark_Color)

    End Sub

	''' <summary>
	''' Fills the list with 51 random pause values from 1 to 1000 and resets the counter to 0.
	''' </summary>
	Private Function ResetPauseModulation() As Boolean
		
		'Reset the lstbx
		lstbxRandomNums.Items.Clear()


        Dim nPauseModNumber As Integer
		Dim nXKount As Short

        For nXKount = 0 To 50
            Randomize()
            dPauseRange = 1000
            nPauseModNumber = Int((Rnd() * dPauseRange) + 1)
            lstbxRandomNums.Items.Add(CStr(nPauseModNumber))
        Next nXKount

        nPauseModKounter = 0

        ResetPauseModulation = True


    End Function

	Private Sub frmAgentDorberexViewer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		NotifyIcon1.Icon = icon1
		NotifyIcon1.Visible = False
		NotifyIcon1.Text = Me.Text
		NotifyIcon1.ContextMenu = ContextMenu1
		
        DorberexGlobals.blnAlreadySaidHello = False
        nPauseModKounter = 1
		Dim blnResults As Boolean
		blnResults = ResetPauseModulation
		mnuFindNext.Enabled = False
		mnuStartStopReading.Enabled = True
		
		'What page we on? use FileContent + PageContent???

		If rsReaderDB Is Nothing = False Then
			If rsReaderDB.State And ADODB.ObjectStateEnum.adStateOpen Then rsReaderDB.Close()
			rsReaderDB = Nothing
            GC.Collect()
		End If

        'odp 2.0
        Application.DoEvents()
        rsReaderDB = DorberexGlobals.rsDorberexBook.Clone(ADODB.LockTypeEnum.adLockReadOnly)
		' The clone gets the same filter, so it holds the same pages as the shared recordset.
		rsReaderDB.Filter = DorberexGlobals.rsDorberexBook.Filter
		
		mnuPrint.Enabled = DorberexGlobals.blnWordAvailable
		
		'The TextBox holding the parts of the page I can't read. Letter size needs to be bigger than normal.
		'I wanted to set the box up for appararently being 47 lines tall, but instead I'll make the letters bigger than usual.
		'Aparently, font size doesn't show larger to the end user, the boxes just get bigger. :( Make options 7, 8, 9, and 10.
        Text1.Font = New System.Drawing.Font("Arial Unicode MS", CSng(DorberexGlobals.nFontSize))

        Text2.Font = New System.Drawing.Font("Arial Unicode MS", CSng(DorberexGlobals.nFontSize))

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
        nPageToRead = DorberexGlobals.nCurrentPage
		
		'OK, well then lets look over here at the problem with selection setting.
		Text2.SelectionLength = 0
		Text1.SelectionLength = 0
    End Sub

    Public Sub mnuReadFromCursor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadFromCursor.Click
        Call StartReading(nStartHere, tbWhichBox.Name)
    End Sub

    Public Sub StartReading(ByRef nFromHere As Short, ByRef strTextbox As String)


        ' The setting is stored as the text "True", not as a Boolean.
        If DorberexGlobals.pulledMinimizeWhenReading = "True" Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        End If

        ' From here on, a failing agent or recordset call does not stop the sub, and execution
        ' carries on with the next line.
        On Error Resume Next
		
		Dim bkDorberexBookBM As Object

        If MSAgent Is Nothing = True Then

            Dim blnUgh As Boolean
            blnUgh = InstateAgent(DorberexGlobals.pulledAgentScale, DorberexGlobals.pulledAgentSpeed, DorberexGlobals.pulledAgentPitch, DorberexGlobals.pulledAgentVoice)
        Else

            If DorberexGlobals.pulledShowAgentCharacter = "False" Then

                ' Moving the character to -800,-800 keeps it off screen while it still reads
                ' aloud.
                AgentChar.MoveTo(-800, -800)

            ElseIf DorberexGlobals.pulledMinimizeWhenReading = "True" Then
                'Place Clippy in the center
                AgentChar.MoveTo(CShort(DorberexGlobals.AgentCharCenterX), CShort(DorberexGlobals.AgentCharCenterY))


            Else


                'Place Clippy in the Bottom itty bitty box.
                AgentChar.MoveTo(CShort(DorberexGlobals.AgentCharRightX), CShort(DorberexGlobals.AgentCharBottomY))

            End If

            AgentChar.Show(mblnAgentAlwaysAppearsFast)

        End If


        bkDorberexBookBM = Nothing

        ' The shared book recordset's bookmark is saved before cloning and put back afterwards, so
        ' rsDorberexBook ends on the row it started on.
        If rsReaderDB Is Nothing = True Then
            If DorberexGlobals.rsDorberexBook Is Nothing = False Then

                '2.0
                bkDorberexBookBM = DorberexGlobals.rsDorberexBook.Bookmark

            End If


            'odp 2.0
            rsReaderDB = DorberexGlobals.rsDorberexBook.Clone(ADODB.LockTypeEnum.adLockReadOnly)
            rsReaderDB.Filter = DorberexGlobals.rsDorberexBook.Filter

            If DorberexGlobals.rsDorberexBook Is Nothing = False Then

                '2.0
                DorberexGlobals.rsDorberexBook.Bookmark = bkDorberexBookBM

            End If
            Application.DoEvents()

        ElseIf rsReaderDB.State And 0 Then
            If DorberexGlobals.rsDorberexBook Is Nothing = False Then

                '2.0
                bkDorberexBookBM = DorberexGlobals.rsDorberexBook.Bookmark

            End If


            'odp 2.0
            rsReaderDB = DorberexGlobals.rsDorberexBook.Clone(ADODB.LockTypeEnum.adLockReadOnly)
            rsReaderDB.Filter = DorberexGlobals.rsDorberexBook.Filter

            If DorberexGlobals.rsDorberexBook Is Nothing = False Then

                '2.0
                DorberexGlobals.rsDorberexBook.Bookmark = bkDorberexBookBM

            End If
            Application.DoEvents()
        End If

        ' A value of zero or more reads from a character offset in the chosen page. A negative
        ' value reads the whole page from its start.
        If nFromHere >= 0 Then

            DorberexGlobals.mblnCancel = False

            If nFromHere > 0 Then
                mnuPauseReading.Enabled = False
                mnuPauseReading.Checked = False
                PauseBtn.Enabled = False
            End If


            mnuReadFromCursor.Enabled = False
            mnuStartStopReading.Text = "Stop Reading"
            SpeakBtn.Enabled = False
            StopBtn.Enabled = True
            PauseBtn.Enabled = True

            'Poor, poor, pou' Pitiful I. Pull together each page and say, "really smart" means.


            'OK so when this is passed a param strtext = Text1 (or whatever the box is called)
            'Then does it get a specific page? Today we're Speedy Dorberex!!!!!
            'Speedy Dorberex Junior! Speedy Dorberex Teen!!! Speedy Dorberex Packs a Sixer!!! Adult swim, fer a'sure!

            If strTextbox = "Text1" Then
                'rsDorberexBook is a CHAPTERS or Sections (Section#)

                'Should be the 1st or left page of the open book.
                If nPageToRead Mod 2 <> 0 Then
                    ' An odd page number means the cursor row is the right-hand page, so stepping
                    ' back one row gives the left page held in Text1.
                    rsReaderDB.MovePrevious()
                    ' ADO positions count from 1 and pages count from 0, so the row at
                    ' AbsolutePosition 5 is page 4.
                    nPageToRead = rsReaderDB.AbsolutePosition - 1
                    DorberexGlobals.nCurrentPage = nPageToRead
                Else
                    'Should be the 2nd or right page of the open book.
                    'COMPLETELY DOESNT make sense. HAVEN'T EVEN BEEN IN HERE yet.


                    If nPageToRead = rsReaderDB.AbsolutePosition - 2 Then
                        'It should always be an Even Number page,

                        'So a Petty Fix
                        rsReaderDB.MovePrevious()
                        nPageToRead = rsReaderDB.AbsolutePosition - 1

                    End If

                    DorberexGlobals.nCurrentPage = nPageToRead

                End If

                'Need to reset nFromHere if THE START, CURSOR, HAS GOTTEN TO THE END or OOB.
                If nFromHere <= 0 Or nFromHere > Len(rsReaderDB.Fields("PageContent").Value) - 4 Then
                    nFromHere = 1
                End If

                Call ReadTextandWait(Mid(rsReaderDB.Fields("PageContent").Value, nFromHere, Len(rsReaderDB.Fields("PageContent").Value) - nFromHere), False)

            Else

                'We are in page two/ 2nd, right, 2 line box.

                'Somewhere, nPageToRead gets changed. I want to change it BACK to use the PAGE LABELS rather than the page numbers, because I want to put up pics in the nav.
                'A book can be 16 real pages, but 800 laid out pages.


                If nPageToRead Mod 2 <> 0 Then
                    rsReaderDB.MovePrevious()
                ElseIf nPageToRead <> rsReaderDB.AbsolutePosition - 2 Then
                    rsReaderDB.MoveNext()

                End If


                nPageToRead = rsReaderDB.AbsolutePosition - 1

                DorberexGlobals.nCurrentPage = nPageToRead

                'Need to reset nFromHere if THE START, CURSOR, HAS GOTTEN TO THE END or OOB.
                If nFromHere <= 0 Or nFromHere > Len(rsReaderDB.Fields("PageContent").Value) - 4 Then
                    nFromHere = 1
                End If

                Call ReadTextandWait(Mid(rsReaderDB.Fields("PageContent").Value, nFromHere, Len(rsReaderDB.Fields("PageContent").Value) - nFromHere), False)

            End If

        Else


            'Start it from the beginning. Put the cursor at the top automagically

            'If it's 0, don't. If it's -1, DO.

			
			If strTextbox = "Text1" Then
				rsReaderDB.MovePrevious()
                nPageToRead = rsReaderDB.AbsolutePosition - 1
                DorberexGlobals.nCurrentPage = nPageToRead
			Else
				' Moving from the first row (start value 1) lands on the row for page nPageToRead.
				' For page 6 the cursor ends on AbsolutePosition 7, and the next line turns that
				' back into 6.
				rsReaderDB.Move(nPageToRead, 1) 'Start bkmk or pos 1.
                nPageToRead = rsReaderDB.AbsolutePosition - 1
                DorberexGlobals.nCurrentPage = nPageToRead
			End If
			
			Call ReadTextandWait(rsReaderDB.Fields("PageContent").Value, False)
			
		End If
		
	End Sub

    ''' <summary>
    ''' Even page numbers are left pages, so after one of them the right page of the same spread is
    ''' read. After an odd right page, the next spread is shown and its left page is read.
    ''' </summary>
    Public Sub ContinueNextPageReading()
        Dim blnResults As Boolean

        blnWasPaused = False
        nParaRemainderIndex = 0
        nPageRemainderIndex = 0
        nStartHere = 0


        'If on the 0 page, bring up the 180 or 1
        'Then bring up the 2 or 360 and be done.
        If rsReaderDB.EOF = True Then
            DorberexGlobals.blnRedLastPage = True
        Else
            DorberexGlobals.blnRedLastPage = False
        End If

        'OK just need to control "direction" of reading.

        '2.0s doing ODP only, and here we need to jump back and forth.

        If nPageToRead Mod 2 = 0 And DorberexGlobals.blnRedLastPage = False Then
            'Next PAGE
            mnuPauseReading.Enabled = True
            mnuPauseReading.Checked = False
            PauseBtn.Enabled = True
            nPageToRead = nPageToRead + 1
            DorberexGlobals.nCurrentPage = nPageToRead
            rsReaderDB.MoveNext()
            ReadTextandWait(rsReaderDB.Fields("PageContent").Value, False)


        ElseIf DorberexGlobals.blnRedLastPage = False Then

            'If on the 2 page, bring up the 270 or 3
            'Then bring up the 4 or 450 and be done.
            blnResults = PresentASpeakingPage(nPageToRead + 1)
            Text2.Text = strTempPage
            If rsReaderDB.EOF = True Then
                DorberexGlobals.blnRedLastPage = True
            Else
                Text2.Text = strTempPage
                ' After the next spread is shown, the cursor steps back one row and that row is
                ' read, with nPageToRead following the cursor.
                rsReaderDB.MovePrevious()
                nPageToRead = rsReaderDB.AbsolutePosition - 1
                ReadTextandWait(rsReaderDB.Fields("PageContent").Value, False)

            End If
            mnuPauseReading.Enabled = True
            mnuPauseReading.Checked = False
            PauseBtn.Enabled = True

        End If

        If DorberexGlobals.blnRedLastPage = True Then

            If AgentChar Is Nothing = False Then
                If AgentChar.Visible Then

                    AgentChar.StopAll()
                    AgentChar.Hide(mblnAgentAlwaysAppearsFast)

                End If
                AgentChar = Nothing
                GC.Collect()
            End If

            If MSAgent Is Nothing = False Then
                MSAgent.Characters.Unload("MitchCharacter")
                MSAgent = Nothing
                GC.Collect()

            End If
        End If

        mnuPauseReading.Enabled = False
        mnuPauseReading.Checked = False
        PauseBtn.Enabled = False

    End Sub

    ''' <summary>
    ''' The bookmark is saved before reading stops, and the window position is saved before hiding.
    ''' The library is shown before it is reinitialized.
    ''' </summary>
    Public Sub mnuOpenBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenBook.Click
        'Stop the speaking Macro.

        If DorberexGlobals.pulledAutoBookmark = "True" Then

            'DO IT.
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            Application.DoEvents()

        End If

        'UNLOAD THE AGENT
        Call StopReading()
        Application.DoEvents()
        timerBoring.Enabled = False



        Call FormPosSave(Me)


        If AgentChar Is Nothing = False Then
            If AgentChar.Visible Then

                AgentChar.StopAll()
                AgentChar.Hide(mblnAgentAlwaysAppearsFast)

            End If
            AgentChar = Nothing
            GC.Collect()
        End If

        If MSAgent Is Nothing = False Then
            MSAgent.Characters.Unload("MitchCharacter")
            MSAgent = Nothing
            GC.Collect()

        End If

        Call Me.Hide()
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()
    End Sub

    Private Function myGetTimeOfDay() As String
        Dim nTimeFormat24 As Short
        nTimeFormat24 = Hour(Now)
        ' Hours 0 to 11 give Morning, 12 to 16 give Afternoon and 17 to 23 give Evening.
        If nTimeFormat24 < 12 Then
            myGetTimeOfDay = "Morning"
        ElseIf nTimeFormat24 < 17 Then
            myGetTimeOfDay = "Afternoon"
        Else
            myGetTimeOfDay = "Evening"
        End If
    End Function

    ''' <summary>
    ''' Returns False when cancelled or when the cursor is on the last row, where AbsolutePosition
    ''' equals RecordCount. In the last-page case it also plays the closing animation and switches
    ''' reading off.
    ''' </summary>
    Private Function MSAgentShouldContinue(ByRef line As Integer, ByRef TotalLines As Integer, ByRef Cancel As Boolean) As Boolean
        MSAgentShouldContinue = True
        If Cancel = True Then
            MSAgentShouldContinue = False
        ElseIf rsReaderDB.RecordCount = rsReaderDB.AbsolutePosition Then
            AgentChar.Play("Azithot")
            MSAgentShouldContinue = False
            DorberexGlobals.blnTriggerLastPage = False
            DorberexGlobals.blnRedLastPage = False
            mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
        End If
    End Function

    Private Sub frmAgentDorberexViewer_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim blnResults As Boolean
        Dim shKeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier flags in its upper word, so dividing by &H10000 leaves Shift
        ' as 1, Control as 2 and Alt as 4. Ctrl+Shift+F gives 3.
        Dim shShift As Short = eventArgs.KeyData \ &H10000
        Dim blnTripTriggerPreviousPage As Boolean
        Dim blnTripTriggerNextPage As Boolean
        Dim blnDoSearch As Boolean

        'Search happens with ENTER when the FIND input box is visible, and the Find button is now unused.

        If fraToSearchFor.Visible AndAlso shKeyCode = Keys.Enter Then
            Call cmdAssignSearchText_Okay_Click(cmdAssignSearchText_Okay, New System.EventArgs())
        Else
            If blnTripTriggerPreviousPage Then
                If mnuStartStopReading.Text = "Stop Reading" Then
                    timerBoring.Enabled = False
                    mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
                End If
                If nPageToRead < 4 Then
                    nPageToRead = 4
                End If

                If nPageToRead > rsReaderDB.RecordCount - 1 Then
                    nPageToRead = rsReaderDB.RecordCount - 1
                End If

                rsReaderDB.Move(nPageToRead, 1)
                mnuReadSelection.Enabled = False
                mnuReadFromCursor.Enabled = False
                blnResults = PresentASpeakingPage(nPageToRead)
            End If
            If blnTripTriggerNextPage Then
                Text2.Text = strTempPage
            End If

            If blnDoSearch = True Then
                Text2.Text = strTempPage
            End If
        End If


    End Sub
	
	Private Sub timerSecondsDown_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerSecondsDown.Tick
        DorberexGlobals.nSecondsDown = DorberexGlobals.nSecondsDown + 1

        ' The start page is read only while the menu still says "Page N", and the second word must
        ' be that page number. Once the text becomes "Moving to page ..." it no longer starts with
        ' "Page ", so the start stays fixed for the whole countdown.
        If mnuPagePosition.Text.StartsWith("Page ") Then

            Dim strStringTime$()
            strStringTime = Split(mnuPagePosition.Text, " ")
            DorberexGlobals.nSecondsDownStartPage = strStringTime(1)


        End If


        ' Each tick moves the target four pages in nSecondsDirection from the page the jump
        ' started on. On the third tick going backwards from page 40 this reads "Moving to page
        ' 28".
        mnuPagePosition.Text = "Moving to page " & (DorberexGlobals.nSecondsDown * 4 * DorberexGlobals.nSecondsDirection) + DorberexGlobals.nSecondsDownStartPage

        ' The counter stops after the 51st tick, so the preview can reach at most 204 pages from
        ' the starting page.
        If DorberexGlobals.nSecondsDown > 50 Then
            DorberexGlobals.nSecondsDown = 0
            timerSecondsDown.Enabled = False
        End If
    End Sub

	Private Sub frmAgentDorberexViewer_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel

        ' Cancel is raised first so any reading in progress stops before the bookmark is saved and
        ' the agent is unloaded.
        DorberexGlobals.mblnCancel = True

        Call FormPosSave(Me)

        If DorberexGlobals.pulledAutoBookmark = "True" Then

            'DO IT.
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            Application.DoEvents()

        End If

        If AgentChar Is Nothing = False Then
            If AgentChar.Visible Then

                AgentChar.StopAll()
                AgentChar.Hide(mblnAgentAlwaysAppearsFast)

            End If
            AgentChar = Nothing
            GC.Collect()
        End If

        If MSAgent Is Nothing = False Then
            MSAgent.Characters.Unload("MitchCharacter")
            MSAgent = Nothing
            GC.Collect()

        End If


        If rsReaderDB Is Nothing = False Then
            If rsReaderDB.State And ADODB.ObjectStateEnum.adStateOpen Then rsReaderDB.Close()
            rsReaderDB = Nothing
            GC.Collect()
        End If

        End

        eventArgs.Cancel = Cancel
    End Sub
End Class
