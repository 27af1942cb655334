' Writes a text file out as a PDF sized for a small screen. It uses iTextSharp with an embedded
' TrueType font, chosen text and page colours and fixed 10-point margins. actuallyCreatePDFFile
' first rewrites the line breaks through marker tokens so each remaining line is one paragraph. It
' then adds a paragraph per line, with blank spacer paragraphs that depend on UCI_KeepFormatting.
' Inputs come from the UCI_ properties and the output path is left in UCI_TargetName. Results go
' to message boxes, and nothing runs unless UCI_KeyGuess matches the private lock value.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml

Public Class PDFMaker
    Inherits System.Windows.Forms.UserControl

    Private m_uci_keylock As String = "8713cd4kto6971278_bon_6815ddb23"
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

    ''' <summary>
    ''' Margins in PDF points on each side of the page.
    ''' </summary>
    Private Const lmarg As Integer = 10
    Private Const rmarg As Integer = 10
    Private Const tmarg As Integer = 10
    Private Const bmarg As Integer = 10

    Private m_uci_titletext As String = ""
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

    Public Property UCI_TitleText() As String
        Get
            Return m_uci_titletext
        End Get
        Set(ByVal Value As String)
            m_uci_titletext = Value
        End Set
    End Property

    Private m_uci_foreground As String

    Public Property UCI_ForeGround() As String
        Get
            Return m_uci_foreground
        End Get
        Set(ByVal Value As String)
            m_uci_foreground = Value
        End Set
    End Property

    Private m_uci_background As String
    Public Property UCI_BackGround() As String
        Get
            Return m_uci_background
        End Get
        Set(ByVal Value As String)
            m_uci_background = Value
        End Set
    End Property
    ''' <summary>
    ''' Full path of the .ttf file to embed, such as FontPicker.getFontFilenameAndPath returns.
    ''' </summary>
    Private m_uci_fontfilenameandpath As String = ""
    Public Property UCI_FontFileNameAndPath() As String
        Get
            Return m_uci_fontfilenameandpath
        End Get
        Set(ByVal Value As String)
            m_uci_fontfilenameandpath = Value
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
    Private m_uci_fontsize As Integer = 12
    Public Property UCI_FontSize() As Integer
        Get
            Return m_uci_fontsize
        End Get
        Set(ByVal Value As Integer)
            m_uci_fontsize = Value
        End Set
    End Property
    ''' <summary>
    ''' Page width and height in PDF points, not pixels.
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
    Function StringToColor(ByVal s As String) As System.Drawing.Color
        Return System.ComponentModel.TypeDescriptor.GetConverter(System.Drawing.Color.Red.[GetType]()).ConvertFromString(s)
    End Function
    ''' <summary>
    ''' Creates the folder when missing and reports a failure in a message box instead of raising
    ''' it.
    ''' </summary>
    Private Sub createDirectoryForBook(ByVal foldernameandpath As String)
        Dim di As New IO.DirectoryInfo(foldernameandpath)

        Try
            If di.Exists Then
            Else
                di.Create()
            End If

        Catch e As Exception
            MsgBox("The process failed: " & e.ToString())
        End Try
    End Sub


    Dim myfontnamearray As ArrayList = Nothing
    Dim myfontfilenamearray As ArrayList = Nothing

    Public Sub actuallyCreatePDFFile()
        If UCI_KeyLock.Equals(UCI_KeyGuess) Then 'Security needs check
            ' Any failure below is shown in a message box and swallowed, so the caller sees no
            ' exception. By then UCI_TargetName may name a file that was begun but not finished.
            Try
                ' Without a font file or either colour nothing is written; the options form is
                ' shown instead.
                If UCI_FontFileNameAndPath = "" Or UCI_ForeGround = "" Or UCI_BackGround = "" Then
                    frmOptions.Show()
                    Exit Sub
                End If

                ' Loads the font from its file with the Windows-1252 encoding and embeds it in the
                ' PDF.
                Dim myBaseFont As iTextSharp.text.pdf.BaseFont = BaseFont.CreateFont(UCI_FontFileNameAndPath, BaseFont.CP1252, BaseFont.EMBEDDED)
                Dim myFont2 As Font = New Font(myBaseFont, UCI_FontSize)

                ' Only the red, green and blue of the named colour are passed on; alpha is
                ' dropped.
                myFont2.Color = New iTextSharp.text.BaseColor(Byte.Parse(StringToColor(UCI_ForeGround).R().ToString(), Globalization.NumberStyles.Integer), Byte.Parse(StringToColor(UCI_ForeGround).G().ToString(), Globalization.NumberStyles.Integer), Byte.Parse(StringToColor(UCI_ForeGround).B().ToString(), Globalization.NumberStyles.Integer))

                Dim pageSize As iTextSharp.text.Rectangle = New iTextSharp.text.Rectangle(UCI_Width, UCI_Height)

                pageSize.BackgroundColor = New iTextSharp.text.BaseColor(Byte.Parse(StringToColor(UCI_BackGround).R().ToString(), Globalization.NumberStyles.Integer), Byte.Parse(StringToColor(UCI_BackGround).G().ToString(), Globalization.NumberStyles.Integer), Byte.Parse(StringToColor(UCI_BackGround).B().ToString(), Globalization.NumberStyles.Integer))

                Dim pdfDoc As iTextSharp.text.Document = New Document(pageSize, lmarg, rmarg, tmarg, bmarg)
                Dim myreader As System.IO.StreamReader = New System.IO.StreamReader(UCI_InputFileName, DorberexFunctions.GetFileEncoding(UCI_InputFileName))

                ' A file with only LF breaks contains no CRLF, so the replacements leave it
                ' unchanged, ReadLine still splits it, and every line becomes its own paragraph.
                Dim myrrdoc As String = myreader.ReadToEnd
                ' Reflow works on CRLF pairs. With M for the marker, "a\r\nb\r\n\r\nc" becomes
                ' "aMbMMc". Pairs, also with one space between, turn into a break and lone markers
                ' into spaces, giving "a b\r\nc", two paragraphs. A text with no blank line first
                ' gets every break doubled, so each of its lines stays a paragraph.
                If UCI_KeepFormatting = "False" Then
                    If Not myrrdoc.Contains(vbCrLf & vbCrLf) Then
                        myrrdoc = myrrdoc.Replace(vbCrLf, vbCrLf & vbCrLf)
                    End If

                    myrrdoc = myrrdoc.Replace(vbCrLf, "<SpanMarker735m8337620>")
                    ' Pairs must be collapsed before lone markers become spaces, or the paragraph
                    ' breaks would be lost. Text that already holds the marker token is rewritten
                    ' too.
                    myrrdoc = myrrdoc.Replace("<SpanMarker735m8337620> <SpanMarker735m8337620>", vbCrLf)
                    myrrdoc = myrrdoc.Replace("<SpanMarker735m8337620><SpanMarker735m8337620>", vbCrLf)
                    myrrdoc = myrrdoc.Replace("<SpanMarker735m8337620>", " ")
                Else
                    ' Keep mode turns every break back into one, and each blank line into a line
                    ' holding only the second marker, e.g. "a\r\n\r\nb" gives the lines "a",
                    ' marker, "b".
                    myrrdoc = myrrdoc.Replace(vbCrLf, "<SpanMarker735m8337620>")
                    myrrdoc = myrrdoc.Replace("<SpanMarker735m8337620> <SpanMarker735m8337620>", vbCrLf & "<SpanMarker735m8337621>" & vbCrLf)
                    myrrdoc = myrrdoc.Replace("<SpanMarker735m8337620><SpanMarker735m8337620>", vbCrLf & "<SpanMarker735m8337621>" & vbCrLf)
                    myrrdoc = myrrdoc.Replace("<SpanMarker735m8337620>", vbCrLf)
                End If

                myreader.Close()
                myreader = Nothing
                System.GC.Collect()

                Dim templine As New System.Text.StringBuilder
                Dim line As String = ""

                ' Same naming as the picture folder, e.g. Book_320x240.pdf. The export folder must
                ' end in a separator, and FileMode.Create below overwrites an existing file.
                UCI_TargetName = UCI_ExportFolderPath & UCI_TitleText & "_" & UCI_Width.ToString & "x" & UCI_Height.ToString & ".pdf"

                Dim myFileStream As New System.IO.FileStream(UCI_TargetName, System.IO.FileMode.Create)

                ' The writer has to be tied to the document before Open, so that the content goes
                ' to the file stream.
                iTextSharp.text.pdf.PdfWriter.GetInstance(pdfDoc, myFileStream)
                pdfDoc.Open()

                Dim sr As New IO.StringReader(myrrdoc)


                line = sr.ReadLine

                While Not line Is Nothing
                    templine.Append(line)

                    ' Non-empty lines get a trailing space.
                    If Not line.Equals(String.Empty) Then templine.Append(" ")

                    ' Marker lines add no text. In reflow mode every line is followed by a
                    ' one-space spacer paragraph; in keep mode only a marker line is, which is how
                    ' a blank line shows.
                    If line.Trim.Equals("<SpanMarker735m8337621>") = False Then pdfDoc.Add(New Paragraph(templine.ToString, myFont2))

                    If UCI_KeepFormatting = "False" Then
                        pdfDoc.Add(New Paragraph(" "))
                    ElseIf (line.Trim.Equals("<SpanMarker735m8337621>") = True) Then
                        pdfDoc.Add(New Paragraph(" "))
                    End If

                    templine = New Text.StringBuilder

                    line = sr.ReadLine


                End While

                If templine.ToString.Trim.Length > 0 Then
                    pdfDoc.Add(New Paragraph(templine.ToString, myFont2))
                End If

                sr.Close()
                pdfDoc.Close()

                ' Shows the title, not the path; the path is in UCI_TargetName.
                MsgBox("Done, created ..." & vbCrLf & UCI_TitleText, MsgBoxStyle.OkOnly, "PDF for Mobile Device created")
            Catch dex As iTextSharp.text.DocumentException
                MsgBox("iTextSharp.text.DocumentException is " & dex.Message)
            Catch ioex As System.IO.IOException
                MsgBox("IO.IOException is " & ioex.Message)
            Catch ex As Exception
                MsgBox("Exception is " & ex.Message)
            End Try
        End If
    End Sub

End Class
