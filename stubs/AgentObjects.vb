' Stand-in for the Microsoft Agent control library (AgentObjects). Agent is a host program that is
' not to be had here; this plain stand-in takes a character's file (it must exist; nothing of it is
' read, and bin\MitchCharacter.acs is a blank placeholder), keeps whether the character is shown
' with the Show and Hide events, but draws no character, and speaks through the SpeechLib stand-in
' (espeak-ng), completing each request so the callers run on.

Namespace AgentObjects

    ''' <summary>A queued request: Status 0 complete, 1 failed or stopped, 4 in progress.</summary>
    Public Class IAgentCtlRequest
        Public Property Status As Integer
    End Class

    Public Class IAgentCtlBalloonEx
        Public Property FontName As String
        Public Property FontSize As Integer
        Public Property Style As Integer
    End Class

    Public Class IAgentCtlCommandsEx
        Private ReadOnly m_names As New List(Of String)

        Public Property Caption As String

        Public Sub Add(ByVal Name As String, Optional ByVal Caption As Object = Nothing, Optional ByVal VoiceGrammar As Object = Nothing)
            m_names.Add(Name)
        End Sub

        Public Sub RemoveAll()
            m_names.Clear()
        End Sub
    End Class

    Public Class IAgentCtlCharacterEx
        ' Cause given with Show and Hide when the program called them.
        Private Const ProgramCause As Short = 3

        Private ReadOnly m_agent As Agent
        Private ReadOnly m_id As String
        Private m_voice As SpeechLib.SpVoice
        Private ReadOnly m_speaking As New Dictionary(Of Integer, IAgentCtlRequest)
        Private ReadOnly m_pauses As New Dictionary(Of Integer, Integer)

        Public Property Visible As Boolean
        Public Property Top As Integer
        Public Property Left As Integer
        Public Property Width As Integer = 128
        Public Property Height As Integer = 128
        Public Property IdleOn As Boolean = True
        Public Property LanguageID As Integer
        Public Property TTSModeID As String
        Public ReadOnly Property Balloon As New IAgentCtlBalloonEx
        Public ReadOnly Property Commands As New IAgentCtlCommandsEx

        Friend Sub New(ByVal agent As Agent, ByVal id As String)
            m_agent = agent
            m_id = id
        End Sub

        Public Function Show(Optional ByVal Fast As Object = Nothing) As IAgentCtlRequest
            If Not Visible Then
                Visible = True
                m_agent.RaiseShowHide(True, m_id, ProgramCause)
            End If
            Return New IAgentCtlRequest
        End Function

        Public Function Hide(Optional ByVal Fast As Object = Nothing) As IAgentCtlRequest
            If Visible Then
                Visible = False
                m_agent.RaiseShowHide(False, m_id, ProgramCause)
            End If
            Return New IAgentCtlRequest
        End Function

        ''' <summary>The character file holds no animations here, so playing one completes at once.</summary>
        Public Function Play(ByVal Animation As String) As IAgentCtlRequest
            Return New IAgentCtlRequest
        End Function

        Public Function MoveTo(ByVal x As Short, ByVal y As Short, Optional ByVal Speed As Object = Nothing) As IAgentCtlRequest
            Left = x
            Top = y
            Return New IAgentCtlRequest
        End Function

        ''' <summary>
        ''' Speaks the text without its tags: \Spd=n\ sets the words a minute and \Pau=n\ adds a
        ''' pause of n ms after it; other tags such as \Pit=n\ are dropped. The request completes
        ''' when the speech and pause are over.
        ''' </summary>
        Public Function Speak(Optional ByVal Text As Object = Nothing, Optional ByVal Url As Object = Nothing) As IAgentCtlRequest
            Dim request As New IAgentCtlRequest With {.Status = 4}
            Dim words As String = CStr(Text)
            Dim pauseMs As Integer = 0
            For Each tag As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(words, "\\(\w+)(?:=([^\\]*))?\\")
                If tag.Groups(1).Value.ToLower() = "pau" Then pauseMs += CInt(Val(tag.Groups(2).Value))
                If tag.Groups(1).Value.ToLower() = "spd" Then SpeechVoice.Rate = SpeedToRate(Val(tag.Groups(2).Value))
            Next
            words = System.Text.RegularExpressions.Regex.Replace(words, "\\(\w+)(?:=([^\\]*))?\\", " ")
            If words.Trim() = "" Then
                CompleteAfter(request, pauseMs)
                Return request
            End If
            SyncLock m_speaking
                Dim number As Integer = SpeechVoice.Speak(words, SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechLib.SpeechVoiceSpeakFlags.SVSFIsNotXML)
                m_speaking(number) = request
                m_pauses(number) = pauseMs
            End SyncLock
            Return request
        End Function

        Public Sub [Stop](Optional ByVal Request As Object = Nothing)
            StopAll()
        End Sub

        ''' <summary>Ends all speaking; the requests not done are marked stopped (1).</summary>
        Public Sub StopAll(Optional ByVal Types As Object = Nothing)
            If m_voice Is Nothing Then Exit Sub
            m_voice.Speak(Nothing, SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
            SyncLock m_speaking
                For Each request As IAgentCtlRequest In m_speaking.Values
                    request.Status = 1
                Next
                m_speaking.Clear()
                m_pauses.Clear()
            End SyncLock
        End Sub

        Private ReadOnly Property SpeechVoice As SpeechLib.SpVoice
            Get
                If m_voice Is Nothing Then
                    m_voice = New SpeechLib.SpVoice
                    AddHandler m_voice.EndStream, AddressOf Voice_EndStream
                End If
                Return m_voice
            End Get
        End Property

        Private Sub Voice_EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
            Dim request As IAgentCtlRequest = Nothing
            Dim pauseMs As Integer
            SyncLock m_speaking
                If Not m_speaking.TryGetValue(StreamNumber, request) Then Exit Sub
                pauseMs = m_pauses(StreamNumber)
                m_speaking.Remove(StreamNumber)
                m_pauses.Remove(StreamNumber)
            End SyncLock
            CompleteAfter(request, pauseMs)
        End Sub

        Private Shared Sub CompleteAfter(ByVal request As IAgentCtlRequest, ByVal pauseMs As Integer)
            If pauseMs <= 0 Then
                request.Status = 0
            Else
                Threading.Tasks.Task.Delay(pauseMs).ContinueWith(Sub(t) If request.Status = 4 Then request.Status = 0)
            End If
        End Sub

        ''' <summary>SAPI rate -10..10 for words a minute, 175 being rate 0 and each 10 steps three times as fast.</summary>
        Private Shared Function SpeedToRate(ByVal wordsPerMinute As Double) As Integer
            If wordsPerMinute <= 0 Then Return 0
            Return CInt(Math.Max(-10, Math.Min(10, Math.Round(10 * Math.Log(wordsPerMinute / 175) / Math.Log(3)))))
        End Function
    End Class

    Public Class IAgentCtlCharacters
        Private ReadOnly m_agent As Agent
        Private ReadOnly m_loaded As New Dictionary(Of String, IAgentCtlCharacterEx)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal agent As Agent)
            m_agent = agent
        End Sub

        Default Public ReadOnly Property Item(ByVal CharacterID As String) As IAgentCtlCharacterEx
            Get
                Return m_loaded(CharacterID)
            End Get
        End Property

        ''' <summary>Takes a character from its file, which must exist; nothing of it is read.</summary>
        Public Function Load(ByVal CharacterID As String, Optional ByVal LoadKey As Object = Nothing) As IAgentCtlRequest
            If Not File.Exists(CStr(LoadKey)) Then Throw New FileNotFoundException("Character file not found.", CStr(LoadKey))
            m_loaded(CharacterID) = New IAgentCtlCharacterEx(m_agent, CharacterID)
            Return New IAgentCtlRequest
        End Function

        Public Sub Unload(ByVal CharacterID As String)
            Dim character As IAgentCtlCharacterEx = Nothing
            If m_loaded.TryGetValue(CharacterID, character) Then
                character.StopAll()
                m_loaded.Remove(CharacterID)
            End If
        End Sub
    End Class

    Public Class IAgentCtlPropertySheet
        Public Property Visible As Boolean
    End Class

    ''' <summary>The Agent control. Its events come on the thread that made it, as window messages would.</summary>
    Public Class Agent
        Public Event Command(ByVal UserInput As Object)
        Public Event Show(ByVal CharacterID As String, ByVal Cause As Short)
        Public Event Hide(ByVal CharacterID As String, ByVal Cause As Short)

        Private ReadOnly m_context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current

        Public ReadOnly Property Characters As IAgentCtlCharacters
        Public ReadOnly Property PropertySheet As New IAgentCtlPropertySheet

        Public Sub New()
            Characters = New IAgentCtlCharacters(Me)
        End Sub

        Friend Sub RaiseShowHide(ByVal shown As Boolean, ByVal id As String, ByVal cause As Short)
            Dim raiseIt As Threading.SendOrPostCallback = Sub(state)
                                                              If shown Then
                                                                  RaiseEvent Show(id, cause)
                                                              Else
                                                                  RaiseEvent Hide(id, cause)
                                                              End If
                                                          End Sub
            If m_context Is Nothing Then
                raiseIt(Nothing)
            Else
                m_context.Post(raiseIt, Nothing)
            End If
        End Sub
    End Class

    Public Class AgentClass
        Inherits Agent
    End Class

End Namespace
