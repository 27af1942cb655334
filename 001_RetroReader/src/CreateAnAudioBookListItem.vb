''' <summary>
''' Pairs a numeric identifier with a name and shows only the name as its text form.
''' </summary>
Public Class CreateAnAudioBookListItem
    Private m_caabid As Integer
    Private m_caabname As String
    Public Sub New(ByVal caabid As Integer, ByVal caabname As String)
        Me.CaabID = caabid
        Me.CaabName = caabname
    End Sub
    Public Overrides Function ToString() As String
        ' caabName here resolves to the CaabName property, because Visual Basic names are not case
        ' sensitive, so the result is the name as last set.
        Return Me.caabName
    End Function

    Property CaabID() As Integer
        Get
            Return m_caabid
        End Get
        Set(ByVal Value As Integer)
            m_caabid = Value
        End Set
    End Property

    Property CaabName() As String
        Get
            Return m_caabname
        End Get
        Set(ByVal Value As String)
            m_caabname = Value
        End Set
    End Property
End Class
