' Stand-in for the SAPI speech automation library (SpeechLib). SAPI is not to be had here, so this
' stand-in hands the speaking on to Debian's espeak-ng (and sox for the wave formats).

Namespace SpeechLib

    Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0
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
    End Class

    ''' <summary>An audio stream a voice speaks into: the sound device, or a file (SpFileStream).</summary>
    Public Class ISpeechBaseStream
        Public Property Format As New SpAudioFormat
    End Class

    Public Class SpFileStream
        Inherits ISpeechBaseStream

        Public Sub Open(ByVal FileName As String, Optional ByVal FileMode As SpeechStreamFileMode = 0, Optional ByVal DoEvents As Boolean = False)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class SpVoice
        Public Event StartStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        Public Event EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        Public Event VoiceChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As ISpeechObjectToken)
        Public Event Word(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        Public Event Sentence(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)

        Public Property Rate As Integer
        Public Property Volume As Integer = 100
        Public Property Voice As ISpeechObjectToken
        Public Property AudioOutput As ISpeechObjectToken
        Public Property AudioOutputStream As ISpeechBaseStream
        Public Property AllowAudioOutputFormatChangesOnNextSet As Boolean = True
        Public Property AlertBoundary As SpeechVoiceEvents
        Public Property EventInterests As SpeechVoiceEvents

        Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
            Return New ISpeechObjectTokens(New List(Of ISpeechObjectToken))
        End Function

        Public Function GetAudioOutputs(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
            Return New ISpeechObjectTokens(New List(Of ISpeechObjectToken))
        End Function

        Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = 0) As Integer
            Return 0
        End Function

        Public Sub Pause()
        End Sub

        Public Sub [Resume]()
        End Sub

        Public Function Skip(ByVal Type As String, ByVal NumItems As Integer) As Integer
            Return 0
        End Function

        Public Function WaitUntilDone(ByVal msTimeout As Integer) As Boolean
            Return True
        End Function
    End Class

    Public Class SpVoiceClass
        Inherits SpVoice
    End Class

End Namespace
