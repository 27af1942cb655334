''' <summary>
''' Turns a library book into a set of wave files with SAPI text-to-speech, and lets the user try
''' voice, rate, volume, format and output on a sample passage first. Load lists the library's
''' books, opens the chosen book's pages, fills the speech lists and applies saved settings, while
''' five buttons move the user through three steps. On save, TestForAudioBook joins the pages,
''' checks disk space for the chosen format and splits the text into chunks of at most five tracks
''' each, stored in two tables of a separate database. cmdFileSaveToWave_Click then speaks each
''' track row, in order, into its own wave file. The recordsets and the voice are shared fields that
''' FormClosed releases before it shows the library form again.
''' </summary>
Friend Class frmConvertToWave
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The one voice object used both for the spoken sample and for writing the wave files; its
    ''' output is switched between the audio device and a file stream.
    ''' </summary>
    Private WithEvents objVoice As SpeechLib.SpVoice
    ''' <summary>
    ''' Read-only clone of the library recordset, sorted by title to fill the book list.
    ''' </summary>
    Private rsWaveDorberexLibrary As ADODB.Recordset
    ''' <summary>
    ''' Pages of the selected book after page 3, in page order; opened by Load, reopened by the
    ''' list's SelectedIndexChanged handler, and read by TestForAudioBook.
    ''' </summary>
    Private rsWaveDorberexBook As ADODB.Recordset
    ''' <summary>
    ''' Connection string for the database that holds the chunk and track tables, built in
    ''' TestForAudioBook.
    ''' </summary>
    Private strAudioUtil As String
    ''' <summary>
    ''' Opened in TestForAudioBook with client-side cursors and closed by FormClosed.
    ''' </summary>
    Private cnAudioUtil As ADODB.Connection
    ''' <summary>
    ''' Chunk rows, one per CD-sized piece of the book, ordered by CD_Chunk_Ordinal.
    ''' </summary>
    Private rsAudioUtilCDs As ADODB.Recordset
    ''' <summary>
    ''' Track rows ordered by CD and track; TestForAudioBook leaves this on its first row so that
    ''' the writing loop can walk it with MoveNext.
    ''' </summary>
    Private rsAudioUtilWaves As ADODB.Recordset
    Private SQLAudioUtilCDs As String
    Private SQLAudioUtilWaves As String
    ''' <summary>
    ''' Icon shown by the tray icon while the files are written and the form is hidden.
    ''' </summary>
    Private icon1 As New Drawing.Icon(sBookIconFullPath)

#Region "Speech object"

    ''' <summary>
    ''' Flags passed to every Speak call that speaks text; Load sets them once.
    ''' </summary>
    Private m_speakFlags As SpeechLib.SpeechVoiceSpeakFlags

    ' Standard SAPI 5.1 format 
    Private Const DefaultFmt As String = "SAFT24kHz16BitStereo"
    ''' <summary>
    ''' Only list entry when no audio output device is found; the list is then disabled.
    ''' </summary>
    Private Const NoAudioOutput As String = "No audio ouput device available"

#End Region

#Region "Speech state"

    ''' <summary>
    ''' Whether the sample is being spoken; drives the Stop button through SetSpeakingState.
    ''' </summary>
    Private m_bSpeaking As Boolean
    ''' <summary>
    ''' Read by StopBtn_Click and SpeakBtn_Click to decide whether to resume or skip speaking.
    ''' </summary>
    Private m_bPaused As Boolean

