Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Holds page-image settings and the text-measuring helpers used to fit text onto a fixed-size
''' page.
''' </summary>
Public Class Imagifier

    Private m_uci_keylock As String = "8713cd34d8d71278_bon_6615ddb23"
    Private Property UCI_KeyLock() As String
        Get
            Return m_uci_keylock
        End Get
        Set(ByVal Value As String)
            m_uci_keylock = Value
        End Set
    End Property
    Private m_uci_keyguess As String = ""
    Public Property UCI_KeyGuess() As String
        Get
            Return m_uci_keyguess
        End Get
        Set(ByVal Value As String)
            m_uci_keyguess = Value
        End Set
    End Property
    Private m_uci_titletext As String = ""
    Public Property UCI_TitleText() As String
        Get
            Return m_uci_titletext
        End Get
        Set(ByVal Value As String)
            m_uci_titletext = Value
        End Set
    End Property
    Private m_uci_targetname As String = ""
    Public Property UCI_TargetName() As String
        Get
            Return m_uci_targetname
        End Get
        Set(ByVal Value As String)
            m_uci_targetname = Value
        End Set
    End Property
    Private m_uci_inputfilename As String = ""
    Public Property UCI_InputFileName() As String
        Get
            Return m_uci_inputfilename
        End Get
        Set(ByVal Value As String)
            m_uci_inputfilename = Value
        End Set
    End Property
    Private m_uci_exportfolderpath As String = ""
    Public Property UCI_ExportFolderPath() As String
        Get
            Return m_uci_exportfolderpath
        End Get
        Set(ByVal Value As String)
            m_uci_exportfolderpath = Value
        End Set
    End Property
    Private m_uci_pagenum As Integer = 0
    Public Property UCI_PageNum() As Integer
        Get
            Return m_uci_pagenum
        End Get
        Set(ByVal Value As Integer)
            m_uci_pagenum = Value
        End Set
    End Property
    Private m_uci_format As ImageFormat = ImageFormat.Jpeg
    Public Property UCI_Format() As ImageFormat
        Get
            Return m_uci_format
        End Get
        Set(ByVal Value As ImageFormat)
            m_uci_format = Value
        End Set
    End Property
    Private m_uci_extension As String = "jpg"
    Public Property UCI_Extension() As String
        Get
            Return m_uci_extension
        End Get
        Set(ByVal Value As String)
            m_uci_extension = Value
        End Set
    End Property
    Private m_uci_foreground As String = "Black"
    Public Property UCI_ForeGround() As String
        Get
            Return m_uci_foreground
        End Get
        Set(ByVal Value As String)
            m_uci_foreground = Value
        End Set
    End Property
    Private m_uci_background As String = "AliceBlue"
    Public Property UCI_BackGround() As String
        Get
            Return m_uci_background
        End Get
        Set(ByVal Value As String)
            m_uci_background = Value
        End Set
    End Property
    Private m_uci_fontname As String = "Arial"
    Public Property UCI_FontName() As String
        Get
            Return m_uci_fontname
        End Get
        Set(ByVal Value As String)
            m_uci_fontname = Value
        End Set
    End Property
    Private m_uci_fontsize As Integer = 8
    Public Property UCI_FontSize() As Integer
        Get
            Return m_uci_fontsize
        End Get
        Set(ByVal Value As Integer)
            m_uci_fontsize = Value
        End Set
    End Property
    Private m_uci_width As Integer = 320
    Public Property UCI_Width() As Integer
        Get
            Return m_uci_width
        End Get
        Set(ByVal Value As Integer)
            m_uci_width = Value
        End Set
    End Property
    Private m_uci_height As Integer = 240
    Public Property UCI_Height() As Integer
        Get
            Return m_uci_height
        End Get
        Set(ByVal Value As Integer)
            m_uci_height = Value
        End Set
    End Property
    ''' <summary>
    ''' Held as text, not a Boolean; "False" is the default.
    ''' </summary>
    Private m_uci_keepformatting As String = "False"
    Public Property UCI_KeepFormatting() As String
        Get
            Return m_uci_keepformatting
        End Get
        Set(ByVal Value As String)
            m_uci_keepformatting = Value
        End Set
    End Property
    Private m_uci_maxwidth As Integer
    Private m_uci_maxline As Integer

    Private Function getWidth(ByVal gfx As Graphics, ByVal fnt As Font, ByVal strng As String) As SizeF
        getWidth = gfx.MeasureString(strng, fnt)
    End Function
    ''' <summary>
    ''' Counts how many "W" characters fit within the width, W being a wide glyph, which gives a
    ''' cautious per-line character count. Returns 0 if a single W is already too wide, and stops at
    ''' 1000.
    ''' </summary>
    Private Function getWidthInWidestCharacters(ByVal gfx As Graphics, ByVal fnt As Font, ByVal maxwidthinpixels As Integer) As Integer
        Dim mymeasure As Integer = 0

        Dim mytmpstring As String = "W"
        Dim i As Integer
        For i = 1 To 1000
            mymeasure = CType(gfx.MeasureString(mytmpstring, fnt).Width, Integer)
            ' Example: if each W measures 10 px and the limit is 320, 33 Ws measure 330, so 32 is
            ' returned.
            If mymeasure > maxwidthinpixels Then
                getWidthInWidestCharacters = CType(mytmpstring.Length - 1, Integer)
                Exit Function
            End If
            mytmpstring += "W"
        Next
        getWidthInWidestCharacters = CType(1000, Integer)
    End Function
    Private Function getMaxLinesCount(ByVal gfx As Graphics, ByVal fnt As Font, ByVal maxheightinpixels As Integer) As Integer
        ' Uses 90.9% of the height and allows 4 px between lines. Example: 240 px gives 218; a
        ' 13.6 px line plus 4 rounds to 18; 218 \ 18 = 12 lines.
        Dim pixels As Long = CType(maxheightinpixels * 0.909, Long)
        getMaxLinesCount = CType(CType(CType(pixels, Int64) \ CType(CType(fnt.GetHeight() + 4, Single), Int64), Int64), Integer)
    End Function
    ''' <summary>
    ''' Failures are swallowed silently, so callers get no sign that the folder is missing.
    ''' </summary>
    Private Sub createDirectoryForBook(ByVal foldernameandpath As String)
        Dim di As New IO.DirectoryInfo(foldernameandpath)

        Try
            If di.Exists Then
            Else
                di.Create()
            End If

        Catch e As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Accepts names such as "AliceBlue" or "#RRGGBB" through the colour converter; a string it
    ''' cannot read raises an exception.
    ''' </summary>
    Function StringToColor(ByVal s As String) As Color
        Return System.ComponentModel.TypeDescriptor.GetConverter(Color.Red.[GetType]()).ConvertFromString(s)
    End Function

End Class
