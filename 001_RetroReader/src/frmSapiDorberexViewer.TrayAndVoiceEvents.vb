' Handles the reader form's menu commands, tray icon and SAPI voice events. Speech alternates
' between the text boxes Text1 and Text2: when a stream ends, Voice_EndStream switches to the
' other box and calls SpeakBtnAction again, so reading chains on until the final page pair or a
' selection is done. Voice_StartStream sets focus and the speaking state, and Voice_Word
' highlights each spoken word. The Import and Open handlers first save an automatic bookmark when
' enabled, then stop speech and release the Voice object before hiding this form and showing
' another.
Option Strict Off
Option Explicit On
Imports System.IO
Imports SpeechLib
#Disable Warning BC42309 ' Unused local variable: 'ex'.
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths. Are you missing a 'Return' statement?
Partial Friend Class frmSapiDorberexViewer
    Inherits System.Windows.Forms.Form
    Public m_bPaused As Boolean
    Public m_bReadingSelection As Boolean
    Public m_bReadingFromCursor As Boolean
    ''' <summary>
    ''' Offset added to each Word event position, so highlighting stays aligned when reading starts
    ''' partway into the text rather than at its beginning.
    ''' </summary>
    Public m_nPositionReadingFromCursor As Short
    Public m_bHighlightWords As Boolean
    ''' <summary>
    ''' The box currently being spoken. Voice_EndStream toggles it between Text1 and Text2, and
    ''' Voice_Word highlights inside it.
    ''' </summary>
    Public tbWhichBox As TextBox
    Public tbSelectionBox As TextBox
    Public rsReaderDB As ADODB.Recordset
    Public WithEvents mnuBookmark As System.Windows.Forms.ToolStripMenuItem

    Public Sub mnuImportText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportText.Click
        ' The setting is held as a string, so it is compared with the text "True" rather than
        ' tested as a Boolean.
        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If
        ' Import resets the remembered library index to 0, while Open Book stores the library
        ' list's current selection instead.
        nFormerIndex = 0
        StopBtnAction()
        ' Setting Voice to Nothing and forcing a collection lets the speech object's wrapper be
        ' released before the form is hidden.
        If Not (Voice Is Nothing) Then
            Voice = Nothing
            GC.Collect()
        End If
        Me.Hide()

        frmCreateNewDorberex.Show()
        frmCreateNewDorberex.myInitialize()
    End Sub

    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If blnSharewareOnly Then
            MsgBox("Printing only allowed from the registered version of Retro Reader")
            Exit Sub
        End If
        StopBtnAction()
        MyWord = Nothing
        GC.Collect()
        ' Reset on every print so a previous answer is not reused; the question is asked only when
        ' the book has a non-empty comment.
        blnPrintComment = False
        Dim myResponse As MsgBoxResult
        If Len(rsDorberexLibrary.Fields("BookComment").Value) > 0 Then
            myResponse = MsgBox("Would you like to include the Comment on the inside cover?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Include your comment?")
            If myResponse = MsgBoxResult.Yes Then
                blnPrintComment = True
            End If
        End If
        Cursor.Current = Cursors.WaitCursor
        ' The front half is produced before the back half, matching the print order the message
        ' below gives the user.
        Dim okToContinue As Boolean = PrintAsWordFirstHalf()
        okToContinue = PrintAsWordSecondHalf()

        Cursor.Current = Cursors.Default
        MsgBox("Your Book has been created as two Word Documents" & vbCrLf & "Print out the one whose name ends with 'FrontPrint', first." & vbCrLf & _
        "Then just pull the stack out and slide it back into your feeder tray and print the file whose name ends with 'BackPrint'.")
    End Sub

    Public Sub mnuOpenBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenBook.Click
        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            System.Windows.Forms.Application.DoEvents()
        End If

        StopBtnAction()
        System.Windows.Forms.Application.DoEvents()
        If Not (Voice Is Nothing) Then
            Voice = Nothing
            GC.Collect()
        End If

        nFormerIndex = frmDorberexLibrary.lstbxBooks.SelectedIndex()
        Hide()
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()
    End Sub

    Private Sub TrayAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayAbout.Click
        frmDorberexAbout.Show()
    End Sub

    Private Sub TrayExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayExit.Click
        'Flush databases so they will copy
        FormPosSave(Me)
        ' The window position is saved before the databases are flushed, and all forms are
        ' unloaded before End stops the process.
        FlushTwice()
        UnloadAllForms(Me.Name)
        End
    End Sub

    Private Sub TrayRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayRestore.Click
        ' Same steps as a left-button release on the tray icon: clear the minimized flag, hide the
        ' icon and show the form.
        flSpeakingViewer_Min = False
        NotifyIcon1.Visible = False
        Me.Visible = True
    End Sub

    Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            flSpeakingViewer_Min = False
            NotifyIcon1.Visible = False
            Me.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Hovering the panel reveals the rate, volume and highlight controls; entering Text1 hides
    ''' them again.
    ''' </summary>
    Private Sub pnlVolRate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlVolRate.MouseEnter
        VoiceRateSldr.Visible = True
        VoiceVolumeSldr.Visible = True
        chkHighlightWordsPreference.Visible = True
    End Sub

    Private Sub Text1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.MouseEnter
        VoiceRateSldr.Visible = False
        VoiceVolumeSldr.Visible = False
        chkHighlightWordsPreference.Visible = False
    End Sub

    ''' <summary>
    ''' Hovering the panel reveals the playback buttons and skip box; entering Text2 hides them
    ''' again.
    ''' </summary>
    Private Sub pnlVCRControls_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlVCRControls.MouseEnter
        SkipBtn.Visible = True
        PauseBtn.Visible = True
        StopBtn.Visible = True
        SpeakBtn.Visible = True
        nudSkipTxtBox.Visible = True
    End Sub

    Private Sub Text2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.MouseEnter
        SkipBtn.Visible = False
        PauseBtn.Visible = False
        StopBtn.Visible = False
        SpeakBtn.Visible = False
        nudSkipTxtBox.Visible = False
    End Sub

    Private Sub mnuFileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMenu.Click
        ' With an empty path the menu item is disabled.
        If Len(rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value) > 0 Then
            ' The menu item needs the stored path to exist on disk as well, and this is checked
            ' each time the File menu is clicked.
            If System.IO.File.Exists(rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value) Then
                mnuOriginalText.Enabled = True
            Else
                mnuOriginalText.Enabled = False
            End If
        Else
            mnuOriginalText.Enabled = False
        End If
    End Sub

    Private Sub mnuOriginalText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOriginalText.Click
        openOriginalTextFile()
    End Sub

    Private Sub Voice_EndStream(ByVal StreamNum As Integer, ByVal StreamPos As Object) Handles Voice.EndStream
        ' Reading stops after Text2 is spoken on the page where nCurrentPage equals RecordCount -
        ' 2, or after a selection is read; for example, with 10 records, finishing Text2 on page 8
        ' ends it. State returns to Text1 with highlighting on.
        If (nCurrentPage = rsReaderDB.RecordCount - 2 And tbWhichBox.Name = "Text2") Or m_bReadingSelection Then
            SetSpeakingState(False, False)
            PauseBtn.Enabled = False
            tbWhichBox = Text1
            m_bReadingSelection = False
            m_bHighlightWords = True
        Else
            '3 ways to get here, to start speaking:
            ' 1) m_bReadingSelection -> highlight what's selected
            ' 2) m_bReadingFromCursor -> highlight what's after the cursor's current position
            ' 3) Nothing selected, just speaking -> use the textbox's selected text, which should be all text
            '
            If m_bReadingFromCursor Then 'the first or second time thru
                ' Reading from the cursor continues from the box the cursor was in, and the flag
                ' is cleared so this redirect happens only once.
                tbWhichBox = tbSelectionBox
                m_bHighlightWords = True
                m_bReadingFromCursor = False
            End If
            ' Text1 moves straight on to Text2; finishing Text2 first raises cmdNav_Click with
            ' _cmdNav_3, then returns to Text1.
            If tbWhichBox.Equals(Text1) Then
                tbWhichBox = Text2
            Else
                Call cmdNav_Click(_cmdNav_3, New System.EventArgs())
                tbWhichBox = Text1
            End If
            tbWhichBox.Focus()
            ' The caret is placed near the start with nothing selected before speaking restarts.
            tbWhichBox.SelectionStart = 1
            tbWhichBox.SelectionLength = 0
            SpeakBtnAction()
        End If
    End Sub

    Private Sub Voice_StartStream(ByVal StreamNum As Integer, ByVal StreamPos As Object) Handles Voice.StartStream
        ' Focus is changed only while the form is visible, since it is hidden when minimized to
        ' the tray.
        If m_bReadingSelection Or m_bReadingFromCursor Then
            If Me.Visible Then tbSelectionBox.Focus()
        Else
            If Me.Visible Then tbWhichBox.Focus()
            m_bHighlightWords = True
        End If
        SetSpeakingState(True, m_bPaused)
    End Sub

    Private Sub Voice_VoiceChange(ByVal StreamNum As Integer, ByVal StreamPos As Object, ByVal Token As SpeechLib.ISpeechObjectToken) Handles Voice.VoiceChange
        Dim i As Integer
        ' Selects the combo entry whose text equals the new voice's description; if none matches,
        ' the selection is left unchanged.
        For i = 0 To VoiceCB.Items.Count - 1
            If VoiceCB.Items(i).ToString = Token.GetDescription(0) Then
                VoiceCB.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub Voice_Word(ByVal StreamNum As Integer, ByVal StreamPos As Object, ByVal Pos As Integer, ByVal Length As Integer) Handles Voice.Word
        ' Only the checkbox is consulted here. For example, with an offset of 120, a word at Pos 5
        ' with Length 4 is highlighted from character 125 for 4 characters.
        If chkHighlightWordsPreference.CheckState = CheckState.Checked Then
            HighLightSpokenWords(tbWhichBox, (Pos + m_nPositionReadingFromCursor), Length)
        End If
    End Sub

    Private Sub Voice_Sentence(ByVal StreamNum As Integer, ByVal StreamPos As Object, ByVal Pos As Integer, ByVal Length As Integer) Handles Voice.Sentence
    End Sub
End Class