#End Region

    ''' <summary>
    ''' A double-click on a book acts like the first button, moving on to step two with that book
    ''' selected.
    ''' </summary>
    Private Sub lstbxCreateAnAudioBook_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxCreateAnAudioBook.DoubleClick

        _cmdCreateAnAudioBook_Click(_cmdCreateAnAudioBook_0, New System.EventArgs())

    End Sub
    ''' <summary>
    ''' One handler serves all five step buttons and picks the action by control name, so renaming a
    ''' button drops it out of the Select Case.
    ''' </summary>
    Private Sub _cmdCreateAnAudioBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdCreateAnAudioBook_4.Click, _cmdCreateAnAudioBook_3.Click, _cmdCreateAnAudioBook_2.Click, _cmdCreateAnAudioBook_1.Click, _cmdCreateAnAudioBook_0.Click

        Select Case DirectCast(sender, Control).Name
            ' Step one to step two: only buttons 2 and 3 stay usable while the voice settings
            ' frame is shown.
            Case "_cmdCreateAnAudioBook_0"
                _cmdCreateAnAudioBook_0.Enabled = False
                _cmdCreateAnAudioBook_1.Enabled = False
                _cmdCreateAnAudioBook_2.Enabled = True
                _cmdCreateAnAudioBook_3.Enabled = True
                _cmdCreateAnAudioBook_4.Enabled = False
                cmdFileSaveToWave.Enabled = False
                fraStepOne.Visible = False
                fraStepTwo.Visible = True
                fraStepThree.Visible = False

            ' These three buttons leave the wizard; clearing flCreating_Min first marks that no
            ' audio book is being made.
            Case "_cmdCreateAnAudioBook_1", "_cmdCreateAnAudioBook_3", "_cmdCreateAnAudioBook_4"
                flCreating_Min = False
                NotifyIcon1.Visible = False
                Me.Close()

            ' Step two to step three: any running sample is stopped first so that the voice is
            ' idle before the save button is enabled.
            Case "_cmdCreateAnAudioBook_2"
                SpeakBtn.Enabled = False
                If StopBtn.Enabled = True Then
                    StopBtn_Click(StopBtn, New EventArgs())
                End If
                ' Lets the stop and the button changes be handled before the frames are swapped.
                System.Windows.Forms.Application.DoEvents()
                _cmdCreateAnAudioBook_0.Enabled = False
                _cmdCreateAnAudioBook_1.Enabled = False
                _cmdCreateAnAudioBook_2.Enabled = False
                _cmdCreateAnAudioBook_3.Enabled = False
                _cmdCreateAnAudioBook_4.Enabled = True
                cmdFileSaveToWave.Enabled = True
                fraStepOne.Visible = False
                fraStepTwo.Visible = False
                fraStepThree.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Stores the window position so that Load can restore it through FormPosRestore.
    ''' </summary>
    Private Sub frmConvertToWave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        FormPosSave(Me)

    End Sub

    Private Sub frmConvertToWave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        ' Any error during setup shows a message and then ends the whole program, not just this
        ' form.
        On Error GoTo ERROR_CONVERTIN
        Dim tok As SpeechLib.ISpeechObjectToken
        Dim sCaay As String
        Dim sCaay_Reg As String
        Dim lngCaayIndex As Short
        Dim nhere As Short

        NotifyIcon1.Icon = icon1
        NotifyIcon1.Visible = False
        NotifyIcon1.Text = "Creating your Audio Book ... please be patient."
        NotifyIcon1.ContextMenu = ContextMenu1

        ' Clears the selection in the library form so it does not keep a stale book selected while
        ' this form is open.
        frmDorberexLibrary.lstbxBooks.SelectedIndex = -1

        objVoice = New SpeechLib.SpVoice

        'Get a starter phrase for the text by seconds into the present time
        Dim sToSpeak As Short = Now.Second

        ' Seconds 0 to 59 pick one of six passages in ten-second bands; at second 27, for example,
        ' the third passage is used.
        Select Case sToSpeak
            Case Is < 10
                tbTestText.Text = "To be, or not to be ...  that is the question: " & _
                    "Whether it is nobler in the mind to suffer the slings and arrows of outrageous fortune or to take arms against a sea of troubles, and by opposing ... end them. " & _
                    "To die- to sleep- no more; and by a sleep to say we end the heartache, and the thousand natural shocks that flesh is heir to. " & _
                    "It is a consummation devoutly to be wished."
            Case Is < 20
                tbTestText.Text = "She shifted as she saw his right shoulder drop to bring " & _
                    "a weapon within the folds of his robe to bear on her new position." & _
                    " A turn, a slash of her arm, a whirling of mingled robes, and she was " & _
                    "against the rocks with the man helpless in front of her."
            Case Is < 30
                tbTestText.Text = "Far back in the mists of ancient time, " & _
                    "in the great and  glorious days  " & _
                    "of  the  former  Galactic  Empire,  " & _
                    "life was wild, rich and largely tax free. " & _
                    "Mighty starships plied their way  " & _
                    "between  exotic  suns,  seeking adventure  " & _
                    "and  reward  amongst  the furthest reaches of Galactic space."
            Case Is < 40
                tbTestText.Text = "Once, as I was burying one of my dead selves, " & _
                    "the grave-digger came by and said to me, 'Of all those who " & _
                    "come here to bury, you alone I like.' Said I, 'You please me " & _
                    "exceedingly, but why do you like me?' 'Because,' said he, " & _
                    "'They come weeping and go weeping--you only come laughing and " & _
                    "go laughing.'"
            Case Is < 50
                tbTestText.Text = "The painter clapped his hands in mock delight. " & _
                    "'You say you don't know anything about art, and then you prove in the next breath " & _
                    "that you know more about it than I do! Of course the sheave-carrier is wrong for a " & _
                    "hostess! A snipper, a pruner--that's more your line.' "
            Case Else
                tbTestText.Text = "The whole matter began, so far as I am concerned, with the " & _
                    "historic and unprecedented Vermont floods of November 3rd 1927. I was then, " & _
                    "as now, an instructor of literature at Miskatonic University in Arkham, " & _
                    "Massachusetts, and an enthusiastic amateur student of New England folklore. "
        End Select

        ' The book list is rebuilt from scratch each time the form loads.
        Me.lstbxCreateAnAudioBook.Items.Clear()
        ' The clone has its own cursor, so sorting and moving it leaves rsDorberexLibrary where it
        ' was.
        rsWaveDorberexLibrary = rsDorberexLibrary.Clone(ADODB.LockTypeEnum.adLockReadOnly)
        ' The first record's ID is read, then replaced at once by the book open in the viewers, so
        ' that book is the one preselected below.
        rsWaveDorberexLibrary.MoveFirst()
        lngWaveBookID = rsWaveDorberexLibrary.Fields("BookID").Value
        lngWaveBookID = lngCurrentBook_IDAmongViewers

        ' Sorting the clone by normalized title sets the order of the list, and so the index saved
        ' in lngCaayIndex.
        rsWaveDorberexLibrary.Sort = "BookNormalizedTitle"
        sCaay_Reg = ""
        sCaay = ""
        lngCaayIndex = 0

        ' Runs once per record and leaves early at EOF, so each book gets one list entry in title
        ' order.
        For nhere = 0 To rsWaveDorberexLibrary.RecordCount - 1
            ' The display text is title, "_by_", author, with ", " in the title turned into "_"
            ' and doubled apostrophes made single; a title "Night Road, The" by "Doe" gives "Night
            ' Road_The_by_Doe".
            sCaay_Reg = Replace(Trim(Replace("" & rsWaveDorberexLibrary.Fields("BookNormalizedTitle").Value, ", ", "_") & "_by_" & rsWaveDorberexLibrary.Fields("BookAuthor").Value), "''", "'")
            Me.lstbxCreateAnAudioBook.Items.Add(New CreateAnAudioBookListItem(rsWaveDorberexLibrary.Fields("BookID").Value, sCaay_Reg))
            ' Remembers the list position of the current book so that it can be selected after the
            ' loop.
            If rsWaveDorberexLibrary.Fields("BookID").Value = lngWaveBookID Then
                lngCaayIndex = Me.lstbxCreateAnAudioBook.Items.Count - 1
            End If
            If rsWaveDorberexLibrary.EOF = True Then
                Exit For
            Else
                rsWaveDorberexLibrary.MoveNext()
            End If
        Next nhere
        ' The recordset must exist before SelectedIndex is set below, because the list handler
        ' closes and reuses this same object.
        rsWaveDorberexBook = New ADODB.Recordset
        ' Pages 1 to 3 are left out; only pages numbered above 3 are read, in page order.
        SQLWaveDorberexBook = "SELECT BookID, PageNumber, PageContent FROM PagesTbl WHERE BookID=" & lngWaveBookID & " AND PageNumber>3 ORDER BY PageNumber ASC"
        rsWaveDorberexBook.Open(SQLWaveDorberexBook, cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly, ADODB.CommandTypeEnum.adCmdText)

        If rsWaveDorberexBook.RecordCount > 0 Then
            rsWaveDorberexBook.MoveFirst()
        Else
            ' A book with no pages after page 3 stops the whole program after the message.
            MsgBox("There was an internal error locating this book" & vbNewLine & "Try re-starting the program and opening the book for reading.")
            End
        End If

        ' Setting SelectedIndex raises lstbxCreateAnAudioBook_SelectedIndexChanged, which reopens
        ' rsWaveDorberexBook for the selected book. This is why that recordset must exist before
        ' this line; while it is Nothing the handler returns at once.
        Me.lstbxCreateAnAudioBook.SelectedIndex = lngCaayIndex

        ' Every installed voice except the sample voice is listed by its description;
        ' VoiceCB_SelectedIndexChanged later finds the token again by that same text.
        For Each tok In objVoice.GetVoices("", "")
            If tok.GetDescription(0) <> "Sample TTS Voice" Then
                VoiceCB.Items.Add(tok.GetDescription(0))
            End If
        Next
        ' The second voice is the default when there is more than one; setting SelectedIndex
        ' raises VoiceCB_SelectedIndexChanged, which assigns the voice.
        If VoiceCB.Items.Count > 1 Then
            VoiceCB.SelectedIndex = 1
        Else
            VoiceCB.SelectedIndex = 0
        End If

        ' The format list must be filled before FormatCB.Text can select DefaultFmt by its display
        ' text.
        AddItemToFmtCB()
        ' Sliders start at the voice's current rate and volume; saved settings may replace these
        ' below.
        VoiceRateSldr.Value = objVoice.Rate
        VoiceVolumeSldr.Value = objVoice.Volume
        FormatCB.Text = DefaultFmt

        ' Outputs are listed in the order GetAudioOutputs returns, which
        ' AudioOutputCB_SelectedIndexChanged relies on when it looks them up by index.
        If objVoice.GetAudioOutputs("", "").Count > 0 Then
            For Each tok In objVoice.GetAudioOutputs("", "")
                AudioOutputCB.Items.Add(tok.GetDescription(0))
            Next
        Else
            AudioOutputCB.Items.Add(NoAudioOutput)
            AudioOutputCB.Enabled = False
        End If
        ' Selecting index 0 raises AudioOutputCB_SelectedIndexChanged, which sets the voice's
        ' output and reapplies the format.
        AudioOutputCB.SelectedIndex = 0
        ' Async keeps the form responsive while the sample plays, purge drops any earlier queued
        ' speech, and XML lets the SILENCE tags in the track intro be read as pauses.
        m_speakFlags = SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or _
    SpeechLib.SpeechVoiceSpeakFlags.SVSFIsXML


        ' The form starts idle: Speak enabled, Stop disabled.
        SetSpeakingState(False, False)
        ' Each saved setting replaces the default only when its string is not empty; CInt on a
        ' non-number raises an error, which goes to ERROR_CONVERTIN.
        If pulledSapiVolume <> "" Then
            objVoice.Volume = CInt(pulledSapiVolume)
            Me.VoiceVolumeSldr.Value = CInt(pulledSapiVolume)
        End If
        If pulledSapiRate <> "" Then
            objVoice.Rate = CInt(pulledSapiRate)
            Me.VoiceRateSldr.Value = CInt(pulledSapiRate)
        End If
        If pulledSapiVoice <> "" Then
            Me.VoiceCB.Text = pulledSapiVoice
        End If
        If pulledSapiFormat <> "" Then
            Me.FormatCB.Text = pulledSapiFormat
        End If
        If pulledSapiAudioOutput <> "" Then
            Me.AudioOutputCB.Text = pulledSapiAudioOutput
        End If
        ' Done last so the restored position is not moved by the control changes above.
        FormPosRestore(Me)

        Exit Sub

' Reached from any error in Load: shows a message, releases the voice and ends the program.
ERROR_CONVERTIN:

        MsgBox("Error in initialization: " & System.Environment.NewLine & _
          System.Environment.NewLine & Err.Description & System.Environment.NewLine & _
          System.Environment.NewLine & "Shutting down.", MsgBoxStyle.OkOnly, _
          "Text to Audio file")

        objVoice = Nothing
        System.GC.Collect()
        End

    End Sub
    ''' <summary>
    ''' Asks for a target file, prepares the chunk and track tables, then speaks each track into its
    ''' own wave file and closes the form; an error goes to ERROR_WAVING.
    ''' </summary>
    Private Sub cmdFileSaveToWave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFileSaveToWave.Click

        On Error GoTo ERROR_WAVING
        Dim bIsAok As Boolean
        ' The file stream is created here but opened once per track in the loop below.
        Dim objFileStream = New SpeechLib.SpFileStream
        ComDlgSave.OverwritePrompt = True
        Dim CDNumAsString As String
        Dim TrackNumAsString As String
        Dim i As Short
        Dim CAAY_Ndx As String = ""

        ' Suggested file name: the selected list text with commas removed, the characters in
        ' genreplaceChars passed to replaceThese, and doubled apostrophes removed.
        CAAY_Ndx = DorberexFunctions.replaceThese(CType(lstbxCreateAnAudioBook.Items(Me.lstbxCreateAnAudioBook.SelectedIndex), CreateAnAudioBookListItem).ToString.Replace(",", ""), genreplaceChars, "", True, 0, True, "", True)
        CAAY_Ndx = CAAY_Ndx.Replace("''", "")
        ' Names longer than 128 characters are cut to their first 128.
        If Len(CAAY_Ndx) > 128 Then
            CAAY_Ndx = Mid$(CAAY_Ndx, 1, 128)
        End If

        ' The dialog opens in the Audio folder under My eBooks when it exists, otherwise in the
        ' user's document folder.
        If System.IO.Directory.Exists(sUserDocPath & "\My eBooks\Audio") Then
            ComDlgSave.InitialDirectory = sUserDocPath & "\My eBooks\Audio\"
        Else
            ComDlgSave.InitialDirectory = sUserDocPath & "\"
        End If
        ComDlgSave.FileName = ComDlgSave.InitialDirectory & CAAY_Ndx & ".wav"
        ComDlgSave.Title = "Save to a set of Audio files"
        ComDlgSave.Filter = "Wave Files (*.wav)|*.wav"
        ComDlgSave.FilterIndex = 1
        ' Cancelling the dialog leaves the form as it is.
        If ComDlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' First character of the chosen path, the drive letter, is what TestForAudioBook matches
        ' against FreeSpaceAvailable.
        strDriveToSaveAudioTo = Mid$(ComDlgSave.FileName, 1, 1)
        '
        ' Now comes the complicated part ... we need to test for available space
        ' Do this by creating a totally separate 'book-like' object ... a temp file from the current book chopped up into 
        ' a) Audio-Book-sized pieces (65k Chars less than 180 min)
        ' b) .Wave file-sized pieces (to work with SAPI)
        '
        bIsAok = TestForAudioBook()
        ' TestForAudioBook has disabled the save button and, when it returns True, has left
        ' rsAudioUtilWaves on its first track row.
        System.Windows.Forms.Application.DoEvents()
        ' On a failed space check or error the button is turned back on so the user can try
        ' another drive or format.
        If bIsAok = False Then
            Me.cmdFileSaveToWave.Enabled = True
            Exit Sub
        End If

        ' The form hides while the tray icon shows progress; flCreating_Min marks that an audio
        ' book is being made.
        flCreating_Min = True
        NotifyIcon1.Visible = True
        Me.Visible = False
        System.Windows.Forms.Application.DoEvents()
        ' Every wave file uses the format chosen in FormatCB, taken from the item's SapiFormatID.
        objFileStream.Format.Type = CType(FormatCB.Items(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatID
        ' Everything after the last path separator is taken. Mid$ returns at most the rest of the
        ' string, so the length only has to be large enough. For C:\Docs\Book.wav this gives
        ' Book.wav.
        Dim sFile As String = Mid$(ComDlgSave.FileName, InStrRev(ComDlgSave.FileName, System.IO.Path.DirectorySeparatorChar) + 1, Len(ComDlgSave.FileName) - InStrRev(ComDlgSave.FileName, "/"))
        ' The base name stops at the first dot, so "My.Book.wav" gives "My".
        sFile = Mid(sFile, 1, InStr(1, sFile, ".") - 1)
        ' Directory part up to and including the last separator, so the folder below is created
        ' beside the chosen file.
        Dim sDirPart As String = Mid(ComDlgSave.FileName, 1, InStrRev(ComDlgSave.FileName, System.IO.Path.DirectorySeparatorChar))
        Dim oFsysTempObj As IWshRuntimeLibrary.FileSystemObject
        ' A folder named after the base name is created when it does not exist; for
        ' C:\Docs\Book.wav this is C:\Docs\Book.
        oFsysTempObj = CreateObject("Scripting.FileSystemObject")
        If oFsysTempObj.FolderExists(sDirPart & sFile) = False Then
            oFsysTempObj.CreateFolder(sDirPart & sFile)
        End If
        oFsysTempObj = Nothing
        System.GC.Collect()
        ' From here on all track files go into that folder.
        sDirPart = sDirPart & sFile & "\"

        ' One wave file per track row; the rows are in CD and track order because of the ORDER BY
        ' used in TestForAudioBook.
        For i = 1 To rsAudioUtilWaves.RecordCount
            ' CD numbers below 10 get a leading zero but track numbers do not, so CD 3 track 2 of
            ' Book gives CD03_2_Book.wav.
            If rsAudioUtilWaves.Fields("CD_Ordinal").Value < 10 Then
                CDNumAsString = "0" & CStr(rsAudioUtilWaves.Fields("CD_Ordinal").Value)
            Else
                CDNumAsString = CStr(rsAudioUtilWaves.Fields("CD_Ordinal").Value)
            End If
            TrackNumAsString = CStr(rsAudioUtilWaves.Fields("CD_Track").Value)

            ' TTS
            objFileStream.Open(sDirPart & "CD" & CDNumAsString & "_" & TrackNumAsString & "_" & sFile & ".wav", SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite, False)
            ' Keeping format changes off makes the voice write in the stream's chosen format when
            ' the stream is assigned on the next line.
            objVoice.AllowAudioOutputFormatChangesOnNextSet = False
            objVoice.AudioOutputStream = objFileStream
            ' Only the first track starts with a spoken title line; the SILENCE tags add
            ' one-second pauses because m_speakFlags includes the XML flag.
            If i = 1 Then
                ' In this mode only the first track is written, after which the form reports,
                ' releases its objects and closes.
                If blnSharewareOnly Then
                    MainTxtBox.Text = "Welcome to the Retro Reader presentation of " & CType(Me.lstbxCreateAnAudioBook.Items(Me.lstbxCreateAnAudioBook.SelectedIndex), CreateAnAudioBookListItem).ToString.Replace("_", " ") & "." & _
                        " The Retro Reader program is available from book site dot example. <SILENCE MSEC='1000'/> Since this is an unregistered copy of the program, only the first track of the audio book has been created." & vbNewLine & _
                        "<SILENCE MSEC='1000'/>" & rsAudioUtilWaves.Fields("Track_Cont").Value
                    ' Speak is asynchronous, so WaitUntilDone with -1 waits without limit until
                    ' the whole text is in the file before it is closed.
                    objVoice.Speak(MainTxtBox.Text, m_speakFlags)
                    objVoice.WaitUntilDone((-1))
                    ' Calling the output handler points the voice back at the selected audio
                    ' device and reapplies the format, letting go of the file stream before it is
                    ' closed.
                    AudioOutputCB_SelectedIndexChanged(AudioOutputCB, New System.EventArgs())
                    ' Closing the stream finishes the wave file on disk.
                    objFileStream.Close()
                    System.Windows.Forms.Application.DoEvents()
                    MsgBox("Audio file successfully written!" & vbNewLine & "Since this is an unregistered copy of the program, only the first track of the audio book has been created." & "File saved in your " & sDirPart & " folder as " & vbNewLine & sFile, MsgBoxStyle.OkOnly, "Audio Book Created")
                    flCreating_Min = False
                    NotifyIcon1.Visible = False
                    ' Releases the objects before closing; FormClosed skips any field that is
                    ' already Nothing.
                    objFileStream = Nothing
                    System.GC.Collect()
                    rsWaveDorberexLibrary = Nothing
                    System.GC.Collect()
                    rsWaveDorberexBook = Nothing
                    System.GC.Collect()
                    objVoice = Nothing
                    System.GC.Collect()
                    Me.Close()
                    Exit Sub
                Else
                    ' Full mode: the same spoken intro, without the note on the single track, and
                    ' the loop goes on to the other tracks.
                    MainTxtBox.Text = "Welcome to the Retro Reader presentation of " & CType(Me.lstbxCreateAnAudioBook.Items(Me.lstbxCreateAnAudioBook.SelectedIndex), CreateAnAudioBookListItem).ToString.Replace("_", " ") & "." & _
                        " The Retro Reader program is available from book site dot example." & vbNewLine & _
                        "<SILENCE MSEC='1000'/>" & rsAudioUtilWaves.Fields("Track_Cont").Value
                End If
            Else
                ' Tracks after the first hold only their text.
                MainTxtBox.Text = CStr(rsAudioUtilWaves.Fields("Track_Cont").Value)
            End If
            ' Same sequence as the first-track path: speak, wait for the end, switch back to the
            ' device, close the file, then step to the next track row.
            objVoice.Speak(MainTxtBox.Text, m_speakFlags)
            objVoice.WaitUntilDone((-1))
            AudioOutputCB_SelectedIndexChanged(AudioOutputCB, New System.EventArgs())
            objFileStream.Close()
            rsAudioUtilWaves.MoveNext()

        Next i

        System.Windows.Forms.Application.DoEvents()
        ' Reached after every track row has been written; the objects are released and the form
        ' closes.
        MsgBox("Audio files successfully written!" & vbNewLine & "Files saved in your : " & vbNewLine & sDirPart & vbNewLine & "folder as " & vbNewLine & sFile, MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground, "Audio Book Created")
        objFileStream = Nothing
        System.GC.Collect()
        rsWaveDorberexLibrary = Nothing
        System.GC.Collect()
        rsWaveDorberexBook = Nothing
        System.GC.Collect()
        objVoice = Nothing
        System.GC.Collect()
        flCreating_Min = False
        NotifyIcon1.Visible = False
        Me.Close()
        Exit Sub

' Any error while writing shows a message and closes the form. Files written before the error stay
' on disk.
ERROR_WAVING:

        ' Files already written stay on disk; only the stream in use is closed here.
        MsgBox("Error while creating the audio files: " & System.Environment.NewLine & Err.Description)
        ' CloseWaveStream hides any error from Close, as the stream may be unopened or already
        ' closed at this point.
        If objFileStream Is Nothing = False Then
            CloseWaveStream(objFileStream)
            objFileStream = Nothing
            System.GC.Collect()
        End If
        ' Clears the error so it does not carry on into FormClosing and FormClosed.
        Err.Clear()
        flCreating_Min = False
        NotifyIcon1.Visible = False
        Me.Close()

    End Sub
    ''' <summary>
    ''' Closes a SAPI file stream and discards any exception, so that cleanup in an error path
    ''' raises no second error.
    ''' </summary>
    Private Sub CloseWaveStream(ByVal fs As SpeechLib.SpFileStream)
        Try
            fs.Close()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Checks free space, writes the book to TempBook.gti, and fills THECDCHUNKSTBL and
    ''' THETRACKSTBL in Audio.rrs. Returns False when the space check fails or an error occurs.
    ''' </summary>
    Private Function TestForAudioBook() As Boolean
        ' Estimated bytes of wave data per character of text for the selected format, set by the
        ' Select Case below.
        Dim iSecBy13Chars As Double
        Dim iBookLen As Double
        Dim sTmp As String = ""
        Dim iTotalLen As Double
        Dim iCutPos As Double
        ' Target chunk length in characters; cut down to the book length when the book is shorter.
        Dim iAudioBookChunkSize As Double = 65000.0#
        Dim iAudioBookTrackSize As Double
        Dim iCuttingLen As Double
        Dim sCuttingPiece As String
        Dim iChunkOrdinal As Short
        Dim iTrackOrdinal As Short
        Dim i As Short

        On Error GoTo ERROR_TESTING
        ' The result is True unless the space check or the error handler sets it False.
        TestForAudioBook = True

        ' The caller turns this button back on when the result is False.
        Me.cmdFileSaveToWave.Enabled = False
        Me.tbProgress.Text = "Testing for available Hard Drive space" & System.Environment.NewLine
        ' GetDisk fills FreeSpaceAvailable, which the loop below searches for the drive letter
        ' taken from the chosen path.
        GetDisk()

        ' Finds the entry whose drive letter matches the save path and keeps its index for the
        ' space check.
        For i = 0 To UBound(FreeSpaceAvailable) - 1
            If strDriveToSaveAudioTo = FreeSpaceAvailable(i).HD_M_DriveLetter Then
                nDriveIndexToSaveAudioTo = i
                Exit For
            End If
        Next i
        Me.tbProgress.Text = "Hard Drive '" & FreeSpaceAvailable(nDriveIndexToSaveAudioTo).HD_M_DriveLetter & "' has " & vbNewLine & _
        FreeSpaceAvailable(nDriveIndexToSaveAudioTo).HD_M_FreeSpaceInBytes & " free space." & vbNewLine
        System.Windows.Forms.Application.DoEvents()
        ' Any earlier temp file is deleted before it is written again.
        If System.IO.File.Exists(sCommonApplicationDataPath & "\RetroReader\Settings\TempBook.gti") Then
            Kill(sCommonApplicationDataPath & "\RetroReader\Settings\TempBook.gti")
        End If
        System.Windows.Forms.Application.DoEvents()

        'Create a temp file from the current book
        rsWaveDorberexBook.MoveFirst()
        ' Joins all pages after page 3, each trimmed on the right and followed by one space; the
        ' book list handler may have moved the cursor, so it is reset to the first record first.
        For i = 0 To rsWaveDorberexBook.RecordCount - 1
            sTmp = sTmp & RTrim(rsWaveDorberexBook.Fields("PageContent").Value) & " "
            rsWaveDorberexBook.MoveNext()
        Next i
        ' The character count that drives the CD count, the space estimate and the chunk size.
        iBookLen = sTmp.Length()
        ' The joined text is written to TempBook.gti in the common application data folder.
        Dim sw As New System.IO.StreamWriter(sCommonApplicationDataPath & "\RetroReader\Settings\TempBook.gti")
        sw.Write(sTmp)
        sw.Close()
        System.Windows.Forms.Application.DoEvents()
        ' Each progress assignment replaces the previous text.
        Me.tbProgress.Text = "Opening temp file for input" & vbNewLine
        System.Windows.Forms.Application.DoEvents()
        Me.tbProgress.Text = "Temp file opened" & vbNewLine
        System.Windows.Forms.Application.DoEvents()
        Me.tbProgress.Text = "Calculating space needed for Audio files" & System.Environment.NewLine
        System.Windows.Forms.Application.DoEvents()

        ' Number of CDs and Tracks for the book
        If iBookLen > 65000.0 Then
            ' Math.Ceiling rounds up to a whole number before the +1. 100000 characters gives
            ' 1.54 -> 2 + 1 = 3, and 140000 gives 2.15 -> 3 + 1 = 4. The chunk loop below runs to
            ' nCDCount - 1.
            nCDCount = CShort(Math.Ceiling(iBookLen / 65000.0#)) + 1S
        Else
            ' A book of up to 65000 characters gets a count of 1, raised to 2 further down so that
            ' the chunk loop runs once.
            nCDCount = CShort(1)
        End If


        'Formats: space needed per character of text:
        Select Case CType(FormatCB.Items(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatID
            ' Cases follow the SpeechAudioFormatType values that AddItemToFmtCB stores as
            ' SapiFormatID; within one sample rate, stereo or 16-bit roughly doubles the estimate
            ' and both together double it again, as in 1252, 2505 and 5009 at 22kHz.
            Case 4 To 6             '"SAFT8kHz8BitMono" Or "SAFT8kHz8BitStereo"
                iSecBy13Chars = 909
            Case 7                  '"SAFT8kHz16BitStereo"
                iSecBy13Chars = 1818
            Case 8                  '"SAFT11kHz8BitMono"
                iSecBy13Chars = 627
            Case 9 To 10            '"SAFT11kHz8BitStereo" Or "SAFT11kHz16BitMono"
                iSecBy13Chars = 1253
            Case 11                 '"SAFT11kHz16BitStereo"
                iSecBy13Chars = 2505
            Case 12                 '"SAFT12kHz8BitMono"
                iSecBy13Chars = 682
            Case 13 To 14           '"SAFT12kHz8BitStereo" Or "SAFT12kHz16BitMono"
                iSecBy13Chars = 1363
            Case 15                 '"SAFT12kHz16BitStereo"
                iSecBy13Chars = 2726
            Case 16                 '"SAFT16kHz8BitMono"
                iSecBy13Chars = 909
            Case 17 To 18           '"SAFT16kHz8BitStereo" Or "SAFT16kHz16BitMono"
                iSecBy13Chars = 1818
            Case 19                 '"SAFT16kHz16BitStereo"
                iSecBy13Chars = 3635
            Case 20                 '"SAFT22kHz8BitMono"
                iSecBy13Chars = 1252
            Case 21 To 22           '"SAFT22kHz8BitStereo" Or "SAFT22kHz16BitMono"
                iSecBy13Chars = 2505
            Case 23                 '"SAFT22kHz16BitStereo"
                iSecBy13Chars = 5009
            Case 24                 '"SAFT24kHz8BitMono"
                iSecBy13Chars = 1363
            Case 25 To 26           '"SAFT24kHz8BitStereo" Or "SAFT24kHz16BitMono"
                iSecBy13Chars = 2726
            Case 27              '"SAFT24kHz16BitStereo"
                iSecBy13Chars = 5452
            Case 28                 '"SAFT32kHz8BitMono"
                iSecBy13Chars = 1818
            Case 29 To 30           '"SAFT32kHz8BitStereo" Or "SAFT32kHz16BitMono"
                iSecBy13Chars = 3635
            Case 31                 '"SAFT32kHz16BitStereo"
                iSecBy13Chars = 7269
            Case 32                 '"SAFT44kHz8BitMono"
                iSecBy13Chars = 2505
            Case 33 To 34           '"SAFT44kHz8BitStereo" Or "SAFT44kHz16BitMono"
                iSecBy13Chars = 5009
            Case 35                 '"SAFT44kHz16BitStereo"
                iSecBy13Chars = 10018
            Case 36                 '"SAFT48kHz8BitMono"
                iSecBy13Chars = 3228
            Case 37 To 38           '"SAFT48kHz8BitStereo" Or "SAFT48kHz16BitMono"
                iSecBy13Chars = 5752
            Case 39                 '"SAFT48kHz16BitStereo"
                iSecBy13Chars = 12904
        End Select

        ' Estimate = bytes per character times characters plus 250,000,000; with the default
        ' format (5452) and 100000 characters this is 545,200,000 + 250,000,000 = 795,200,000.
        iTotalLen = iSecBy13Chars * iBookLen + 250000000
        Me.tbProgress.Text = "Estimate of space needed to create the audio files is" & vbNewLine & CStr(iTotalLen) & System.Environment.NewLine
        System.Windows.Forms.Application.DoEvents()

        ' The drive must keep at least another 250,000,000 bytes after the estimate, so the
        ' example above needs 1,045,200,000 free.
        If (FreeSpaceAvailable(nDriveIndexToSaveAudioTo).HD_M_FreeSpaceInBytes - iTotalLen) < 250000000 Then
            ' The amount left over is shown integer-divided by 1000, and the method returns False.
            MsgBox("The estimate shows that creating a set of audio files from this book will leave less than " & vbNewLine & (FreeSpaceAvailable(nDriveIndexToSaveAudioTo).HD_M_FreeSpaceInBytes - iTotalLen) \ 1000 & " megs on this drive." & vbNewLine & "Cancelling creation")
            TestForAudioBook = False
            Exit Function
        Else
            Me.tbProgress.Text = "The space required is available" & System.Environment.NewLine
            System.Windows.Forms.Application.DoEvents()
        End If

        Me.tbProgress.Text = "Optimizing your book for Audio conversion"
        System.Windows.Forms.Application.DoEvents()

        ' Connect the chunk/track tables
        strAudioUtil = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = DB_PASSWORD_PLACEHOLDER;Data Source=" & sAppPath & "\bin\Audio.rrs;"
        cnAudioUtil = New ADODB.Connection
        ' The client-side cursor gives the RecordCount, Requery and batch updates used below.
        cnAudioUtil.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnAudioUtil.Open(strAudioUtil & "Mode=Read|Write")

        rsAudioUtilCDs = New ADODB.Recordset
        ' Both tables are emptied first, so each run starts from a fresh set of chunks and tracks.
        SQLAudioUtilCDs = "DELETE * FROM THECDCHUNKSTBL"
        ' Opening a recordset on a DELETE statement runs the statement and returns no rows, so the
        ' recordset stays closed and can be reopened below with a SELECT.
        rsAudioUtilCDs.Open(SQLAudioUtilCDs, cnAudioUtil, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)

        rsAudioUtilWaves = New ADODB.Recordset
        SQLAudioUtilWaves = "DELETE * FROM THETRACKSTBL"
        rsAudioUtilWaves.Open(SQLAudioUtilWaves, cnAudioUtil, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)

        ' Generate the Audio book Ordinals first
        SQLAudioUtilCDs = "SELECT * FROM THECDCHUNKSTBL ORDER BY CD_Chunk_Ordinal"
        ' Reopened on the emptied table so that rows can be added with AddNew.
        rsAudioUtilCDs.Open(SQLAudioUtilCDs, cnAudioUtil, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        rsAudioUtilCDs.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly Or ADODB.MarshalOptionsEnum.adMarshalAll

        ' Generate the Audio Track Ordinals next
        SQLAudioUtilWaves = "SELECT * FROM THETRACKSTBL ORDER BY CD_Ordinal ASC, CD_Track ASC"
        ' The ORDER BY on CD_Ordinal and CD_Track sets the order in which cmdFileSaveToWave_Click
        ' writes the files.
        rsAudioUtilWaves.Open(SQLAudioUtilWaves, cnAudioUtil, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        rsAudioUtilWaves.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly Or ADODB.MarshalOptionsEnum.adMarshalAll

        ' The chunk loop runs from 1 to nCDCount - 1, so a count of 1 would give no chunks at all.
        If nCDCount = 1 Then
            nCDCount = 2
        End If

        ' Clean up
        If iBookLen < iAudioBookChunkSize Then
            ' A short book then yields one chunk, since the first cut search starts from the end
            ' of the text.
            iAudioBookChunkSize = iBookLen
        End If
        Me.tbProgress.Text = "... this may take a moment or two depending on the length of your book"
        System.Windows.Forms.Application.DoEvents()

        ' iCuttingLen is the 1-based start of the current piece, iTotalLen the offset the search
        ' window is measured from, and iCutPos the first character after the cut.
        iCuttingLen = 1
        iTotalLen = 0
        iCutPos = 0
        ' Each pass looks back from iTotalLen + chunk size for the last blank line, then a period,
        ' then a newline, then a space, and cuts just after it.
        For iChunkOrdinal = 1 To nCDCount - 1
            'Test if really is end of AUDIO BOOK CHUNK which should be indicated 
            '  by a double RTF new lines a PERIOD, or a NEWLINE, or a single SPACE 
            'Devoutly to be wished.'(= the end of the Audio Book CD chunk)
            iCutPos = InStrRev(sTmp, System.Environment.NewLine & System.Environment.NewLine, CInt(iTotalLen + iAudioBookChunkSize)) + 4
            ' A break is used only if it lies at or beyond 90% of the window end; with a window
            ' end of 65000 a blank line at 50000 (cut 50004) is below 58500, so the last period is
            ' tried next.
            If iCutPos < (iTotalLen + iAudioBookChunkSize) * 0.9 Then
                iCutPos = InStrRev(sTmp, ".", CInt(iTotalLen + iAudioBookChunkSize)) + 1
                If iCutPos < (iTotalLen + iAudioBookChunkSize) * 0.9 Then
                    iCutPos = InStrRev(sTmp, System.Environment.NewLine, CInt(iTotalLen + iAudioBookChunkSize)) + 2
                    If iCutPos < (iTotalLen + iAudioBookChunkSize) * 0.9 Then
                        iCutPos = InStrRev(sTmp, " ", CInt(iTotalLen + iAudioBookChunkSize)) + 1
                    End If
                End If
            End If
            ' When no break is found at or after the current start, the rest of the text becomes
            ' this chunk, and the last chunk takes the rest, so no text is left after it.
            If iCutPos < iCuttingLen Or iChunkOrdinal = nCDCount - 1 Then
                ' The last chunk always takes the whole rest of the text, whatever break was
                ' found.
                sCuttingPiece = Mid$(sTmp, iCuttingLen, Len(sTmp))
            Else
                ' The piece runs from the start up to the character before the cut.
                sCuttingPiece = Mid$(sTmp, CInt(iCuttingLen), CInt(iCutPos - iCuttingLen))
            End If
            ' The cut becomes both the next start and the base of the next search window.
            iTotalLen = iCutPos
            iCuttingLen = iTotalLen
            ' A blank piece means the text has run out, which ends the chunk loop early.
            If Trim(sCuttingPiece) <> "" Then
                ' Each chunk row is added and sent to the database at once with UpdateBatch, so
                ' the Requery below sees all of them.
                rsAudioUtilCDs.AddNew()
                rsAudioUtilCDs.Fields("CD_Chunk_Ordinal").Value = iChunkOrdinal
                rsAudioUtilCDs.Fields("CD_Chunk_Content").Value = Trim(sCuttingPiece)
                rsAudioUtilCDs.UpdateBatch(ADODB.AffectEnum.adAffectAll)
            Else
                Exit For
            End If
        Next iChunkOrdinal

        ' Rereads the chunk rows in CD_Chunk_Ordinal order before they are split into tracks.
        rsAudioUtilCDs.Requery((-1))
        System.Windows.Forms.Application.DoEvents()

        'Now ... depending on the length of chunk ordinal = a potential of 5 tracks for each CD
        rsAudioUtilCDs.MoveFirst()
        ' Second pass: each chunk is split into up to five tracks with the same break search.
        iCutPos = 0
        sCuttingPiece = ""
        ' Runs once per stored chunk row, in ordinal order.
        For iChunkOrdinal = 1 To rsAudioUtilCDs.RecordCount()
            sTmp = rsAudioUtilCDs.Fields("CD_Chunk_Content").Value
            ' Track window is one fifth of the chunk, rounded by CInt and then raised by one; a
            ' 64000-character chunk gives 12800 + 1 = 12801.
            iAudioBookTrackSize = Len(sTmp) / 5.0#
            iAudioBookTrackSize = CInt(iAudioBookTrackSize) + 1
            ' Start, base and track number are reset for each chunk, since positions are measured
            ' inside that chunk's text.
            iCuttingLen = 1
            iTotalLen = 0
            iTrackOrdinal = 1
            ' Runs at most five times; a blank piece ends it sooner, so a chunk gets one to five
            ' tracks.
            Do
                'Test if really is end of AUDIO BOOK WAVE piece which should be indicated 
                '  by a double RTF new lines a PERIOD, or a NEWLINE, or a single SPACE 
                'Devoutly to be wished.'(= the end of the Audio Book Track piece)
                iCutPos = InStrRev(sTmp, System.Environment.NewLine & System.Environment.NewLine, CInt(iTotalLen + iAudioBookTrackSize)) + 4
                ' Same rule as for chunks: the blank line, period, newline and space are tried in
                ' turn until one lies at or beyond 90% of the window end.
                If iCutPos < (iTotalLen + iAudioBookTrackSize) * 0.9 Then
                    iCutPos = InStrRev(sTmp, ".", CInt(iTotalLen + iAudioBookTrackSize)) + 1
                    If iCutPos < (iTotalLen + iAudioBookTrackSize) * 0.9 Then
                        iCutPos = InStrRev(sTmp, System.Environment.NewLine, CInt(iTotalLen + iAudioBookTrackSize)) + 2
                        If iCutPos < (iTotalLen + iAudioBookTrackSize) * 0.9 Then
                            iCutPos = InStrRev(sTmp, " ", CInt(iTotalLen + iAudioBookTrackSize)) + 1
                        End If
                    End If
                End If
                ' Track 5 always takes the rest of the chunk, so no chunk text is left behind.
                If iCutPos < iCuttingLen Or iTrackOrdinal = 5 Then
                    sCuttingPiece = Mid$(sTmp, CInt(iCuttingLen), Len(sTmp))
                Else
                    sCuttingPiece = Mid$(sTmp, CInt(iCuttingLen), CInt(iCutPos - iCuttingLen))
                End If
                iTotalLen = iCutPos
                iCuttingLen = iTotalLen
                ' A blank piece ends the tracks of this chunk and the loop goes on to the next
                ' chunk.
                If Trim(sCuttingPiece) <> "" Then
                    rsAudioUtilWaves.AddNew()
                    ' The track carries its chunk's ordinal as its CD number, which also becomes
                    ' the CD part of the file name.
                    rsAudioUtilWaves.Fields("CD_Ordinal").Value = rsAudioUtilCDs.Fields("CD_Chunk_Ordinal").Value
                    rsAudioUtilWaves.Fields("CD_Track").Value = iTrackOrdinal
                    ' Track text is stored untrimmed, unlike chunk text.
                    rsAudioUtilWaves.Fields("Track_Cont").Value = sCuttingPiece
                    rsAudioUtilWaves.UpdateBatch(ADODB.AffectEnum.adAffectAll)
                Else
                    Exit Do
                End If
                ' Incremented before the Loop Until test, so the loop stops after track 5 is
                ' written.
                iTrackOrdinal = iTrackOrdinal + 1
            Loop Until iTrackOrdinal > 5
            ' Advances to the next chunk row for the next pass of the For loop.
            rsAudioUtilCDs.MoveNext()
        Next iChunkOrdinal
        '
        rsAudioUtilWaves.Requery((-1))
        ' After the requery the track recordset is put on its first row, where the writing loop in
        ' cmdFileSaveToWave_Click starts reading.
        System.Windows.Forms.Application.DoEvents()
        ' Generate the .wav files in the Document directory starting from the "Audio Book" and "Audio Book .wav" Tmp Tbls
        rsAudioUtilWaves.MoveFirst()
        '
        ' A .wav file may be up to 213 Meg, so have the initial Audio Book CD pieces 
        ' each be up to 180 minutes : 180 minutes * 60 secs * 22kHz * 16 bits = 475 meg, but gives .wav file room to grow
        ' (needed for the largest .wav formats)
        Me.tbProgress.Text = "Done, preparing the text for conversion to audio files"
        '
        ' Timers
        Me.tbProgress.Text = "The program will minimze while actually doing the conversion"
        ' Pauses until Timer1 fires once, with DoEvents keeping the progress text shown;
        ' Timer1_Tick disables the timer, which ends the While loop.
        Dim iTmr2 As Integer
        iTmr2 = 0
        Timer1.Enabled = True
        While Timer1.Enabled = True
            System.Windows.Forms.Application.DoEvents()
            iTmr2 = iTmr2 + 1
            ' The counter wraps back to 0 past 1,000,000 so it cannot overflow while waiting.
            If iTmr2 > 1000000 Then
                iTmr2 = 0
            End If
            System.Windows.Forms.Application.DoEvents()

        End While

        System.Windows.Forms.Application.DoEvents()
        Exit Function

' Anything opened before the error stays open here; FormClosed closes it when the form goes away.
ERROR_TESTING:

        ' An error anywhere returns False.
        TestForAudioBook = False
        Exit Function

    End Function

    ''' <summary>
    ''' Each shared recordset and the connection is closed only if still open and then released;
    ''' fields already set to Nothing after saving are skipped.
    ''' </summary>
    Private Sub frmConvertToWave_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The State value is tested with a bit mask because it can combine adStateOpen with other
        ' state bits.
        If Not rsWaveDorberexBook Is Nothing Then
            If (rsWaveDorberexBook.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                rsWaveDorberexBook.Close()
                rsWaveDorberexBook.ActiveConnection = Nothing
                GC.Collect()
            End If
            rsWaveDorberexBook = Nothing
            GC.Collect()
        End If

        If Not rsWaveDorberexLibrary Is Nothing Then
            If (rsWaveDorberexLibrary.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                rsWaveDorberexLibrary.Close()
                rsWaveDorberexLibrary.ActiveConnection = Nothing
                GC.Collect()
            End If
            rsWaveDorberexLibrary = Nothing
            GC.Collect()
        End If

        If Not rsAudioUtilCDs Is Nothing Then
            If (rsAudioUtilCDs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                rsAudioUtilCDs.Close()
                rsAudioUtilCDs.ActiveConnection = Nothing
                GC.Collect()
            End If
            rsAudioUtilCDs = Nothing
            GC.Collect()
        End If

        If Not rsAudioUtilWaves Is Nothing Then
            If (rsAudioUtilWaves.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                rsAudioUtilWaves.Close()
                rsAudioUtilWaves.ActiveConnection = Nothing
                GC.Collect()
            End If
            rsAudioUtilWaves = Nothing
            GC.Collect()
        End If

        ' The connection is closed after the recordsets that use it.
        If Not cnAudioUtil Is Nothing Then
            If (cnAudioUtil.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                cnAudioUtil.Close()
            End If
            cnAudioUtil = Nothing
            GC.Collect()
        End If

        If Not objVoice Is Nothing Then
            objVoice = Nothing
            GC.Collect()
        End If

        ' The library form is shown again and reinitialized whenever this form closes, whether by
        ' cancel, finish, save or error.
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()

    End Sub

    ''' <summary>
    ''' Reopens the page recordset for the book just selected, so TestForAudioBook reads that book.
    ''' </summary>
    Private Sub lstbxCreateAnAudioBook_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxCreateAnAudioBook.SelectedIndexChanged

        ' The handler returns at once while Load is still filling the list, before the recordset
        ' has been created.
        If rsWaveDorberexBook Is Nothing Then Exit Sub
        ' The same recordset object is closed and reopened, not replaced.
        If (rsWaveDorberexBook.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
            rsWaveDorberexBook.Close()
        End If

        ' The list item holds the book ID in CaabID; its text is only used for display and the
        ' file name.
        lngWaveBookID = CType(Me.lstbxCreateAnAudioBook.SelectedItem, CreateAnAudioBookListItem).CaabID

        ' Same query as in Load: pages after page 3 in page order.
        SQLWaveDorberexBook = "SELECT BookID, PageNumber, PageContent FROM PagesTbl WHERE BookID=" & lngWaveBookID & " AND PageNumber>3 ORDER BY PageNumber ASC"
        '
        ' now ... open the pages of the selected book
        '
        rsWaveDorberexBook.Open(SQLWaveDorberexBook, cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly, ADODB.CommandTypeEnum.adCmdText)

        If rsWaveDorberexBook.RecordCount > 0 Then
            rsWaveDorberexBook.MoveFirst()
            ' The cursor is moved on by four records; TestForAudioBook calls MoveFirst before
            ' reading, so this does not change the saved text.
            If rsWaveDorberexBook.RecordCount > 3 Then
                rsWaveDorberexBook.Move(4)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stops the sample and puts the buttons back into the idle state.
    ''' </summary>
    Private Sub StopBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopBtn.Click

        ' Speaking Nothing with the purge flag drops whatever the voice is still saying.
        objVoice.Speak((Nothing), SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)

        ' A paused voice is resumed after the purge so that it does not stay paused for the next
        ' Speak.
        If m_bPaused Then
            ' Clear the pause
            objVoice.Resume()
        End If

        SetSpeakingState(False, False)

    End Sub

    ''' <summary>
    ''' Timer1 fires once per start: disabling it here ends the wait loop in TestForAudioBook.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        Timer1.Enabled = False

    End Sub

    Private Sub VoiceCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoiceCB.SelectedIndexChanged

        ' The voice token is found by its description, so VoiceCB may leave out some voices.
        Dim tok As SpeechLib.ISpeechObjectToken
        ' The first voice whose description equals the selected text is used; if none matches, the
        ' voice stays as it was.
        For Each tok In objVoice.GetVoices("", "")
            If tok.GetDescription(0) = CStr(Me.VoiceCB.SelectedItem) Then
                objVoice.Voice = tok
                Exit For
            End If
        Next tok

    End Sub

    ''' <summary>
    ''' Adds the 36 SAPI formats in enum order, each shown by its enum name, so FormatCB.Text can
    ''' select a format by name in Load and TestForAudioBook can map SapiFormatID to a size.
    ''' </summary>
    Private Sub AddItemToFmtCB()

        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT8kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT8kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT8kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT8kHz16BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT11kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT11kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT11kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT11kHz16BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT12kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT12kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT12kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT12kHz16BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT16kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT16kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT16kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT16kHz16BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT22kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT22kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT22kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT22kHz16BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT24kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT24kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT24kHz16BitMono))
        ' Standard SAPI 5.1 format
        Me.FormatCB.Items.Add(New SapiFormatListItem(DefaultFmt, SpeechLib.SpeechAudioFormatType.SAFT24kHz16BitStereo))
        ' The 24kHz 16-bit stereo entry just above is added with DefaultFmt as its display text,
        ' which is what Load selects by default.
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT32kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT32kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT32kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT32kHz16BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT44kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT44kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT44kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT44kHz16BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT48kHz8BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT48kHz8BitStereo))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT48kHz16BitMono))
        Me.FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT48kHz16BitStereo))

    End Sub
    ''' <summary>
    ''' Returns base with the bits of flag cleared when cond is 0 and set otherwise; base 5, flag 4
    ''' gives 1 when cleared, and base 1 gives 5 when set.
    ''' </summary>
    Private Function SetOrClearFlag(ByVal cond As Integer, ByVal base As Integer, ByVal flag As Integer) As Integer

        If cond = 0 Then
            SetOrClearFlag = base And Not flag
        Else
            SetOrClearFlag = base Or flag
        End If

    End Function

    ''' <summary>
    ''' Speak stays enabled in every state; Stop is enabled only while speaking.
    ''' </summary>
    Private Sub SetSpeakingState(ByVal bSpeaking As Boolean, _
    ByVal bPaused As Boolean)

        Me.SpeakBtn.Enabled = True
        Me.StopBtn.Enabled = bSpeaking

        m_bSpeaking = bSpeaking
        m_bPaused = bPaused

    End Sub

    ''' <summary>
    ''' The output is looked up by list index, which matches because Load added the outputs in
    ''' GetAudioOutputs order.
    ''' </summary>
    Private Sub AudioOutputCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AudioOutputCB.SelectedIndexChanged

        ' An error here only shows a message; the voice keeps its previous output.
        On Error GoTo ERROR_AOSICH

        ' Set the audio output
        objVoice.AudioOutput = objVoice.GetAudioOutputs("", "").Item(AudioOutputCB.SelectedIndex)

        ' Keep the existing format
        FormatCB_SelectedIndexChanged(Me.FormatCB, New System.EventArgs())
        ' The format is reapplied above because switching output replaces the output stream.
        Exit Sub

ERROR_AOSICH:

        MsgBox("Set audio output error: " & System.Environment.NewLine & Err.Description)

    End Sub

    ''' <summary>
    ''' Applies the selected format to whatever stream the voice currently outputs to, and is also
    ''' called after each output change.
    ''' </summary>
    Private Sub FormatCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FormatCB.SelectedIndexChanged

        On Error GoTo ERROR_FCB

        ' Set the format
        objVoice.AllowAudioOutputFormatChangesOnNextSet = False
        ' Sets the format type on the current output stream; format changes are turned off first
        ' so the voice keeps this format when the stream is reassigned.
        objVoice.AudioOutputStream.Format.Type = CType(FormatCB.Items(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatID
        ' Assigning the stream back to itself makes the voice take on the new format.
        objVoice.AudioOutputStream = objVoice.AudioOutputStream
        Exit Sub

ERROR_FCB:

        MsgBox("Set format error: " & System.Environment.NewLine & Err.Description)

    End Sub

    ''' <summary>
    ''' Speaks the text box as a sample of the current settings; an empty box is filled with a long
    ''' built-in passage first.
    ''' </summary>
    Private Sub SpeakBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpeakBtn.Click

        On Error GoTo ERROR_SAYTHEPHRASE
        If Trim(Me.tbTestText.Text) = "" Then
            Me.tbTestText.Text = "Congratulations, you found the Easter Egg. " & _
            "I will now read a small poem by Kahlil Gibran from his book entitled The Madman. " & _
            "To some, I am sure, this will be very pleasant, to others, not so pleasant but " & _
            "that is the subject for a whole other poem. This poem is called 'God'.  " & _
            "In the ancient days, when the first quiver of speech came to my lips, " & _
            "I ascended the holy mountain and spoke unto God, saying, 'Master, I am thy " & _
            "slave.  " & _
            "Thy hidden will is my law and I shall obey thee for ever more.' " & _
            "But God made no answer, and like a mighty tempest passed away. " & _
            "And after a thousand years I ascended the holy mountain and again " & _
            "spoke unto God, saying, 'Creator, I am thy creation.  " & _
            "Out of clay hast thou fashioned me and to thee I owe mine all.' " & _
            "And God made no answer, but like a thousand swift wings passed away. " & _
            "And after a thousand years I climbed the holy mountain and spoke unto " & _
            "God again, saying, 'Father, I am thy son.  " & _
            "In pity and love thou hast given me birth, and through love and worship " & _
            "I shall inherit thy kingdom.' " & _
            "And God made no answer, and like the mist that veils the distant hills he passed away. " & _
            "And after a thousand years I climbed the sacred mountain and gain spoke unto God, saying, " & _
            "'My God, my aim and my fulfillment; I am thy yesterday and thou are my tomorrow.  " & _
            "I am thy root in the earth and thou art my flower in the sky, " & _
            "and together we grow before the face of the sun.' " & _
            "Then God leaned over me, and in my ears whispered words of sweetness, and even " & _
            "as the sea that enfoldeth a brook that runneth down to her, he enfolded me. " & _
            "And when I descended to the valleys and the plains, God was there also.' "
        End If
        ' When paused and speaking, the Speak call is skipped and only the state below is set.
        If m_bPaused And m_bSpeaking Then
            ' Clear any pause
        Else
            ' Asynchronous with purge, so a second click restarts the sample from the beginning
            ' instead of queueing it.
            objVoice.Speak((Me.tbTestText.Text), m_speakFlags)
        End If

        ' Marks the voice as speaking, which enables the Stop button.
        SetSpeakingState(True, False)
        Exit Sub

' On error the state returns to not speaking, keeping the pause flag as it was.
ERROR_SAYTHEPHRASE:
        MsgBox("Speak Error: " & System.Environment.NewLine & Err.Description)
        SetSpeakingState(False, m_bPaused)

    End Sub

    Private Sub VoiceRateSldr_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoiceRateSldr.Scroll

        ' The slider value goes straight to the voice; Load set the slider from the voice or from
        ' the saved rate.
        objVoice.Rate = CInt(VoiceRateSldr.Value)

    End Sub

    Private Sub VoiceVolumeSldr_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoiceVolumeSldr.Scroll

        ' Same for volume; Load set the slider from the voice or from the saved volume.
        objVoice.Volume = CInt(VoiceVolumeSldr.Value)

    End Sub

End Class
