''' <summary>
''' Holds a book's descriptive and publishing details as plain text fields that callers fill in and
''' read back one at a time. Every field starts as empty text, and Clear sets all of them back to
''' empty text, so a cleared instance matches a new one and can be reused for the next book. No
''' property checks, trims or derives anything. Each getter returns exactly what its setter last
''' stored, and no field is computed from another.
''' </summary>
Public Class MetaObject
    ''' <summary>
    ''' Fields start as empty text rather than Nothing, so string operations on a getter's result
    ''' work before anything is set. A caller can still store Nothing through a setter.
    ''' </summary>
    Private m_title As String = ""
    Private m_author As String = ""
    Private m_comment As String = ""
    Private m_originalpublisher As String = ""
    ''' <summary>
    ''' Years are kept as text, so a value such as 1851 is neither parsed nor range checked, and
    ''' non-numeric wording is stored as given.
    ''' </summary>
    Private m_originalpublishyear As String = ""
    Private m_copyrightyear As String = ""
    Private m_extendedrightsdeclaration As String = ""
    Private m_acknowledgements As String = ""
    ''' <summary>
    ''' ISBNCode and ISBN13Code are stored separately. Setting one never changes the other, and
    ''' neither value's digits or length are checked.
    ''' </summary>
    Private m_isbncode As String = ""
    Private m_normalizedtitle As String = ""
    Private m_countryoforiginalpublishing As String = ""
    Private m_originallanguage As String = ""
    Private m_dedication As String = ""
    Private m_backcovertext As String = ""
    Private m_jackettext As String = ""
    Private m_sourceorganization As String = ""
    Private m_digitizersname As String = ""
    Private m_proofreadername As String = ""
    Private m_editedfromoriginal As String = ""
    Private m_isbn13code As String = ""
    Private m_fulltitle As String = ""
    Private m_authorlastname As String = ""
    Private m_fullauthor As String = ""
    Private m_frontcover As String = ""
    Private m_originaltextfilelocation As String = ""

    Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal Value As String)
            m_title = Value
        End Set
    End Property
    ''' <summary>
    ''' Author, FullAuthor and AuthorLastName are unrelated stores. Assigning A. Writer to Author
    ''' leaves AuthorLastName empty until it is set on its own.
    ''' </summary>
    Property Author() As String 
        Get
            Return m_author
        End Get
        Set(ByVal Value As String)
            m_author = Value
        End Set
    End Property
    Property Comment() As String
            Get
                Return m_comment
            End Get
            Set(ByVal Value As String)
                m_comment = Value
            End Set
        End Property
    Property OriginalPublisher() As String
            Get
                Return m_originalpublisher
            End Get
            Set(ByVal Value As String)
                m_originalpublisher = Value
            End Set
        End Property
    Property OriginalPublishYear() As String
            Get
                Return m_originalpublishyear
            End Get
            Set(ByVal Value As String)
                m_originalpublishyear = Value
            End Set
        End Property
    Property CopyrightYear() As String
            Get
                Return m_copyrightyear
            End Get
            Set(ByVal Value As String)
                m_copyrightyear = Value
            End Set
        End Property
    Property ExtendedRightsDeclaration() As String
            Get
                Return m_extendedrightsdeclaration
            End Get
            Set(ByVal Value As String)
                m_extendedrightsdeclaration = Value
            End Set
        End Property
    Property Acknowledgements() As String
            Get
                Return m_acknowledgements
            End Get
            Set(ByVal Value As String)
                m_acknowledgements = Value
            End Set
        End Property
    Property ISBNCode() As String
            Get
                Return m_isbncode
            End Get
            Set(ByVal Value As String)
                m_isbncode = Value
            End Set
        End Property
    ''' <summary>
    ''' NormalizedTitle is not derived from Title, and neither is FullTitle. Each holds whatever was
    ''' last assigned to it.
    ''' </summary>
    Property NormalizedTitle() As String
            Get
                Return m_normalizedtitle
            End Get
            Set(ByVal Value As String)
                m_normalizedtitle = Value
            End Set
        End Property
    Property CountryOfOriginalPublishing() As String
        Get
            Return m_countryoforiginalpublishing
        End Get
        Set(ByVal Value As String)
            m_countryoforiginalpublishing = Value
        End Set
    End Property
    Property OriginalLanguage() As String
            Get
                Return m_originallanguage
            End Get
            Set(ByVal Value As String)
                m_originallanguage = Value
            End Set
        End Property
    Property Dedication() As String
            Get
                Return m_dedication
            End Get
            Set(ByVal Value As String)
                m_dedication = Value
            End Set
        End Property
    ''' <summary>
    ''' No length limit or line-break handling applies to this field or to the other long text
    ''' fields such as JacketText and Dedication.
    ''' </summary>
    Property BackCoverText() As String
            Get
                Return m_backcovertext
            End Get
            Set(ByVal Value As String)
                m_backcovertext = Value
            End Set
        End Property
    Property JacketText() As String
        Get
            Return m_jackettext
        End Get
        Set(ByVal Value As String)
            m_jackettext = Value
        End Set
    End Property
    Property SourceOrganization() As String
            Get
                Return m_sourceorganization
            End Get
            Set(ByVal Value As String)
                m_sourceorganization = Value
            End Set
        End Property
    Property DigitizersName() As String
            Get
                Return m_digitizersname
            End Get
            Set(ByVal Value As String)
                m_digitizersname = Value
            End Set
        End Property
    Property ProofReaderName() As String
            Get
                Return m_proofreadername
            End Get
            Set(ByVal Value As String)
                m_proofreadername = Value
            End Set
        End Property
    ''' <summary>
    ''' Kept as a string rather than a Boolean, so any wording is accepted and nothing in the class
    ''' interprets it.
    ''' </summary>
    Property EditedFromOriginal() As String
            Get
                Return m_editedfromoriginal
            End Get
            Set(ByVal Value As String)
                m_editedfromoriginal = Value
            End Set
        End Property
    Property ISBN13Code() As String
            Get
                Return m_isbn13code
            End Get
            Set(ByVal Value As String)
                m_isbn13code = Value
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
    Property AuthorLastName() As String
            Get
                Return m_authorlastname
            End Get
            Set(ByVal Value As String)
                m_authorlastname = Value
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
    ''' <summary>
    ''' Stored as text like every other field. Nothing here loads or checks what the value refers
    ''' to.
    ''' </summary>
    Property FrontCover() As String
            Get
                Return m_frontcover
            End Get
            Set(ByVal Value As String)
                m_frontcover = Value
            End Set
        End Property
    Property OriginalTextFileLocation() As String
            Get
                Return m_originaltextfilelocation
            End Get
            Set(ByVal Value As String)
                m_originaltextfilelocation = Value
            End Set
        End Property


    ''' <summary>
    ''' Assigns the fields directly instead of going through the setters, so logic later added to a
    ''' setter will not run on Clear. Each field needs its own line here. A field added to the class
    ''' but left out of this list keeps its old value after Clear, which would carry one book's
    ''' details into the next.
    ''' </summary>
    Sub Clear()
        m_title = ""
        m_author = ""
        m_comment = ""
        m_originalpublisher = ""
        m_originalpublishyear = ""
        m_copyrightyear = ""
        m_extendedrightsdeclaration = ""
        m_acknowledgements = ""
        m_isbncode = ""
        m_normalizedtitle = ""
        m_countryoforiginalpublishing = ""
        m_originallanguage = ""
        m_dedication = ""
        m_backcovertext = ""
        m_jackettext = ""
        m_sourceorganization = ""
        m_digitizersname = ""
        m_proofreadername = ""
        m_editedfromoriginal = ""
        m_isbn13code = ""
        m_fulltitle = ""
        m_authorlastname = ""
        m_fullauthor = ""
        m_frontcover = ""
        ' This is the last field reset. After it, every getter returns empty text, the same state
        ' the initializers give a new instance.
        m_originaltextfilelocation = ""
    End Sub
End Class
