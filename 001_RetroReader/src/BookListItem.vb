''' <summary>
''' Holds one book's identifier and display strings for a list, and turns them into a single line of
''' text through ToString. Both constructors assign through the properties. The shorter one leaves
''' Categories and OriginalSource empty. Neither sets Title, FullTitle, FullAuthor or
''' AuthorLastName, which stay empty until a caller sets them. DisplayOption is zero by default and
''' chooses the text layout, and every layout turns each doubled apostrophe in NormalizedTitle back
''' into one.
''' </summary>
Public Class BookListItem
    Private m_bookid As Integer
    Private m_title As String = ""
    Private m_normalizedtitle As String = ""
    Private m_fulltitle As String = ""
    Private m_author As String = ""
    Private m_fullauthor As String = ""
    Private m_authorlastname As String = ""
    Private m_categories As String = ""
    Private m_originalsource As String = ""
    ''' <summary>
    ''' Read only by ToString: 0, or any value without its own case, gives title-first text, while 1
    ''' and 3 give author-first text.
    ''' </summary>
    Private m_displayoption As Short = 0

    Public Sub New(ByVal bookid As Integer, ByVal normalizedtitle As String, ByVal author As String)
        Me.BookID = bookid
        Me.NormalizedTitle = normalizedtitle
        Me.Author = author
    End Sub
    Public Sub New(ByVal bookid As Integer, ByVal normalizedtitle As String, ByVal author As String, ByVal categories As String, ByVal originalsource As String)
        Me.BookID = bookid
        Me.NormalizedTitle = normalizedtitle
        Me.Author = author
        Me.Categories = categories
        Me.OriginalSource = originalsource
    End Sub
    ''' <summary>
    ''' NormalizedTitle must not be Nothing, because Replace is called on it, but a Nothing author
    ''' concatenates as empty text. Example: with NormalizedTitle Tom''s Trip and Author A. Writer,
    ''' option 0 gives Tom's Trip by A. Writer, and option 1 with AuthorLastName still empty gives "
    ''' - Tom's Trip" with a leading space.
    ''' </summary>
    Overrides Function ToString() As String
        Select Case Me.DisplayOption
            Case 0
                Return Me.NormalizedTitle.Replace("''", "'") & " by " & Me.Author
            Case 1
                Return Me.AuthorLastName & " - " & Me.NormalizedTitle.Replace("''", "'")
            ' No case handles 2, so it falls to Case Else and reads the same as option 0.
            Case 3
                Return Me.Author & " - " & Me.NormalizedTitle.Replace("''", "'")
            Case Else
                Return Me.NormalizedTitle.Replace("''", "'") & " by " & Me.Author
        End Select

    End Function

    Property BookID() As Integer
        Get
            Return m_bookid
        End Get
        Set(ByVal Value As Integer)
            m_bookid = Value
        End Set
    End Property
    Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal Value As String)
            m_title = Value
        End Set
    End Property
    Property NormalizedTitle() As String
        Get
            Return m_normalizedtitle
        End Get
        Set(ByVal Value As String)
            m_normalizedtitle = Value
        End Set
    End Property
    Property FullTitle() As String
        Get
            Return m_fulltitle
        End Get
        Set(ByVal Value As String)
            m_fulltitle = Value
        End Set
    End Property
    Property Author() As String
        Get
            Return m_author
        End Get
        Set(ByVal Value As String)
            m_author = Value
        End Set
    End Property
    Property FullAuthor() As String
        Get
            Return m_fullauthor
        End Get
        Set(ByVal Value As String)
            m_fullauthor = Value
        End Set
    End Property
    Property AuthorLastName() As String
        Get
            Return m_authorlastname
        End Get
        Set(ByVal Value As String)
            m_authorlastname = Value
        End Set
    End Property
    Property Categories() As String
        Get
            Return m_categories
        End Get
        Set(ByVal Value As String)
            m_categories = Value
        End Set
    End Property
    Property OriginalSource() As String
        Get
            Return m_originalsource
        End Get
        Set(ByVal Value As String)
            m_originalsource = Value
        End Set
    End Property
    Property DisplayOption() As Short
        Get
            Return m_displayoption
        End Get
        Set(ByVal Value As Short)
            m_displayoption = Value
        End Set
    End Property
End Class
