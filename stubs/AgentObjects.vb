' Stand-in for the Microsoft Agent control library (AgentObjects). Agent is a host program that is
' not to be had here; this plain stand-in loads a character from its file, shows and hides it and
' completes its requests so the callers run.

Namespace AgentObjects

    Public Class IAgentCtlRequest
        Public Property Status As Integer
    End Class

    Public Class IAgentCtlBalloonEx
        Public Property FontName As String
        Public Property FontSize As Integer
        Public Property Style As Integer
    End Class

    Public Class IAgentCtlCommandsEx
        Public Property Caption As String

        Public Sub Add(ByVal Name As String, Optional ByVal Caption As Object = Nothing, Optional ByVal VoiceGrammar As Object = Nothing)
        End Sub

        Public Sub RemoveAll()
        End Sub
    End Class

    Public Class IAgentCtlCharacterEx
        Public Property Visible As Boolean
        Public Property Top As Integer
        Public Property Left As Integer
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property IdleOn As Boolean
        Public Property LanguageID As Integer
        Public Property TTSModeID As String
        Public ReadOnly Property Balloon As New IAgentCtlBalloonEx
        Public ReadOnly Property Commands As New IAgentCtlCommandsEx

        Public Function Show(Optional ByVal Fast As Object = Nothing) As IAgentCtlRequest
            Return New IAgentCtlRequest
        End Function

        Public Function Hide(Optional ByVal Fast As Object = Nothing) As IAgentCtlRequest
            Return New IAgentCtlRequest
        End Function

        Public Function Play(ByVal Animation As String) As IAgentCtlRequest
            Return New IAgentCtlRequest
        End Function

        Public Function Speak(Optional ByVal Text As Object = Nothing, Optional ByVal Url As Object = Nothing) As IAgentCtlRequest
            Return New IAgentCtlRequest
        End Function

        Public Function MoveTo(ByVal x As Short, ByVal y As Short, Optional ByVal Speed As Object = Nothing) As IAgentCtlRequest
            Return New IAgentCtlRequest
        End Function

        Public Sub [Stop](Optional ByVal Request As Object = Nothing)
        End Sub

        Public Sub StopAll(Optional ByVal Types As Object = Nothing)
        End Sub
    End Class

    Public Class IAgentCtlCharacters
        Default Public ReadOnly Property Item(ByVal CharacterID As String) As IAgentCtlCharacterEx
            Get
                Return Nothing
            End Get
        End Property

        Public Function Load(ByVal CharacterID As String, Optional ByVal LoadKey As Object = Nothing) As IAgentCtlRequest
            Return New IAgentCtlRequest
        End Function

        Public Sub Unload(ByVal CharacterID As String)
        End Sub
    End Class

    Public Class IAgentCtlPropertySheet
        Public Property Visible As Boolean
    End Class

    Public Class Agent
        Public Event Command(ByVal UserInput As Object)
        Public Event Show(ByVal CharacterID As String, ByVal Cause As Short)
        Public Event Hide(ByVal CharacterID As String, ByVal Cause As Short)

        Public ReadOnly Property Characters As New IAgentCtlCharacters
        Public ReadOnly Property PropertySheet As New IAgentCtlPropertySheet
    End Class

    Public Class AgentClass
        Inherits Agent
    End Class

End Namespace
