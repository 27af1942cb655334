Imports System.Windows.Forms
Imports RetroReader

''' <summary>
''' The speaking forms: the SAPI reader, the Agent reader and the audio-book maker, each on a book
''' of a new library in a temporary folder, reached as a user reaches them (open the book, Enable
''' Speech; Export to audio). The voices are espeak-ng's through the SpeechLib stand-in, in real
''' time, so the pages are short.
''' </summary>
Public Class SpeechTests
    Implements IDisposable

    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "SpeechTests" & Guid.NewGuid().ToString("N"))
    Private WithEvents m_boxCloser As New Timer With {.Interval = 100}
    Private m_boxes As New List(Of String)
    ' A file dialog is answered with Cancel instead of Save.
    Private m_cancelDialog As Boolean
    ' The wave format, rate and volume settings as a fresh install has them, put back when the test ends.
    Private ReadOnly m_sapiFormat As String = DorberexGlobals.pulledSapiFormat
    Private ReadOnly m_sapiRate As String = DorberexGlobals.pulledSapiRate
    Private ReadOnly m_sapiVolume As String = DorberexGlobals.pulledSapiVolume

    ' Pages 0 to 3 are the book's front pages; the reading starts at 4.
    Private ReadOnly m_pages As String() = {"Title", "Blank", "Notice", "Contents",
        "The cat sat down.", "A dog ran by.", "Rain fell all day.", "The end came."}

    Public Sub New()
        DorberexGlobals.sCommonApplicationDataPath = Path.Combine(m_root, "common")
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        Directory.CreateDirectory(DorberexGlobals.sCommonApplicationDataPath & "/RetroReader/Settings")
        Directory.CreateDirectory(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings")
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Libraries")
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Audio")
        DorberexGlobals.strLibraryPath = ""
        DorberexGlobals.blnSharewareOnly = True
        DorberexGlobals.pulledTTSType = "Sapi"
        DorberexGlobals.pulledAutoBookmark = "False"
        DorberexGlobals.FreeSpaceAvailable = Nothing

        Assert.True(DorberexFunctions.OpenDorberexLibrary(False, True, False))
        Dim rs As ADODB.Recordset = DorberexGlobals.rsDorberexLibrary
        rs.AddNew()
        rs.Fields("BookID").Value = 7
        rs.Fields("BookTitle").Value = "Short Days"
        rs.Fields("BookNormalizedTitle").Value = "Short Days"
        rs.Fields("BookFullTitle").Value = "Short Days"
        rs.Fields("BookAuthor").Value = "Ann Lee"
        rs.Fields("BookFullAuthor").Value = "Ann Lee"
        rs.Fields("BookComment").Value = ""
        rs.Fields("BookFontSize").Value = 9
        rs.Fields("BookMarkedAt").Value = 4
        rs.Fields("BookCategory").Value = "1"
        rs.Fields("BookOriginalTextFileLocation").Value = ""
        rs.Fields("BookPageCount").Value = m_pages.Length
        rs.Fields("BookEditedFromOriginal").Value = False
        rs.UpdateBatch()
        Dim pages As New ADODB.Recordset
        pages.Open("SELECT BookID, PageNumber, PageContent FROM PagesTbl", DorberexGlobals.cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        For i As Integer = 0 To m_pages.Length - 1
            pages.AddNew()
            pages.Fields("BookID").Value = 7
            pages.Fields("PageNumber").Value = i
            pages.Fields("PageContent").Value = m_pages(i)
            pages.UpdateBatch()
        Next
        DorberexGlobals.lngCurrentBook_IDAmongViewers = 7
        Assert.True(DorberexFunctions.OpenDorberexLibrary(True, True, False))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_boxCloser.Stop()
        ' Closing a reader ends the program (it runs the library's Exit), so the forms of these
        ' tests are let go without closing; the Agent reader's terminate code, which ends the
        ' program too, is marked as done.
        Dim agent As frmAgentDorberexViewer = RetroReader.My.MyProject.Forms.frmAgentDorberexViewer
        agent.GetType().GetField("blnTerminated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).SetValue(agent, True)
        ' The SAPI reader goes on reading after a Save to wave (its end of stream starts the next box):
        ' it is stopped as its Stop button does, so its voice turns no pages in the next test.
        RetroReader.My.MyProject.Forms.frmSapiDorberexViewer.StopBtnAction()
        RetroReader.My.MyProject.Forms.frmSapiDorberexViewer = Nothing
        RetroReader.My.MyProject.Forms.frmAgentDorberexViewer = Nothing
        RetroReader.My.MyProject.Forms.frmDorberexViewer = Nothing
        RetroReader.My.MyProject.Forms.frmConvertToWave = Nothing
        RetroReader.My.MyProject.Forms.frmDorberexLibrary.Hide()
        DorberexGlobals.cnDorberexLibrary.Close()
        DorberexGlobals.pulledTTSType = "Sapi"
        DorberexGlobals.pulledAutoBookmark = "True"
        DorberexGlobals.pulledSapiFormat = m_sapiFormat
        DorberexGlobals.pulledSapiRate = m_sapiRate
        DorberexGlobals.pulledSapiVolume = m_sapiVolume
        DorberexGlobals.FreeSpaceAvailable = Nothing
        Directory.Delete(m_root, True)
    End Sub

    Private Sub m_boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_boxCloser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A file dialog is answered with its Save button, for the name the test gave it.
            If f.GetType().Name = "DialogForm" Then
                If m_cancelDialog Then f.CancelButton.PerformClick() Else f.AcceptButton.PerformClick()
            End If
            If f.GetType().Name.Contains("MessageBox") Then
                m_boxes.Add(f.Text)
                f.Close()
            End If
        Next
    End Sub

    ' Runs the form's messages until the condition holds or the time is up.
    Private Shared Function PumpUntil(ByVal condition As Func(Of Boolean), ByVal seconds As Integer, Optional ByVal eachTime As Action = Nothing) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Now < until
            Application.DoEvents()
            If eachTime IsNot Nothing Then eachTime()
            If condition() Then Return True
            Threading.Thread.Sleep(5)
        End While
        Return False
    End Function

    ' The library's Open Book, then the viewer's Enable Speech.
    Private Function OpenAndEnableSpeech() As Form
        Dim library As frmDorberexLibrary = RetroReader.My.MyProject.Forms.frmDorberexLibrary
        library.Show()
        library.lstbxBooks.SelectedIndex = 0
        library.cmdOpenBook.PerformClick()
        RetroReader.My.MyProject.Forms.frmDorberexViewer.mnuSpeechEnabler.PerformClick()
        Application.DoEvents()
        If DorberexGlobals.pulledTTSType = "Agent" Then Return RetroReader.My.MyProject.Forms.frmAgentDorberexViewer
        Return RetroReader.My.MyProject.Forms.frmSapiDorberexViewer
    End Function

    <Fact>
    Public Sub SpeakingAPageHighlightsItsWordsAndReadingGoesOnToTheNextPages()
        Dim sapi As frmSapiDorberexViewer = OpenAndEnableSpeech()
        Assert.True(sapi.Visible)
        Assert.StartsWith(vbLf & m_pages(4), sapi.Text1.Text)
        Assert.StartsWith(vbLf & m_pages(5), sapi.Text2.Text)

        ' Each word is selected in its page's box while it is spoken.
        Dim highlighted As New List(Of String)
        sapi.mnuStartReading.PerformClick()
        Assert.True(sapi.StopBtn.Enabled)
        Assert.True(PumpUntil(Function() Not sapi.StopBtn.Enabled, 40,
                              Sub()
                                  Dim w As String = sapi.tbWhichBox.Name & ":" & sapi.tbWhichBox.SelectedText
                                  If sapi.tbWhichBox.SelectionLength > 0 And Not highlighted.Contains(w) Then highlighted.Add(w)
                              End Sub))
        Assert.Equal({"Text1:The", "Text1:cat", "Text1:sat", "Text1:down", "Text2:A", "Text2:dog", "Text2:ran", "Text2:by",
                      "Text1:Rain", "Text1:fell", "Text1:all", "Text1:day", "Text2:The", "Text2:end", "Text2:came"}, highlighted)
        ' The reading went on to the next pair of pages and stopped after the last page.
        Assert.StartsWith(vbLf & m_pages(6), sapi.Text1.Text)
        Assert.StartsWith(vbLf & m_pages(7), sapi.Text2.Text)
        Assert.True(sapi.SpeakBtn.Enabled)
    End Sub

    ' Ctrl+F opens the search box with the last term selected, so typing replaces it; Alt+F is Find Next.
    <Fact>
    Public Sub FindAndFindNextByKeysInTheSpeakingViewer()
        Dim sapi As frmSapiDorberexViewer = OpenAndEnableSpeech()
        Dim keyUp As Action(Of Keys) = Sub(k) GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(sapi, {New KeyEventArgs(k)})
        keyUp(Keys.F Or Keys.Control)
        sapi.tbToSearchFor.SelectedText = "cat"
        sapi.cmdAssignSearchText_Okay.PerformClick()
        ' The only hit is on the pages shown; Find Next goes round to it.
        keyUp(Keys.F Or Keys.Alt)
        Assert.Equal(4, CInt(DorberexGlobals.rsLocationOfText.Fields("PageNumber").Value))

        keyUp(Keys.F Or Keys.Control)
        sapi.tbToSearchFor.SelectedText = "dog"
        sapi.cmdAssignSearchText_Okay.PerformClick()
        Assert.Equal("dog", sapi.Text2.SelectedText)
    End Sub

    ' On a fresh install: the format is the one Program Settings saves untouched.
    <Fact>
    Public Sub SaveToWaveWritesBothPagesAsSoundAndNothingWhenCancelled()
        Dim sapi As frmSapiDorberexViewer = OpenAndEnableSpeech()
        Dim wav As String = Path.Combine(m_root, "pages.wav")
        sapi.ComDlgSave.FileName = wav
        m_boxCloser.Start()
        sapi.mnuFileSaveToWave.PerformClick()
        m_boxCloser.Stop()

        Assert.Equal({"File Saved"}, m_boxes)
        AssertSpokenWave(wav, 22050, 1)

        ' A second Save as WAV whose dialog is cancelled writes nothing, not even to the first
        ' save's name. The reader goes on reading after a save (see Dispose); the user stops it.
        sapi.mnuStopReading.PerformClick()
        File.Delete(wav)
        m_cancelDialog = True
        m_boxCloser.Start()
        sapi.mnuFileSaveToWave.PerformClick()
        m_boxCloser.Stop()
        Assert.Equal({"File Saved"}, m_boxes)
        Assert.False(File.Exists(wav))
    End Sub

    ' After Stop there is no voice until the next speak: the rate and volume moved meanwhile are
    ' saved, and the next Start Reading speaks with them.
    <Fact>
    Public Sub RateAndVolumeMovedAfterStopAreTakenByTheNextSpeak()
        Dim sapi As frmSapiDorberexViewer = OpenAndEnableSpeech()
        sapi.mnuStartReading.PerformClick()
        sapi.mnuStopReading.PerformClick()
        Dim scroll As Action(Of TrackBar, Integer) = Sub(bar, value)
                                                         bar.Value = value
                                                         GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(bar, {EventArgs.Empty})
                                                     End Sub
        scroll(sapi.VoiceRateSldr, 3)
        scroll(sapi.VoiceVolumeSldr, 60)
        Assert.Equal("3", DorberexGlobals.pulledSapiRate)
        Assert.Equal("60", DorberexGlobals.pulledSapiVolume)

        sapi.mnuStartReading.PerformClick()
        Assert.True(sapi.StopBtn.Enabled)
        Assert.Equal(3, sapi.Voice.Rate)
        Assert.Equal(60, sapi.Voice.Volume)
    End Sub

    ' A 16-bit WAV file of the rate and channels given holding at least a second of sound.
    Private Shared Sub AssertSpokenWave(ByVal wav As String, ByVal rate As Integer, ByVal channels As Short)
        Dim bytes As Byte() = File.ReadAllBytes(wav)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Assert.Equal(channels, BitConverter.ToInt16(bytes, 22))
        Assert.Equal(rate, BitConverter.ToInt32(bytes, 24))
        Assert.Equal(16, BitConverter.ToInt16(bytes, 34))
        Assert.InRange(bytes.Length - 44, rate * 2 * channels, Integer.MaxValue)
        Dim loud As Integer = 0
        For i As Integer = 44 To bytes.Length - 2 Step 2
            loud = Math.Max(loud, Math.Abs(CInt(BitConverter.ToInt16(bytes, i))))
        Next
        Assert.InRange(loud, 3000, 32768)
    End Sub

    <Fact>
    Public Sub TheAgentReadsAPageAndGoesOnToTheNext()
        DorberexGlobals.pulledTTSType = "Agent"
        Dim agent As frmAgentDorberexViewer = OpenAndEnableSpeech()
        Assert.Contains(m_pages(4), agent.Text1.Text)

        ' The reading runs within the click, page by page; the pages it is on are noted meanwhile.
        Dim seen As New List(Of Short)
        Dim watch As New Timer With {.Interval = 20}
        AddHandler watch.Tick, Sub()
                                   If seen.Count = 0 OrElse seen.Last() <> DorberexGlobals.nCurrentPage Then seen.Add(DorberexGlobals.nCurrentPage)
                               End Sub
        watch.Start()
        agent.mnuStartStopReading.PerformClick()
        watch.Stop()

        Assert.Equal(New Short() {4, 5, 6, 7}, seen)
        Assert.Contains(m_pages(6), agent.Text1.Text)
        Assert.Contains(m_pages(7), agent.Text2.Text)
        ' After the last page the reading stops by itself.
        Assert.Equal("Start Reading", agent.mnuStartStopReading.Text)
    End Sub

    ' From the last spread (>|) each < draws the spread before it; the book gets a third spread.
    <Fact>
    Public Sub TheAgentReaderTurnsBackFromTheLastSpreadOneSpreadAtATime()
        Dim pages As New ADODB.Recordset
        pages.Open("SELECT BookID, PageNumber, PageContent FROM PagesTbl", DorberexGlobals.cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        For Each n As Integer In {8, 9}
            pages.AddNew()
            pages.Fields("BookID").Value = 7
            pages.Fields("PageNumber").Value = n
            pages.Fields("PageContent").Value = "Night " & n & " came."
            pages.UpdateBatch()
        Next
        DorberexGlobals.pulledTTSType = "Agent"
        Dim agent As frmAgentDorberexViewer = OpenAndEnableSpeech()

        agent.cmdNav_RightWall.PerformClick()
        Assert.Contains("Night 8 came.", agent.Text1.Text)
        agent.cmdNav_Left.PerformClick()
        Assert.Contains(m_pages(6), agent.Text1.Text)
        agent.cmdNav_Left.PerformClick()
        Assert.Contains(m_pages(4), agent.Text1.Text)
    End Sub

    ' The library's Export to audio, steps one and two of the wizard (with the format given, if
    ' any), then step three's Save with the name it proposes; GetDisk reads the drives' free space.
    Private Function ConvertToWave(Optional ByVal format As String = "") As frmConvertToWave
        Dim library As frmDorberexLibrary = RetroReader.My.MyProject.Forms.frmDorberexLibrary
        library.Show()
        m_boxCloser.Start()
        library.mnuAudioBook.PerformClick()
        Dim wave As frmConvertToWave = RetroReader.My.MyProject.Forms.frmConvertToWave
        Assert.Equal("Short Days_by_Ann Lee", wave.lstbxCreateAnAudioBook.Text)
        wave._cmdCreateAnAudioBook_0.PerformClick()
        If format <> "" Then wave.FormatCB.Text = format
        wave._cmdCreateAnAudioBook_2.PerformClick()
        Assert.True(wave.fraStepThree.Visible)
        wave.cmdFileSaveToWave.PerformClick()
        m_boxCloser.Stop()
        Return wave
    End Function

    <Fact>
    Public Sub TheTrialSplitsTheBookIntoTracksAndWritesTheFirst()
        Dim wave As frmConvertToWave = ConvertToWave()
        Assert.Equal({"Audio Book Created"}, m_boxes)
        Assert.False(wave.Visible)

        ' The book's text pages make one CD chunk, cut into five tracks.
        Dim cn As New ADODB.Connection
        cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DorberexGlobals.sAppPath & "\bin\Audio.rrs;Mode=Read")
        Dim chunks As ADODB.Recordset = cn.Execute("SELECT CD_Chunk_Ordinal, CD_Chunk_Content FROM THECDCHUNKSTBL")
        Assert.Equal(1, chunks.RecordCount)
        Assert.Equal(String.Join(" ", m_pages.Skip(4)), chunks.Fields("CD_Chunk_Content").Value)
        ' Each track ends at the best break in the last tenth of its window of a fifth of the chunk.
        Dim tracks As ADODB.Recordset = cn.Execute("SELECT CD_Ordinal, CD_Track, Track_Cont FROM THETRACKSTBL ORDER BY CD_Ordinal, CD_Track")
        Dim cut As New List(Of String)
        Do While Not tracks.EOF
            cut.Add(tracks.Fields("CD_Ordinal").Value & "." & tracks.Fields("CD_Track").Value & " " & tracks.Fields("Track_Cont").Value)
            tracks.MoveNext()
        Loop
        cn.Close()
        Assert.Equal({"1.1 The cat sat ", "1.2 down. A dog ", "1.3 ran by. Rain ", "1.4 fell all day.", "1.5  The end came."}, cut)

        ' The trial writes the first track only, with the spoken title before it.
        Dim folder As String = DorberexGlobals.sUserDocPath & "/My eBooks/Audio/ShortDays_by_AnnLee"
        Assert.Equal({folder & "/CD01_1_ShortDays_by_AnnLee.wav"}, Directory.GetFiles(folder))
        AssertSpokenWave(folder & "/CD01_1_ShortDays_by_AnnLee.wav", 22050, 1)
    End Sub

    <Fact>
    Public Sub ALongBookIsSplitIntoCDChunksToItsLastWord()
        ' About 140,000 characters: a little over two chunks of 65,000.
        Dim pages As New ADODB.Recordset
        pages.Open("SELECT BookID, PageNumber, PageContent FROM PagesTbl WHERE BookID=7 AND PageNumber=5", DorberexGlobals.cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        pages.Fields("PageContent").Value = String.Concat(Enumerable.Repeat("A dog ran by. ", 10000))
        pages.UpdateBatch()
        ConvertToWave()
        Assert.Equal({"Audio Book Created"}, m_boxes)

        Dim cn As New ADODB.Connection
        cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DorberexGlobals.sAppPath & "\bin\Audio.rrs;Mode=Read")
        Dim chunks As ADODB.Recordset = cn.Execute("SELECT CD_Chunk_Content FROM THECDCHUNKSTBL ORDER BY CD_Chunk_Ordinal")
        Assert.Equal(3, chunks.RecordCount)
        chunks.MoveLast()
        Assert.EndsWith("Rain fell all day. The end came.", CStr(chunks.Fields("CD_Chunk_Content").Value))
        cn.Close()
    End Sub

    <Fact>
    Public Sub CancellingTheSaveDialogWritesNoAudioBook()
        m_cancelDialog = True
        Dim wave As frmConvertToWave = ConvertToWave()
        Assert.Empty(m_boxes)
        Assert.True(wave.Visible)
        Assert.False(Directory.Exists(DorberexGlobals.sUserDocPath & "/My eBooks/Audio/ShortDays_by_AnnLee"))
    End Sub

    <Fact>
    Public Sub TooLittleFreeSpaceCancelsTheAudioBook()
        ' The estimate is 250 MB and 12904 bytes a character in this format, and another 250 MB
        ' must stay free: the last page is made as long as the drive's free space allows for.
        Dim pages As New ADODB.Recordset
        pages.Open("SELECT BookID, PageNumber, PageContent FROM PagesTbl WHERE BookID=7 AND PageNumber=7", DorberexGlobals.cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        pages.Fields("PageContent").Value = New String("a"c, CInt(New DriveInfo("/").AvailableFreeSpace \ 12904))
        pages.UpdateBatch()
        Dim wave As frmConvertToWave = ConvertToWave("SAFT48kHz16BitStereo")
        Assert.Equal(1, m_boxes.Count)
        Assert.True(wave.Visible)
        Assert.False(Directory.Exists(DorberexGlobals.sUserDocPath & "/My eBooks/Audio/ShortDays_by_AnnLee"))
    End Sub
End Class
