' Stand-in for the SAPI speech automation library (SpeechLib). SAPI is not to be had here, so this
' stand-in hands the speaking on to Debian's espeak-ng, and to sox for the wave formats and for
' playing on the sound device.

Namespace SpeechLib

    Public Enum SpeechVoiceSpeakFlags
        SVSFlagsAsync = 1
        SVSFPurgeBeforeSpeak = 2
        SVSFIsFilename = 4
        SVSFIsXML = 8
        SVSFIsNotXML = 16
        SVSFPersistXML = 32
        SVSFNLPSpeakPunc = 64
    End Enum

    Public Enum SpeechVoiceEvents
        SVEPhoneme = 64
        SVEViseme = 256
    End Enum

    Public Enum SpeechStreamFileMode
        SSFMCreateForWrite = 3
    End Enum

    Public Enum SpeechAudioFormatType
        SAFT8kHz8BitMono = 4
        SAFT8kHz8BitStereo = 5
        SAFT8kHz16BitMono = 6
        SAFT8kHz16BitStereo = 7
        SAFT11kHz8BitMono = 8
        SAFT11kHz8BitStereo = 9
        SAFT11kHz16BitMono = 10
        SAFT11kHz16BitStereo = 11
        SAFT12kHz8BitMono = 12
        SAFT12kHz8BitStereo = 13
        SAFT12kHz16BitMono = 14
        SAFT12kHz16BitStereo = 15
        SAFT16kHz8BitMono = 16
        SAFT16kHz8BitStereo = 17
        SAFT16kHz16BitMono = 18
        SAFT16kHz16BitStereo = 19
        SAFT22kHz8BitMono = 20
        SAFT22kHz8BitStereo = 21
        SAFT22kHz16BitMono = 22
        SAFT22kHz16BitStereo = 23
        SAFT24kHz8BitMono = 24
        SAFT24kHz8BitStereo = 25
        SAFT24kHz16BitMono = 26
        SAFT24kHz16BitStereo = 27
        SAFT32kHz8BitMono = 28
        SAFT32kHz8BitStereo = 29
        SAFT32kHz16BitMono = 30
        SAFT32kHz16BitStereo = 31
        SAFT44kHz8BitMono = 32
        SAFT44kHz8BitStereo = 33
        SAFT44kHz16BitMono = 34
        SAFT44kHz16BitStereo = 35
        SAFT48kHz8BitMono = 36
        SAFT48kHz8BitStereo = 37
        SAFT48kHz16BitMono = 38
        SAFT48kHz16BitStereo = 39
    End Enum

    Public Class ISpeechObjectToken
        Public ReadOnly Property Id As String
        Friend ReadOnly Description As String

        Friend Sub New(ByVal id As String, ByVal description As String)
            Me.Id = id
            Me.Description = description
        End Sub

        Public Function GetDescription(Optional ByVal Locale As Integer = 0) As String
            Return Description
        End Function
    End Class

    Public Class ISpeechObjectTokens
        Implements IEnumerable
        Private ReadOnly m_tokens As List(Of ISpeechObjectToken)

        Friend Sub New(ByVal tokens As List(Of ISpeechObjectToken))
            m_tokens = tokens
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_tokens.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Integer) As ISpeechObjectToken
            Return m_tokens(Index)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_tokens.GetEnumerator()
        End Function
    End Class

    Public Class SpAudioFormat
        Public Property Type As SpeechAudioFormatType = SpeechAudioFormatType.SAFT22kHz16BitMono

        ' SAPI's layout: from 4 on, nine sample rates each with 8-bit mono, 8-bit stereo,
        ' 16-bit mono and 16-bit stereo.
        Friend ReadOnly Property SampleRate As Integer
            Get
                Return {8000, 11025, 12000, 16000, 22050, 24000, 32000, 44100, 48000}((CInt(Type) - 4) \ 4)
            End Get
        End Property

        Friend ReadOnly Property Bits As Integer
            Get
                Return If(((CInt(Type) - 4) Mod 4) < 2, 8, 16)
            End Get
        End Property

        Friend ReadOnly Property Channels As Integer
            Get
                Return ((CInt(Type) - 4) Mod 2) + 1
            End Get
        End Property

        Friend ReadOnly Property BytesPerSecond As Integer
            Get
                Return SampleRate * Channels * Bits \ 8
            End Get
        End Property
    End Class

    ''' <summary>An audio stream a voice speaks into: the sound device, or a file (SpFileStream).</summary>
    Public Class ISpeechBaseStream
        Public Property Format As New SpAudioFormat
    End Class

    ''' <summary>A wave file. The header is written on Open and its sizes are filled in on Close.</summary>
    Public Class SpFileStream
        Inherits ISpeechBaseStream
        Private m_file As FileStream
        Friend OpenFormat As SpAudioFormat

        ''' <summary>
        ''' FileMode and DoEvents are not read. The file is always created anew for writing, whereas
        ''' SAPI opens an existing file for reading under its other modes.
        ''' </summary>
        Public Sub Open(ByVal FileName As String, Optional ByVal FileMode As SpeechStreamFileMode = 0, Optional ByVal DoEvents As Boolean = False)
            OpenFormat = New SpAudioFormat With {.Type = Format.Type}
            m_file = New FileStream(FileName, IO.FileMode.Create, FileAccess.ReadWrite)
            WriteHeader(0)
        End Sub

        Friend Sub Write(ByVal data As Byte())
            m_file.Write(data, 0, data.Length)
        End Sub

        Public Sub Close()
            If m_file Is Nothing Then Exit Sub
            WriteHeader(CInt(m_file.Length - 44))
            m_file.Close()
            m_file = Nothing
        End Sub

        Private Sub WriteHeader(ByVal dataSize As Integer)
            Dim w As New BinaryWriter(m_file)
            m_file.Position = 0
            w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF"))
            w.Write(36 + dataSize)
            w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16)
            w.Write(CShort(1))
            w.Write(CShort(OpenFormat.Channels))
            w.Write(OpenFormat.SampleRate)
            w.Write(OpenFormat.BytesPerSecond)
            w.Write(CShort(OpenFormat.Channels * OpenFormat.Bits \ 8))
            w.Write(CShort(OpenFormat.Bits))
            w.Write(System.Text.Encoding.ASCII.GetBytes("data"))
            w.Write(dataSize)
            w.Flush()
            m_file.Seek(0, SeekOrigin.End)
        End Sub
    End Class

    ''' <summary>
    ''' A voice. Each Speak becomes a stream on a queue worked by a background thread: espeak-ng
    ''' makes the sound of the text, which goes into an SpFileStream output or, for the sound
    ''' device, is played on it (sox's play) where there is one and timed as if played. Events are
    ''' raised on the thread that made the voice.
    ''' </summary>
    Public Class SpVoice
        Public Event StartStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        Public Event EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        Public Event VoiceChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As ISpeechObjectToken)
        Public Event Word(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        Public Event Sentence(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)

        ' espeak-ng writes 22050 Hz 16-bit mono.
        Private Shared ReadOnly s_espeakFormat As New SpAudioFormat With {.Type = SpeechAudioFormatType.SAFT22kHz16BitMono}
        Private Shared s_voices As List(Of ISpeechObjectToken)
        Private Shared ReadOnly s_outputs As New List(Of ISpeechObjectToken) From {New ISpeechObjectToken("default", "Default sound device")}
        ' There is a sound device when sox's play can play a hundredth of a second of silence on it.
        Private Shared ReadOnly s_soundDevice As Boolean = CanPlay()

        Private ReadOnly m_context As Threading.SynchronizationContext
        Private ReadOnly m_lock As New Object
        Private ReadOnly m_queue As New Queue(Of SpeakItem)
        Private m_working As Boolean
        Private m_generation As Integer
        Private m_streamNumber As Integer
        Private m_paused As Boolean
        ' The espeak-ng making a stream's sound, or the play playing it.
        Private m_process As Diagnostics.Process
        Private m_lastVoice As ISpeechObjectToken
        ' The sentence being played and the number of sentences of the playing stream (-1: none).
        Private m_curSentence As Integer
        Private m_sentenceCount As Integer = -1
        Private m_skipTo As Integer = -1
        Private m_output As ISpeechObjectToken
        Private m_stream As ISpeechBaseStream

        Public Property Rate As Integer
        ''' <summary>
        ''' Volume goes to espeak-ng's -a as it stands. It is not checked against SAPI's 0 to 100
        ''' range, and SAPI rejects values above 100.
        ''' </summary>
        Public Property Volume As Integer = 100
        Public Property Voice As ISpeechObjectToken
        Public Property AudioOutputStream As ISpeechBaseStream
        ''' <summary>
        ''' These three are stored but never read. Every event of this voice is raised whatever
        ''' EventInterests holds, and AlertBoundary and this flag change nothing, unlike SAPI, which
        ''' raises only the events named in EventInterests.
        ''' </summary>
        Public Property AllowAudioOutputFormatChangesOnNextSet As Boolean = True
        Public Property AlertBoundary As SpeechVoiceEvents
        Public Property EventInterests As SpeechVoiceEvents

        Private Class SpeakItem
            Public Text As String
            Public Flags As SpeechVoiceSpeakFlags
            Public Number As Integer
            Public Generation As Integer
            Public Stream As ISpeechBaseStream
        End Class

        ''' <summary>A Word or Sentence event at a time (ms) into the stream.</summary>
        Private Class TimedEvent
            Public Time As Double
            Public IsSentence As Boolean
            Public SentenceIndex As Integer
            Public Position As Integer
            Public Length As Integer
        End Class

        Public Sub New()
            m_context = Threading.SynchronizationContext.Current
            Voice = GetVoices().Item(0)
            AudioOutput = s_outputs(0)
        End Sub

        ''' <summary>Setting an output device also makes it the output stream.</summary>
        Public Property AudioOutput As ISpeechObjectToken
            Get
                Return m_output
            End Get
            Set(ByVal value As ISpeechObjectToken)
                m_output = value
                AudioOutputStream = New ISpeechBaseStream
            End Set
        End Property

        ''' <summary>espeak-ng's voices, the English ones first.</summary>
        Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
            ' RequiredAttributes and OptionalAttributes are ignored here, so every espeak-ng voice
            ' found is given, whereas SAPI filters the tokens by them.
            SyncLock s_outputs
                If s_voices Is Nothing Then
                    s_voices = New List(Of ISpeechObjectToken)
                    For Each listing As String In {RunTool("espeak-ng", "--voices=en"), RunTool("espeak-ng", "--voices")}
                        For Each line As String In listing.Split(ControlChars.Lf)
                            ' Pty Language Age/Gender VoiceName File Other-languages
                            Dim cols As String() = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                            If cols.Length < 5 OrElse cols(0) = "Pty" Then Continue For
                            ' mbrola voices need mbrola, which is not installed; !v/ are variants.
                            If cols(4).StartsWith("mb/") Or cols(4).StartsWith("!v/") Then Continue For
                            If s_voices.Exists(Function(t) t.Id = cols(4)) Then Continue For
                            s_voices.Add(New ISpeechObjectToken(cols(4), cols(3).Replace("_", " ")))
                        Next
                    Next
                End If
                Return New ISpeechObjectTokens(s_voices)
            End SyncLock
        End Function

        Public Function GetAudioOutputs(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
            ' The attributes are ignored here too, so the one default device is always the whole
            ' list.
            Return New ISpeechObjectTokens(s_outputs)
        End Function

        ''' <summary>Queues the text as a new stream and returns its number; empty text only purges.</summary>
        Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = 0) As Integer
            Dim number As Integer = 0
            SyncLock m_lock
                If (Flags And SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) <> 0 Then
                    m_queue.Clear()
                    m_generation += 1
                    EndProcess()
                    Threading.Monitor.PulseAll(m_lock)
                End If
                If Not String.IsNullOrEmpty(Text) Then
                    m_streamNumber += 1
                    number = m_streamNumber
                    m_queue.Enqueue(New SpeakItem With {.Text = Text, .Flags = Flags, .Number = number, .Generation = m_generation, .Stream = AudioOutputStream})
                    If Not m_working Then
                        m_working = True
                        Dim worker As New Threading.Thread(AddressOf Work)
                        worker.IsBackground = True
                        worker.Start()
                    End If
                End If
            End SyncLock
            If number <> 0 And (Flags And SpeechVoiceSpeakFlags.SVSFlagsAsync) = 0 Then WaitUntilDone(-1)
            Return number
        End Function

        Public Sub Pause()
            SyncLock m_lock
                m_paused = True
            End SyncLock
        End Sub

        Public Sub [Resume]()
            SyncLock m_lock
                m_paused = False
                Threading.Monitor.PulseAll(m_lock)
            End SyncLock
        End Sub

        ''' <summary>Moves the playing stream NumItems sentences on (back when negative); gives how many were skipped.</summary>
        Public Function Skip(ByVal Type As String, ByVal NumItems As Integer) As Integer
            ' Type is not read, so any value skips sentences, whereas SAPI accepts only "Sentence"
            ' as the item type.
            SyncLock m_lock
                If m_sentenceCount < 0 Then Return 0
                Dim target As Integer = Math.Max(0, Math.Min(m_sentenceCount, m_curSentence + NumItems))
                m_skipTo = target
                Threading.Monitor.PulseAll(m_lock)
                Return target - m_curSentence
            End SyncLock
        End Function

        ''' <summary>Waits until all queued streams are done; False when the time ran out first.</summary>
        Public Function WaitUntilDone(ByVal msTimeout As Integer) As Boolean
            Dim until As Date = Now.AddMilliseconds(msTimeout)
            SyncLock m_lock
                While m_working
                    If msTimeout < 0 Then
                        Threading.Monitor.Wait(m_lock)
                    Else
                        Dim leftMs As Double = (until - Now).TotalMilliseconds
                        If leftMs <= 0 Then Return False
                        Threading.Monitor.Wait(m_lock, CInt(Math.Ceiling(leftMs)))
                    End If
                End While
            End SyncLock
            Return True
        End Function

        Private Sub Work()
            Do
                Dim item As SpeakItem
                SyncLock m_lock
                    If m_queue.Count = 0 Then
                        m_working = False
                        Threading.Monitor.PulseAll(m_lock)
                        Exit Do
                    End If
                    item = m_queue.Dequeue()
                End SyncLock
                Try
                    SpeakStream(item)
                Catch ex As Exception
                    ' A stream that can't be spoken ends without EndStream rather than taking the
                    ' program down from this thread.
                    Diagnostics.Trace.WriteLine("SpVoice: " & ex.Message)
                End Try
                SyncLock m_lock
                    m_sentenceCount = -1
                End SyncLock
            Loop
        End Sub

        Private Function Purged(ByVal item As SpeakItem) As Boolean
            SyncLock m_lock
                Return item.Generation <> m_generation
            End SyncLock
        End Function

        ''' <summary>Raises an event on the voice's own thread, unless its stream has been purged by then.</summary>
        Private Sub Raise(ByVal item As SpeakItem, ByVal raiseIt As Action)
            If m_context Is Nothing Then
                If Not Purged(item) Then raiseIt()
            Else
                m_context.Post(Sub(state)
                                   If Not Purged(item) Then raiseIt()
                               End Sub, Nothing)
            End If
        End Sub

        Private Sub SpeakStream(ByVal item As SpeakItem)
            Dim given As String = item.Text
            If (item.Flags And SpeechVoiceSpeakFlags.SVSFIsFilename) <> 0 Then given = File.ReadAllText(given)
            ' SVSFPersistXML is not read, so XML state set in one Speak never carries over to
            ' later calls, unlike in SAPI.
            Dim isXml As Boolean = (item.Flags And SpeechVoiceSpeakFlags.SVSFIsXML) <> 0 OrElse
                ((item.Flags And SpeechVoiceSpeakFlags.SVSFIsNotXML) = 0 And given.TrimStart().StartsWith("<"))

            ' Tags are blanked out with spaces so that positions stay those of the text given.
            ' SILENCE tags split the text into pieces with a pause before each.
            Dim blanked As New System.Text.StringBuilder(given)
            Dim pieceStarts As New List(Of Integer) From {0}
            Dim silences As New List(Of Integer) From {0}
            If isXml Then
                For Each tag As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(given, "<[^>]*>")
                    blanked.Remove(tag.Index, tag.Length).Insert(tag.Index, New String(" "c, tag.Length))
                    ' Only silence tags have an effect here. SAPI's other tags, such as rate,
                    ' volume, pitch, voice or bookmark, are blanked out like any other tag and
                    ' change nothing.
                    Dim silence = System.Text.RegularExpressions.Regex.Match(tag.Value, "^<\s*silence\s+msec\s*=\s*[""']?(\d+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    If silence.Success Then
                        pieceStarts.Add(tag.Index)
                        silences.Add(CInt(silence.Groups(1).Value))
                    End If
                Next
            End If
            Dim spoken As String = blanked.ToString()
            pieceStarts.Add(spoken.Length)

            ' Rate -10..10 is a third to three times espeak-ng's 175 words a minute.
            Dim speed As Integer = Math.Max(80, Math.Min(450, CInt(175 * Math.Pow(3, Rate / 10))))
            Dim voiceNow As ISpeechObjectToken = Voice
            Dim args As String = "-v " & voiceNow.Id & " -s " & speed & " -a " & Volume &
                If((item.Flags And SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc) <> 0, " --punct", "")

            ' The sound of each piece, and the time of each word, spread over its piece by length.
            Dim sound As New MemoryStream
            Dim events As New List(Of TimedEvent)
            Dim words = System.Text.RegularExpressions.Regex.Matches(spoken, "[\p{L}\p{N}]+(?:['’\-][\p{L}\p{N}]+)*")
            Dim msPerByte As Double = 1000 / s_espeakFormat.BytesPerSecond
            For p As Integer = 0 To pieceStarts.Count - 2
                Dim silenceBytes As Integer = silences(p) * s_espeakFormat.BytesPerSecond \ 1000
                sound.Write(New Byte(silenceBytes - 1) {}, 0, silenceBytes)
                Dim pieceWords As New List(Of System.Text.RegularExpressions.Match)
                Dim totalWeight As Integer = 0
                For Each w As System.Text.RegularExpressions.Match In words
                    If w.Index >= pieceStarts(p) And w.Index < pieceStarts(p + 1) Then
                        pieceWords.Add(w)
                        totalWeight += w.Length + 1
                    End If
                Next
                If pieceWords.Count = 0 Then Continue For
                Dim pcm As Byte() = Synthesize(item, args, spoken.Substring(pieceStarts(p), pieceStarts(p + 1) - pieceStarts(p)))
                If pcm Is Nothing Then Exit Sub
                Dim pieceStartMs As Double = sound.Length * msPerByte
                sound.Write(pcm, 0, pcm.Length)
                Dim weight As Integer = 0
                For Each w As System.Text.RegularExpressions.Match In pieceWords
                    events.Add(New TimedEvent With {.Time = pieceStartMs + pcm.Length * msPerByte * weight / totalWeight, .Position = w.Index, .Length = w.Length})
                    weight += w.Length + 1
                Next
            Next
            Dim totalMs As Double = sound.Length * msPerByte

            ' A sentence starts at the first word and at the first word after . ! or ?, and runs
            ' to the end of the marks closing it.
            Dim sentences As New List(Of TimedEvent)
            For i As Integer = 0 To events.Count - 1
                If i = 0 OrElse spoken.IndexOfAny(".!?".ToCharArray(), WordEnd(events(i - 1)), events(i).Position - WordEnd(events(i - 1))) >= 0 Then
                    If sentences.Count > 0 Then EndSentence(spoken, sentences(sentences.Count - 1), events(i - 1))
                    sentences.Add(New TimedEvent With {.Time = events(i).Time, .IsSentence = True, .SentenceIndex = sentences.Count, .Position = events(i).Position})
                End If
                events(i).SentenceIndex = sentences.Count - 1
            Next
            If sentences.Count > 0 Then EndSentence(spoken, sentences(sentences.Count - 1), events(events.Count - 1))
            For Each s As TimedEvent In sentences
                events.Insert(events.FindIndex(Function(e) Not e.IsSentence And e.SentenceIndex = s.SentenceIndex), s)
            Next

            ' A file gets the sound in its own format at once; the sound device plays in real time.
            Dim fileOut As SpFileStream = TryCast(item.Stream, SpFileStream)
            Dim bytesPerMs As Double = s_espeakFormat.BytesPerSecond / 1000
            If fileOut IsNot Nothing Then
                fileOut.Write(Convert(sound.ToArray(), fileOut.OpenFormat))
                bytesPerMs = fileOut.OpenFormat.BytesPerSecond / 1000
            End If

            Raise(item, Sub() RaiseEvent StartStream(item.Number, 0D))
            If voiceNow IsNot m_lastVoice Then
                m_lastVoice = voiceNow
                Raise(item, Sub() RaiseEvent VoiceChange(item.Number, 0D, voiceNow))
            End If
            SyncLock m_lock
                m_curSentence = 0
                m_sentenceCount = If(fileOut Is Nothing, sentences.Count, -1)
                m_skipTo = -1
            End SyncLock
            Dim soundBytes As Byte() = sound.ToArray()
            Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            Dim offsetMs As Double = 0
            Dim index As Integer = 0
            Do
                If fileOut Is Nothing Then
                    ' Waits for the event's time, held while paused; a skip moves the clock. The
                    ' sound device plays from the clock's time, stopped by a pause or a skip.
                    SyncLock m_lock
                        Do
                            If item.Generation <> m_generation Then Exit Sub
                            If m_skipTo >= 0 Then
                                Dim target As Integer = m_skipTo
                                index = events.FindIndex(Function(e) e.IsSentence And e.SentenceIndex = target)
                                If index < 0 Then index = events.Count
                                m_curSentence = target
                                m_skipTo = -1
                                offsetMs = If(index < events.Count, events(index).Time, totalMs) - clock.ElapsedMilliseconds
                                EndProcess()
                            End If
                            If m_paused Then
                                clock.Stop()
                                EndProcess()
                                Threading.Monitor.Wait(m_lock)
                                Continue Do
                            End If
                            clock.Start()
                            If s_soundDevice And m_process Is Nothing Then m_process = Play(soundBytes, offsetMs + clock.ElapsedMilliseconds)
                            Dim leftMs As Double = If(index < events.Count, events(index).Time, totalMs) - (offsetMs + clock.ElapsedMilliseconds)
                            If leftMs <= 0 Then Exit Do
                            Threading.Monitor.Wait(m_lock, CInt(Math.Ceiling(leftMs)))
                        Loop
                    End SyncLock
                End If
                If index = events.Count Then Exit Do
                Dim ev As TimedEvent = events(index)
                Dim streamPos As Object = CDec(Math.Round(ev.Time * bytesPerMs))
                If ev.IsSentence Then
                    SyncLock m_lock
                        m_curSentence = ev.SentenceIndex
                    End SyncLock
                    Raise(item, Sub() RaiseEvent Sentence(item.Number, streamPos, ev.Position, ev.Length))
                Else
                    Raise(item, Sub() RaiseEvent Word(item.Number, streamPos, ev.Position, ev.Length))
                End If
                index += 1
            Loop
            Raise(item, Sub() RaiseEvent EndStream(item.Number, CDec(Math.Round(totalMs * bytesPerMs))))
        End Sub

        ''' <summary>Ends the voice's espeak-ng or play, if one runs; under m_lock.</summary>
        Private Sub EndProcess()
            If m_process Is Nothing Then Exit Sub
            Try
                m_process.Kill()
            Catch
            End Try
            m_process = Nothing
        End Sub

        Private Shared Function CanPlay() As Boolean
            Try
                RunTool("play", "-q -n trim 0 0.01")
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>Plays espeak-ng's samples from the time (ms) on, on the sound device.</summary>
        Private Shared Function Play(ByVal pcm As Byte(), ByVal fromMs As Double) As Diagnostics.Process
            Dim psi As New Diagnostics.ProcessStartInfo("play", "-q -t raw -r " & s_espeakFormat.SampleRate & " -e signed-integer -b 16 -c 1 -")
            psi.UseShellExecute = False
            psi.RedirectStandardInput = True
            Dim proc As Diagnostics.Process = Diagnostics.Process.Start(psi)
            Dim at As Integer = Math.Min(pcm.Length, CInt(fromMs * s_espeakFormat.BytesPerSecond / 1000) \ 2 * 2)
            Dim feeder As New Threading.Thread(Sub()
                                                   Try
                                                       proc.StandardInput.BaseStream.Write(pcm, at, pcm.Length - at)
                                                       proc.StandardInput.Close()
                                                   Catch ex As IOException
                                                       ' The player was ended by a pause, skip or purge.
                                                   End Try
                                               End Sub)
            feeder.IsBackground = True
            feeder.Start()
            Return proc
        End Function

        Private Shared Function WordEnd(ByVal w As TimedEvent) As Integer
            Return w.Position + w.Length
        End Function

        ''' <summary>Ends the sentence after its last word and the marks that follow it, such as ." or ?).</summary>
        Private Shared Sub EndSentence(ByVal spoken As String, ByVal sentence As TimedEvent, ByVal lastWord As TimedEvent)
            Dim e As Integer = WordEnd(lastWord)
            While e < spoken.Length AndAlso Not Char.IsWhiteSpace(spoken(e)) AndAlso Not Char.IsLetterOrDigit(spoken(e))
                e += 1
            End While
            sentence.Length = e - sentence.Position
        End Sub

        ''' <summary>Runs espeak-ng on the text; gives its samples, or Nothing when the stream was purged.</summary>
        Private Function Synthesize(ByVal item As SpeakItem, ByVal args As String, ByVal words As String) As Byte()
            Dim wav As String = Path.GetTempFileName()
            Try
                Dim psi As New Diagnostics.ProcessStartInfo("espeak-ng", args & " --stdin -w """ & wav & """")
                psi.UseShellExecute = False
                psi.RedirectStandardInput = True
                Dim proc As Diagnostics.Process
                SyncLock m_lock
                    If item.Generation <> m_generation Then Return Nothing
                    proc = Diagnostics.Process.Start(psi)
                    m_process = proc
                End SyncLock
                Dim utf8 As Byte() = System.Text.Encoding.UTF8.GetBytes(words)
                Try
                    proc.StandardInput.BaseStream.Write(utf8, 0, utf8.Length)
                    proc.StandardInput.Close()
                Catch ex As IOException
                    ' The process was ended by a purge.
                End Try
                proc.WaitForExit()
                SyncLock m_lock
                    m_process = Nothing
                    If item.Generation <> m_generation Then Return Nothing
                End SyncLock
                If proc.ExitCode <> 0 Then Throw New InvalidOperationException("espeak-ng failed with " & args)
                ' The samples follow the "data" chunk's header.
                Dim bytes As Byte() = File.ReadAllBytes(wav)
                Dim at As Integer = 12
                While System.Text.Encoding.ASCII.GetString(bytes, at, 4) <> "data"
                    at += 8 + BitConverter.ToInt32(bytes, at + 4)
                End While
                Dim pcm(bytes.Length - at - 9) As Byte
                Array.Copy(bytes, at + 8, pcm, 0, pcm.Length)
                Return pcm
            Finally
                File.Delete(wav)
            End Try
        End Function

        ''' <summary>Turns espeak-ng's samples into the format, through sox.</summary>
        Private Shared Function Convert(ByVal pcm As Byte(), ByVal fmt As SpAudioFormat) As Byte()
            If fmt.Type = s_espeakFormat.Type Then Return pcm
            Dim rawIn As String = Path.GetTempFileName()
            Dim rawOut As String = Path.GetTempFileName()
            Try
                File.WriteAllBytes(rawIn, pcm)
                RunTool("sox", "-t raw -r " & s_espeakFormat.SampleRate & " -e signed-integer -b 16 -c 1 """ & rawIn & """ -t raw -r " & fmt.SampleRate &
                    If(fmt.Bits = 8, " -e unsigned-integer", " -e signed-integer") & " -b " & fmt.Bits & " -c " & fmt.Channels & " """ & rawOut & """")
                Return File.ReadAllBytes(rawOut)
            Finally
                File.Delete(rawIn)
                File.Delete(rawOut)
            End Try
        End Function

        Private Shared Function RunTool(ByVal tool As String, ByVal args As String) As String
            Dim psi As New Diagnostics.ProcessStartInfo(tool, args)
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
                Dim output As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New InvalidOperationException(tool & " failed with " & args)
                Return output
            End Using
        End Function
    End Class

    Public Class SpVoiceClass
        Inherits SpVoice
    End Class

End Namespace
