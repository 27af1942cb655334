''' <summary>
''' Pairs a chapter number with its name and shows only the name as the object's text.
''' </summary>
Public Class ChapterListItem
    Private m_chapterid As Integer
    Private m_chaptername As String
    Public Sub New(ByVal chapterid As Integer, ByVal chaptername As String)
        Me.ChapterID = chapterid
        Me.ChapterName = chaptername
    End Sub
    ''' <summary>
    ''' Returns ChapterName as given, Nothing included. The number stays hidden, and callers read it
    ''' back from ChapterID.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.ChapterName
    End Function
    Property ChapterID() As Integer
        Get
            Return m_chapterid
        End Get
        Set(ByVal Value As Integer)
            m_chapterid = Value
        End Set
    End Property

    Property ChapterName() As String
        Get
            Return m_chaptername
        End Get
        Set(ByVal Value As String)
            m_chaptername = Value
        End Set
    End Property
End Class
