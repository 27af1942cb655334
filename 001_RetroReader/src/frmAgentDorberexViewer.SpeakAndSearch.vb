' Reads text aloud through the agent character, searches the open book, and handles the viewer's
' menu commands. ReadTextandWait splits text into paragraphs and sentences and queues each
' sentence with pitch, speed and a rotating pause tag. It pumps the message loop until each
' sentence finishes and saves nPageRemainderIndex and nParaRemainderIndex, so a later call with
' blnWasIs True can resume. ActuallySearch fills rsLocationOfText with the pages holding
' strToSearchFor, and mnuFindNext_Click walks that recordset, wrapping at the end. Exit and Import
' share one teardown order: optional auto-bookmark, StopReading, stop and hide the character, drop
' it, then unload it from MSAgent.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmAgentDorberexViewer
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Blocks the caller while the character speaks; mblnCancel can only change because DoEvents
	''' lets other handlers run between status checks. blnWasIs True resumes from the saved
	''' paragraph and sentence instead of the start.
	''' </summary>
	Public Sub ReadTextandWait(ByRef strText As String, Optional ByRef blnWasIs As Boolean = False)
		
		Dim npageUbound As Short
		
		Dim blnAgentPreviouslyWasVisible As Boolean
		
		Dim npitchEnd As Short
		Dim strTargetPage() As String
		Dim strPart1() As String
		Dim n As Integer
		Dim m As AgentObjects.IAgentCtlRequest
		Dim blnResetPauseModulation As Boolean
		Dim nPageIndex As Integer
		Dim j As Integer
		
		If AgentChar Is Nothing Then Exit Sub
		
		' A character sitting outside the primary screen bounds is moved back to
		' AgentCharCenterX/Y before it talks.
		If AgentChar.Top > Screen.PrimaryScreen.Bounds.Height Or AgentChar.Top < 0 Or AgentChar.Left < 0 Or AgentChar.Left > Screen.PrimaryScreen.Bounds.Width Then
			AgentChar.MoveTo(AgentCharCenterX, AgentCharCenterY)
		End If
		
		' A blank line separates paragraphs, so "A.\r\n\r\nB." gives two elements; text without
		' one becomes a single-element array.
		If InStr(1, strText, Environment.NewLine & Environment.NewLine) > 0 Then
			strTargetPage = Split(strText, Environment.NewLine & Environment.NewLine)
		Else
			ReDim strTargetPage(0)
			strTargetPage(0) = strText
		End If
		
		
		' Drops a trailing blank paragraph only when at least three elements exist; with two, the
		' blank one stays and the loops skip it through their length checks.
		If Len(Trim(strTargetPage(UBound(strTargetPage)))) = 0 And UBound(strTargetPage) > 1 Then
			ReDim Preserve strTargetPage(UBound(strTargetPage) - 1)
		End If
		
		' n, the paragraph count, is handed to MSAgentShouldContinue after reading.
		n = UBound(strTargetPage) + 1
		
		' Clears queued requests so the new text does not wait behind earlier speech.
		AgentChar.Stop()
		
		blnAgentPreviouslyWasVisible = isAgentVisible()
		
		AgentChar.Play("show1")
		
		If blnWasIs Then
			' Resume point left by an earlier call; only the first resumed paragraph starts
			' part-way, at sentence npitchEnd.
			npageUbound = nPageRemainderIndex
			npitchEnd = nParaRemainderIndex
			
			For nPageIndex = npageUbound To UBound(strTargetPage)
				' Updated before speaking, so a cancel leaves the paragraph to resume from.
				nPageRemainderIndex = nPageIndex
				
				If Len(Trim(strTargetPage(nPageIndex))) > 1 Then
					
					' Line breaks inside a paragraph become spaces, then splitting on "." gives
					' sentences without their periods: "Hi there. Bye" yields "Hi there" and "
					' Bye".
					strTargetPage(nPageIndex) = Replace(strTargetPage(nPageIndex), Environment.NewLine, " ")
					strPart1 = Split(strTargetPage(nPageIndex), ".")
					
					'''''''''''''Randomly change the ModKount equivalent (here nPauseModKounter) and the use of that
					'''''''''''''to find the next element of the Array (here lstbxRandomNums) containing
					'''''''''''''the value of strPauseParam  ex. strPauseParam = "\Pau=100\"
					
					If nPageIndex <> npageUbound Then npitchEnd = 0 '' this resets the word reading begin point
					
					For j = npitchEnd To UBound(strPart1)
						
						' nPauseModKounter cycles from 1 to 48 and indexes lstbxRandomNums; the
						' step after 48 calls ResetPauseModulation and restarts at 1, so the list
						' must hold items 1 through 48.
						If nPauseModKounter < 48 Then
							nPauseModKounter = nPauseModKounter + 1
						Else
							blnResetPauseModulation = ResetPauseModulation()
							nPauseModKounter = 1
						End If
						
						''You have to reset it to zero if the pause was set until end of Paragraph ( period)
						''Otherwise, it messes up the final Agent output the next sequence
						''and back to the end spot of that set - 2/26/2010
						
						If j = UBound(strPart1) Then
							' The final piece of a paragraph gets a zero pause.
							strPauseParam = "\Pau=0\"
						Else
							strPauseParam = "\Pau=" & lstbxRandomNums.Items(nPauseModKounter) & "\"
						End If
						
						' Pieces of one trimmed character or less, such as the empty piece after a
						' closing period, are not spoken, but they still advance the pause
						' counter.
						If Len(Trim(strPart1(j))) > 1 Then
							
							If j <> UBound(strPart1) Then
								' The period removed by Split is restored for every piece except
								' the last, which had none in the source.
								m = AgentChar.Speak(strPitchParam & strSpeedParam & strPart1(j) & "." & strPauseParam)
							Else
								m = AgentChar.Speak(strPitchParam & strSpeedParam & strPart1(j) & strPauseParam)
							End If
							
							' Records the sentence just queued, not one confirmed as spoken.
							nParaRemainderIndex = j
							
							' Loops until the request's Status becomes 0 or 1 or a cancel arrives;
							' without DoEvents no menu click could set mblnCancel while this
							' method holds the thread.
							Do While Not mblnCancel And m.Status <> 0 And m.Status <> 1
								
								
								If mblnCancel = False Then
									System.Windows.Forms.Application.DoEvents()
								Else
									Exit Do '5/15/2011
								End If
								
								If m.Status = 0 Then
									AgentChar.Play("blink1")
									AgentChar.Play("show1")
								End If
								
								System.Windows.Forms.Application.DoEvents()
							Loop 
							
							' Another handler may have released the character during DoEvents, so
							' it is checked again.
							If AgentChar Is Nothing Then Exit Sub
							
							' Clearing the flag keeps the next read from being cancelled at once;
							' the remainder indexes stay where reading stopped.
							If mblnCancel Then 'FoundCancel 5/30/2011
								mblnCancel = False
								Exit Sub
							End If
							
						End If
					Next 
				End If
			Next 
		Else 'blnWasIs = False 4/7/2013
			' Fresh reading starts at the first paragraph and sentence but still updates the
			' remainder indexes for a later resume.
			For nPageIndex = LBound(strTargetPage) To UBound(strTargetPage)
				nPageRemainderIndex = nPageIndex
				
				If Len(Trim(strTargetPage(nPageIndex))) > 0 Then
					strTargetPage(nPageIndex) = Replace(strTargetPage(nPageIndex), Environment.NewLine, " ")
					strPart1 = Split(strTargetPage(nPageIndex), ".")
					
					For j = LBound(strPart1) To UBound(strPart1)
						
						If nPauseModKounter < 48 Then
							nPauseModKounter = nPauseModKounter + 1
						Else
							blnResetPauseModulation = ResetPauseModulation()
							nPauseModKounter = 1
						End If
						
						
						
						If j = UBound(strPart1) Then
							strPauseParam = "\Pau=0\"
						Else
							strPauseParam = "\Pau=" & lstbxRandomNums.Items(nPauseModKounter) & "\"
						End If
						
						If Len(Trim(strPart1(j))) > 1 Then
							
							If j <> UBound(strPart1) Then
								m = AgentChar.Speak(strPitchParam & strSpeedParam & strPart1(j) & "." & strPauseParam)
							Else
								m = AgentChar.Speak(strPitchParam & strSpeedParam & strPart1(j) & strPauseParam)
							End If
							
							nParaRemainderIndex = j
							
							While Not mblnCancel And m.Status <> 0 And m.Status <> 1
								
								If mblnCancel = False Then
									System.Windows.Forms.Application.DoEvents()
								Else
									Exit While
								End If
								
								System.Windows.Forms.Application.DoEvents()
							End While
							
							If AgentChar Is Nothing Then Exit Sub
							
							If mblnCancel Then 'FoundCancel 6/30/2011
								mblnCancel = False
								Exit Sub
							End If
							
						End If
					Next 
				End If
			Next 
		End If
		
		' A For loop that completes leaves j one past its upper bound, so j - 1 is the last
		' sentence index of the last paragraph split; MSAgentShouldContinue weighs it with n and
		' the cancel flag before moving on to the next page.
		If MSAgentShouldContinue(j - 1, n, mblnCancel) Then
			ContinueNextPageReading()
		End If
	End Sub
	
	''' <summary>
	''' Creates the character from the pulled scale, speed, pitch and voice settings when missing,
	''' or shows it when hidden, then plays "show1"; it returns True on every path.
	''' </summary>
	Private Function isAgentVisible() As Boolean
		
		If AgentChar Is Nothing Then
			InstateAgent(pulledAgentScale, pulledAgentSpeed, pulledAgentPitch, pulledAgentVoice)
			AgentChar.Show(mblnAgentAlwaysAppearsFast)
		ElseIf Not AgentChar.Visible Then 
			AgentChar.Show()
		End If
		
		AgentChar.Play("show1")
		
		isAgentVisible = True
	End Function
	
	Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
		frmDorberexAbout.Show()
	End Sub
	
	Public Sub mnuBookmark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBookmark.Click
		lnBookmark.Visible = True
		SetMyBookmark(lngCurrentBookID, nCurrentPage)
		If Not rsDorberexBook Is Nothing Then
			' Requery so rsDorberexBook reflects the bookmark just written.
			rsDorberexBook.Requery()
		End If
	End Sub
	
	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		' Closing the book runs the same handler as choosing Library.
		mnuLibrary_Click(mnuLibrary, New System.EventArgs())
	End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		' pulledAutoBookmark is a string setting compared with "True"; any other value skips the
		' auto-bookmark.
		If pulledAutoBookmark = "True" Then
			mnuBookmark_Click(mnuBookmark, New System.EventArgs())
			System.Windows.Forms.Application.DoEvents()
		End If
		
		StopReading()
		System.Windows.Forms.Application.DoEvents()
		
		' The character is stopped and hidden before its reference is dropped and before it is
		' unloaded from MSAgent.
		If Not AgentChar Is Nothing Then
			If AgentChar.Visible Then
				AgentChar.StopAll()
				AgentChar.Hide(mblnAgentAlwaysAppearsFast)
			End If
			AgentChar = Nothing
			System.GC.Collect()
		End If
		
		If Not MSAgent Is Nothing Then
			MSAgent.Characters.Unload("MitchCharacter")
			MSAgent = Nothing
			System.GC.Collect()
		End If
		
		' Quitting the application is left to the library form's Exit handler.
		frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())
	End Sub
	
	Public Sub mnuFindinText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindinText.Click
		StopReading()
		' Selects any earlier search text so typing replaces it; strToSearchFor stays empty until
		' Okay accepts new text.
		fraToSearchFor.Visible = True
		tbToSearchFor.Focus()
		tbToSearchFor.SelectionStart = 0
		tbToSearchFor.SelectionLength = Len(tbToSearchFor.Text)
		strToSearchFor = ""
	End Sub
	
	Private Sub cmdAssignSearchText_Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAssignSearchText_Cancel.Click
		
		fraToSearchFor.Visible = False
		strToSearchFor = ""
		
	End Sub
	
	Private Sub cmdAssignSearchText_Okay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAssignSearchText_Okay.Click
		
		' Searches only if text remains after replaceThese strips genreplaceChars from the trimmed
		' input; otherwise the frame stays open.
		If Len(replaceThese(Trim(tbToSearchFor.Text), genreplaceChars, "", True, 2, True, " ", False)) > 0 Then ''If enough characters are here to count as a search string then...
			strToSearchFor = replaceThese(Trim(tbToSearchFor.Text), genreplaceChars, "", True, 2, True, " ", False)
			fraToSearchFor.Visible = False
			ActuallySearch()
		End If
		
	End Sub
	
	''' <summary>
	''' Works in two passes. The first scans every page after page 3 of the current book and
	''' collects the pages that hold strToSearchFor. The second reloads only those pages into
	''' rsLocationOfText, presents the first hit beyond nCurrentPage + 1 and highlights the first
	''' match shown.
	''' </summary>
	Sub ActuallySearch()
		
		Dim i As Short
		Dim j As Short
		Dim n As Short
		Dim k As Short
		Dim m As Short
		
		Dim sPages As String
		Dim PageText As String
		Dim strSQL As String
		Dim msg As String
		Dim rsDorberex As ADODB.Recordset
		
		' The previous search's recordset is closed and discarded before a new one is built.
		If Not rsLocationOfText Is Nothing Then
			If rsLocationOfText.State And ADODB.ObjectStateEnum.adStateOpen Then
				rsLocationOfText.Close()
			End If
			rsLocationOfText = Nothing
			System.GC.Collect()
		End If
		
		sPages = ""
		strSQL = "SELECT BookID, PageNumber,  PageContent FROM PagesTbl WHERE BookID=" & lngCurrentBookID & " AND PageNumber > 3 ORDER BY PageNumber ASC"
		rsDorberex = GetRS(strSQL, "")
		
		If Not rsDorberex.EOF Then rsDorberex.MoveFirst()
		
		For m = 0 To rsDorberex.RecordCount - 1
			PageText = CStr(rsDorberex.Fields("PageContent").Value)
			
			' A page is counted once however many times the term occurs in it.
			n = InStr(1, PageText, strToSearchFor)
			
			If n > 0 Then
				i = i + 1
				sPages = sPages & rsDorberex.Fields("PageNumber").Value & ","
			End If
			
			rsDorberex.MoveNext()
		Next m
		
		
		rsDorberex = Nothing
		System.GC.Collect()
		
		' One to 999 hit pages go to the second query; zero, or 1000 and more, clear
		' rsLocationOfText and disable Find Next.
		If i > 0 And i < 1000 Then
			
			' Strips the trailing comma for the IN list: "5,9," becomes "5,9".
			sPages = Mid(sPages, 1, Len(sPages) - 1)
			strSQL = "SELECT BookID, PageNumber,  PageContent FROM PagesTbl WHERE BookID=" & lngCurrentBookID & " AND PageNumber > 3 AND PageNumber IN (" & sPages & ") ORDER BY PageNumber ASC"
			rsLocationOfText = GetRS(strSQL, "")
			
			If rsLocationOfText.RecordCount > 0 Then
				rsLocationOfText.MoveFirst()
				mnuFindNext.Enabled = True
				
				For k = 0 To rsLocationOfText.RecordCount - 1
					' Presents the first hit page greater than nCurrentPage + 1. With nCurrentPage
					' 10 and hits on 8, 11 and 14, page 14 is shown. If no hit qualifies, the loop
					' ends at EOF, and mnuFindNext_Click wraps back to the first hit.
					If nCurrentPage < CShort(rsLocationOfText.Fields("PageNumber").Value) - 1 Then
						PresentASpeakingPage(CShort(rsLocationOfText.Fields("PageNumber").Value))
						Text2.Text = strTempPage ''I added these lines only to be sure Page is already displayed  4/8/2013
						Exit For
					Else
						rsLocationOfText.MoveNext()
					End If
				Next k
				
			Else
				mnuFindNext.Enabled = False
			End If
			
		ElseIf i < 1 Then
			mnuFindNext.Enabled = False
			rsLocationOfText = Nothing
			System.GC.Collect()
		ElseIf i > 999 Then
			msg = "The search revealed too many hits. Try being more specific."
			MsgBox(msg, MsgBoxStyle.OkOnly, "Find in Text")
			mnuFindNext.Enabled = False
			rsLocationOfText = Nothing
			System.GC.Collect()
		End If
		
		
		If Not rsLocationOfText Is Nothing Then
			If rsLocationOfText.RecordCount > 0 Then
				' Selection positions are zero-based and InStr is one-based, hence j - 1; Text1 is
				' tried before Text2.
				j = InStr(1, Text1.Text, strToSearchFor)
				If j > 0 Then
					Text1.Focus()
					Text1.SelectionStart = j - 1
					Text1.SelectionLength = Len(strToSearchFor)
					Text1.Refresh()
				Else
					j = InStr(1, Text2.Text, strToSearchFor)
					If j > 0 Then
						Text2.Focus()
						Text2.SelectionStart = j - 1
						Text2.SelectionLength = Len(strToSearchFor)
						Text2.Refresh()
					End If
				End If
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Looks for a later match in Text1, then in Text2. Only when neither has one does it advance
	''' rsLocationOfText to the next hit page, wrapping to the first at EOF.
	''' </summary>
	Public Sub mnuFindNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindNext.Click
		
		Dim i As Short
		Dim Found As Short
		
		Dim nStartAtThisPlace As Short
		
		StopReading()
		
		nStartAtThisPlace = 1
		
		If Not rsLocationOfText Is Nothing Then
			If rsLocationOfText.State And ADODB.ObjectStateEnum.adStateOpen Then
				If Not rsLocationOfText.EOF Then
					
					' i keeps the hit page being left, which decides below which box gets the
					' highlight.
					i = rsLocationOfText.Fields("PageNumber").Value
					If Text1.SelectionStart >= 0 And Text1.SelectionLength > 0 Then
						nStartAtThisPlace = Text1.SelectionStart + Len(strToSearchFor)
						Found = InStr(nStartAtThisPlace, Text1.Text, strToSearchFor)
						
						If Found <> 0 Then
							Text1.Focus()
							Text1.SelectionStart = Found - 1
							Text1.SelectionLength = Len(strToSearchFor)
							Text1.Refresh()
							Exit Sub
						End If
					End If
					
					If Text2.SelectionStart >= 0 And Text2.SelectionLength > 0 Then
						nStartAtThisPlace = Text2.SelectionStart + Len(strToSearchFor)
						Found = InStr(nStartAtThisPlace, Text2.Text, strToSearchFor)
						
						If Found <> 0 Then
							Text2.Focus()
							Text2.SelectionStart = Found - 1
							Text2.SelectionLength = Len(strToSearchFor)
							Text2.Refresh()
							Exit Sub
						End If
					End If
					
					' Reached only when neither box holds a later match.
					rsLocationOfText.MoveNext()
					
					
				End If
				
				If rsLocationOfText.EOF Then
					rsLocationOfText.MoveFirst()
				End If
				
				PresentASpeakingPage(CShort(rsLocationOfText.Fields("PageNumber").Value))
				
				Text2.Text = strTempPage
				
				Found = InStr(1, Text1.Text, strToSearchFor)
				If Found <> 0 Then
					' Text1 gets the highlight unless the page left, i, is even and the new hit is
					' i + 1; going from page 12 to page 13 highlights the match in Text2 instead.
					If Not (i Mod 2 = 0 And rsLocationOfText.Fields("PageNumber").Value = (i + 1)) Then
						Text1.Focus()
						Text1.SelectionStart = Found - 1
						Text1.SelectionLength = Len(strToSearchFor)
						Text1.Refresh()
					Else
						Found = InStr(1, Text2.Text, strToSearchFor)
						If Found <> 0 Then
							Text2.Focus()
							Text2.SelectionStart = Found - 1
							Text2.SelectionLength = Len(strToSearchFor)
							Text2.Refresh()
						End If
					End If
				Else
					Found = InStr(1, Text2.Text, strToSearchFor)
					If Found <> 0 Then
						Text2.Focus()
						Text2.SelectionStart = Found - 1
						Text2.SelectionLength = Len(strToSearchFor)
						Text2.Refresh()
					End If
				End If
			Else
				' A closed recordset leaves nothing to step through, so Find Next is switched off.
				mnuFindNext.Enabled = False
			End If
		Else
			mnuFindNext.Enabled = False
		End If
	End Sub
	
	
	''' <summary>
	''' Runs the same bookmark and character teardown as Exit, but hides this form and opens the
	''' import form, calling myInitialize after Show.
	''' </summary>
	Public Sub mnuImportText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportText.Click
		
		If pulledAutoBookmark = "True" Then
			mnuBookmark_Click(mnuBookmark, New System.EventArgs())
			System.Windows.Forms.Application.DoEvents()
		End If
		
		
		StopReading()
		
		If Not AgentChar Is Nothing Then
			If AgentChar.Visible Then
				AgentChar.StopAll()
				AgentChar.Hide(mblnAgentAlwaysAppearsFast)
			End If
			AgentChar = Nothing
			System.GC.Collect()
		End If
		
		If Not MSAgent Is Nothing Then
			MSAgent.Characters.Unload("MitchCharacter")
			MSAgent = Nothing
			System.GC.Collect()
		End If
		Me.Hide()
		frmCreateNewDorberex.Show()
		frmCreateNewDorberex.myInitialize()
	End Sub
	
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		
		Dim ReplyThree As MsgBoxResult
		Dim blnPrinted As Boolean
		
		StopReading()
		' Releases any earlier MyWord object before new documents are produced.
		MyWord = Nothing
		System.GC.Collect()
		
		blnPrintComment = False
		' The comment prompt appears only when BookComment has text, and its default button is No.
		If Len(rsDorberexLibrary.Fields("BookComment").Value) > 0 Then
			ReplyThree = MsgBox("Would you like to include the Comment on the inside cover?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Include your comment?")
			If ReplyThree = MsgBoxResult.Yes Then
				blnPrintComment = True
			End If
		End If
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' The front document is produced before the back one, matching the order the closing
		' message asks the user to print them.
		blnPrinted = PrintAsWordFirstHalf()
		
		blnPrinted = PrintAsWordSecondHalf()
		
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		MsgBox("Your Book has been created as two Word Documents" & vbCrLf & "Print out the one whose name ends with 'FrontPrint', first." & vbCrLf & "Then just pull the stack out and slide it back into your feeder tray and print the file whose name ends with 'BackPrint'.")
	End Sub
	
	
	
	
End Class
