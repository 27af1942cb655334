' Turns a text file into a set of fixed-size page pictures. It reads the text, wraps it into lines
' that fit the page width in the chosen font, groups the lines into pages and saves each page as
' an image file. The public UCI_ properties carry the input and must be set before
' createGraphicBook runs. That method measures the font once on the page bitmap and stores the
' line width and lines per page in m_uci_maxwidth and m_uci_maxline for the wrapping and paging
' steps. One Bitmap and one Graphics serve every page. Nothing runs unless UCI_KeyGuess matches
' the private lock value.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms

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
    ''' <summary>
    ''' Used only in the file name and not derived from UCI_Format, so the two must be set to agree.
    ''' </summary>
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
    ''' <summary>
    ''' In points, as the Font constructor used below takes its size in points.
    ''' </summary>
    Private m_uci_fontsize As Integer = 8
    Public Property UCI_FontSize() As Integer
        Get
            Return m_uci_fontsize
        End Get
        Set(ByVal Value As Integer)
            m_uci_fontsize = Value
        End Set
    End Property
    ''' <summary>
    ''' Page size in pixels, used both for the bitmap and for the layout.
    ''' </summary>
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
    Private m_uci_keepformatting As String = "False"
    Public Property UCI_KeepFormatting() As String
        Get
            Return m_uci_keepformatting
        End Get
        Set(ByVal Value As String)
            m_uci_keepformatting = Value
        End Set
    End Property
    ''' <summary>
    ''' Usable line width in pixels and lines per page, worked out afresh at the start of each
    ''' createGraphicBook run.
    ''' </summary>
    Private m_uci_maxwidth As Integer
    Private m_uci_maxline As Integer

    Private Function getWidth(ByVal gfx As Graphics, ByVal fnt As Font, ByVal strng As String) As SizeF
        getWidth = gfx.MeasureString(strng, fnt)
    End Function
    ''' <summary>
    ''' Grows a run of "W"s until it measures wider than the limit and returns the last length that
    ''' fit. If 31 W's measure 310 px against 300 px, it returns 30; it never returns more than
    ''' 1000. createGraphicBook cuts over-long words into pieces of this length.
    ''' </summary>
    Private Function getWidthInWidestCharacters(ByVal gfx As Graphics, ByVal fnt As Font, ByVal maxwidthinpixels As Integer) As Integer
        Dim mymeasure As Integer = 0

        Dim mytmpstring As String = "W"
        Dim i As Integer
        For i = 1 To 1000
            mymeasure = CType(gfx.MeasureString(mytmpstring, fnt).Width, Integer)
            If mymeasure > maxwidthinpixels Then
                getWidthInWidestCharacters = CType(mytmpstring.Length - 1, Integer)
                Exit Function
            End If
            mytmpstring += "W"
        Next
        getWidthInWidestCharacters = CType(1000, Integer)
    End Function
    ''' <summary>
    ''' Takes 90.9% of the height and divides it, in whole numbers, by the line pitch of font height
    ''' plus 4 px, rounded. For 240 px and a 12.3 px font: 218 \ 16 = 13 lines. A large font can
    ''' give 0, which the caller raises to 1.
    ''' </summary>
    Private Function getMaxLinesCount(ByVal gfx As Graphics, ByVal fnt As Font, ByVal maxheightinpixels As Integer) As Integer
        Dim pixels As Long = CType(maxheightinpixels * 0.909, Long)
        getMaxLinesCount = CType(CType(CType(pixels, Int64) \ CType(CType(fnt.GetHeight() + 4, Single), Int64), Int64), Integer)
    End Function
    ''' <summary>
    ''' Creates the folder when missing; any failure is swallowed, so it surfaces only when the
    ''' first page file is opened.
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
    ''' Converts a colour name such as "AliceBlue" through the type converter of Color.
    ''' </summary>
    Function StringToColor(ByVal s As String) As Color
        Return System.ComponentModel.TypeDescriptor.GetConverter(Color.Red.[GetType]()).ConvertFromString(s)
    End Function

    ''' <summary>
    ''' Writes the text of UCI_InputFileName as page pictures of UCI_Width by UCI_Height pixels, in
    ''' the chosen font and colours, into a folder named like the PDF: "Book_320x240" in the export
    ''' folder, holding Book_0001.jpg, Book_0002.jpg and so on. UCI_PageNum ends as the page count
    ''' and UCI_TargetName as the last picture written. With a wrong key nothing is written.
    ''' </summary>
    Public Sub createGraphicBook()
        If UCI_KeyLock.Equals(UCI_KeyGuess) Then 'Security needs check
            Dim mypage As New Bitmap(UCI_Width, UCI_Height)
            Dim gfx As Graphics = Graphics.FromImage(mypage)
            Dim fnt As New Font(UCI_FontName, UCI_FontSize)
            Dim fgbrush As New SolidBrush(StringToColor(UCI_ForeGround))
            ' getMaxLinesCount leaves 9.1% of the height free; half of it is the margin on each side.
            Dim margin As Integer = CType(UCI_Height * 0.0455, Integer)
            ' With 320x240 the margin is 11, so a line may be 320 - 22 = 298 px wide.
            m_uci_maxwidth = UCI_Width - 2 * margin
            m_uci_maxline = Math.Max(1, getMaxLinesCount(gfx, fnt, UCI_Height))
            ' A word wider than a line is cut after as many characters as widest ones would fit.
            Dim maxchars As Integer = Math.Max(1, getWidthInWidestCharacters(gfx, fnt, m_uci_maxwidth))

            ' Read with the encoding DorberexFunctions.GetFileEncoding chooses for this file.
            ' Windows line ends then become bare LF, so the splits below see one kind of break.
            Dim myreader As New StreamReader(UCI_InputFileName, DorberexFunctions.GetFileEncoding(UCI_InputFileName))
            Dim mytext As String = myreader.ReadToEnd.Replace(vbCrLf, vbLf)
            myreader.Close()

            ' As in the PDF: only "False" reflows, blank lines part the paragraphs and single breaks
            ' become spaces, a text with no blank line having a paragraph per line; any other value
            ' keeps every line.
            Dim paragraphs() As String
            If UCI_KeepFormatting = "False" Then
                If Not mytext.Contains(vbLf & vbLf) Then mytext = mytext.Replace(vbLf, vbLf & vbLf)
                ' The pattern also counts a line of only spaces as blank, e.g. "a\n  \nb" gives
                ' two paragraphs.
                paragraphs = System.Text.RegularExpressions.Regex.Split(mytext, "\n *\n")
            Else
                paragraphs = mytext.Split(CChar(vbLf))
            End If

            Dim lines As New List(Of String)
            For Each paragraph As String In paragraphs
                Dim line As String = ""
                ' Remaining single breaks become spaces; runs of spaces yield empty words, which
                ' are skipped.
                For Each word As String In paragraph.Replace(vbLf, " ").Split(" "c)
                    If word = "" Then Continue For
                    ' Only a word both longer than maxchars and wider than the line is cut. The
                    ' open line is flushed, then pieces of maxchars characters go out as lines of
                    ' their own. With maxchars 30, a 70-character word gives two lines of 30 and
                    ' leaves 10 to place normally.
                    Do While word.Length > maxchars AndAlso getWidth(gfx, fnt, word).Width > m_uci_maxwidth
                        If line <> "" Then lines.Add(line)
                        line = ""
                        lines.Add(word.Substring(0, maxchars))
                        word = word.Substring(maxchars)
                    Loop
                    ' Greedy fill: the word joins the line if the joined text still fits;
                    ' otherwise the line is emitted and the word starts the next one.
                    If line = "" Then
                        line = word
                    ElseIf getWidth(gfx, fnt, line & " " & word).Width <= m_uci_maxwidth Then
                        line = line & " " & word
                    Else
                        lines.Add(line)
                        line = word
                    End If
                Next
                ' Added even when empty, so in keep-formatting mode a blank input line stays a
                ' blank line.
                lines.Add(line)
                ' Reflowed paragraphs are parted by an empty line, like the PDF's spacer paragraph.
                If UCI_KeepFormatting = "False" Then lines.Add("")
            Next
            ' Trailing blank lines would only make empty pages. If nothing but blanks remains, the
            ' list ends empty, no page is written and UCI_TargetName keeps its old value.
            Do While lines.Count > 0 AndAlso lines(lines.Count - 1).Trim = ""
                lines.RemoveAt(lines.Count - 1)
            Loop

            ' The export folder is joined with no separator, so it must end in one itself.
            Dim folder As String = UCI_ExportFolderPath & UCI_TitleText & "_" & UCI_Width.ToString & "x" & UCI_Height.ToString & "\"
            createDirectoryForBook(folder)
            UCI_PageNum = 0
            ' Each pass draws one page of up to m_uci_maxline lines: 30 lines at 13 per page start
            ' pages at 0, 13 and 26, and the last page holds 4.
            For first As Integer = 0 To lines.Count - 1 Step m_uci_maxline
                ' The one bitmap is reused, so it is wiped before each page.
                gfx.Clear(StringToColor(UCI_BackGround))
                For i As Integer = 0 To Math.Min(m_uci_maxline, lines.Count - first) - 1
                    ' Lines are spaced by the same height + 4 px pitch that getMaxLinesCount
                    ' counted with.
                    gfx.DrawString(lines(first + i), fnt, fgbrush, margin, margin + i * (fnt.GetHeight() + 4))
                Next
                UCI_PageNum += 1
                ' Four-digit page number, e.g. Book_0007.jpg; from page 10000 on the number simply
                ' grows longer.
                UCI_TargetName = folder & UCI_TitleText & "_" & UCI_PageNum.ToString("0000") & "." & UCI_Extension
                ' Saved through a stream, so the path goes through the file system's own rules.
                Using myFileStream As New FileStream(UCI_TargetName, FileMode.Create)
                    mypage.Save(myFileStream, UCI_Format)
                End Using
            Next

            fgbrush.Dispose()
            fnt.Dispose()
            gfx.Dispose()
            mypage.Dispose()
        End If
    End Sub

End Class
