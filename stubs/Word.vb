' Stand-in for Word and its interop (Microsoft.Office.Interop.Word), a host program that is not
' here. It keeps the text typed into each document in its tables, cells and page breaks, and
' SaveAs writes that text into the named file. Only what modWordForDorberex calls is here.

Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    Public Enum WdWindowState
        wdWindowStateMinimize = 2
    End Enum

    Public Enum WdOrientation
        wdOrientLandscape = 1
    End Enum

    Public Enum WdPaperTray
        wdPrinterDefaultBin = 0
    End Enum

    Public Enum WdSectionStart
        wdSectionNewPage = 2
    End Enum

    Public Enum WdVerticalAlignment
        wdAlignVerticalTop = 0
    End Enum

    Public Enum WdGutterStyle
        wdGutterPosLeft = 0
    End Enum

    Public Enum WdDefaultTableBehavior
        wdWord9TableBehavior = 1
    End Enum

    Public Enum WdAutoFitBehavior
        wdAutoFitFixed = 0
    End Enum

    Public Enum WdBorderType
        wdBorderTop = -1
        wdBorderLeft = -2
        wdBorderBottom = -3
        wdBorderRight = -4
        wdBorderVertical = -6
        wdBorderDiagonalDown = -7
        wdBorderDiagonalUp = -8
    End Enum

    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
    End Enum

    Public Enum WdLineWidth
        wdLineWidth050pt = 4
    End Enum

    Public Enum WdColor
        wdColorAutomatic = -16777216
    End Enum

    Public Enum WdPreferredWidthType
        wdPreferredWidthPoints = 3
    End Enum

    Public Enum WdUnits
        wdStory = 6
        wdCell = 12
    End Enum

    Public Enum WdBreakType
        wdPageBreak = 7
    End Enum

    Public Enum WdGoToItem
        wdGoToTable = 2
    End Enum

    Public Enum WdGoToDirection
        wdGoToNext = 2
        wdGoToPrevious = 3
    End Enum

    <ProgId("Word.Application")>
    Public Class Application
        ' The instance that was made last stands for "the running Word" (see [Global]).
        Friend Shared Running As Application

        Private ReadOnly m_Documents As Documents
        Private ReadOnly m_Options As New Options()
        Private m_Visible As Boolean
        Private m_WindowState As WdWindowState

        Public Sub New()
            m_Documents = New Documents(Me)
            Running = Me
        End Sub

        Public ReadOnly Property Documents() As Documents
            Get
                Return m_Documents
            End Get
        End Property

        Public ReadOnly Property Options() As Options
            Get
                Return m_Options
            End Get
        End Property

        Public Property Visible() As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
            End Set
        End Property

        Public Property WindowState() As WdWindowState
            Get
                Return m_WindowState
            End Get
            Set(ByVal value As WdWindowState)
                m_WindowState = value
            End Set
        End Property

        Public ReadOnly Property ActiveDocument() As Document
            Get
                Return m_Documents.Active
            End Get
        End Property

        Public ReadOnly Property Selection() As Selection
            Get
                Return m_Documents.Active.Selection
            End Get
        End Property

        Public Function InchesToPoints(ByVal Inches As Single) As Single
            Return Inches * 72.0F
        End Function
    End Class

    ' Word's global object: its members answer for the running Word.
    Public Class [Global]
        Public ReadOnly Property Application() As Application
            Get
                If Word.Application.Running Is Nothing Then Return New Application()
                Return Word.Application.Running
            End Get
        End Property

        Public ReadOnly Property ActiveDocument() As Document
            Get
                Return Application.ActiveDocument
            End Get
        End Property

        Public ReadOnly Property Selection() As Selection
            Get
                Return Application.Selection
            End Get
        End Property

        Public Function InchesToPoints(ByVal Inches As Single) As Single
            Return Inches * 72.0F
        End Function
    End Class

    Public Class Documents
        Private ReadOnly m_App As Application
        Private ReadOnly m_List As New List(Of Document)
        Friend Active As Document

        Friend Sub New(ByVal app As Application)
            m_App = app
        End Sub

        Public Function Add() As Document
            Dim d As New Document()
            m_List.Add(d)
            Active = d
            Return d
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return m_List.Count
            End Get
        End Property
    End Class

    Public Class Options
        Public CheckSpellingAsYouType As Boolean = True
        Public CheckGrammarAsYouType As Boolean = True
        Public SuggestSpellingCorrections As Boolean = True
        Public SuggestFromMainDictionaryOnly As Boolean
        Public CheckGrammarWithSpelling As Boolean = True
        Public ShowReadabilityStatistics As Boolean
        Public IgnoreUppercase As Boolean = True
        Public IgnoreMixedDigits As Boolean = True
        Public IgnoreInternetAndFileAddresses As Boolean = True
        Public AllowCombinedAuxiliaryForms As Boolean = True
        Public EnableMisusedWordsDictionary As Boolean = True
        Public AllowCompoundNounProcessing As Boolean = True
        Public UseGermanSpellingReform As Boolean = True
        Public DefaultBorderLineStyle As WdLineStyle = WdLineStyle.wdLineStyleSingle
        Public DefaultBorderLineWidth As WdLineWidth = WdLineWidth.wdLineWidth050pt
        Public DefaultBorderColor As WdColor = WdColor.wdColorAutomatic
    End Class

    Public Class LineNumbering
        Public Active As Boolean
    End Class

    Public Class PageSetup
        Public ReadOnly LineNumbering As New LineNumbering()
        Public Orientation As WdOrientation
        Public TopMargin As Single = 72
        Public BottomMargin As Single = 72
        Public LeftMargin As Single = 90
        Public RightMargin As Single = 90
        Public Gutter As Single
        Public HeaderDistance As Single = 36
        Public FooterDistance As Single = 36
        Public PageWidth As Single = 612
        Public PageHeight As Single = 792
        Public FirstPageTray As WdPaperTray
        Public OtherPagesTray As WdPaperTray
        Public SectionStart As WdSectionStart = WdSectionStart.wdSectionNewPage
        Public OddAndEvenPagesHeaderFooter As Boolean
        Public DifferentFirstPageHeaderFooter As Boolean
        Public VerticalAlignment As WdVerticalAlignment
        Public SuppressEndnotes As Boolean
        Public MirrorMargins As Boolean
        Public TwoPagesOnOne As Boolean
        Public GutterPos As WdGutterStyle
    End Class

    Public Class Font
        Public Size As Single = 12
        Public Name As String = "Times New Roman"
        Public Color As Integer
    End Class

    ' A document is a run of parts: text, table cells and page breaks, in order.
    Friend Enum PartKind
        Text
        Cell
        PageBreak
    End Enum

    Friend Class Part
        Public Kind As PartKind
        Public Table As Table
        Public ReadOnly Content As New System.Text.StringBuilder()

        Public Sub New(ByVal kind As PartKind, ByVal table As Table)
            Me.Kind = kind
            Me.Table = table
        End Sub
    End Class

    Public Class Document
        Friend ReadOnly Parts As New List(Of Part)
        Private ReadOnly m_PageSetup As New PageSetup()
        Private ReadOnly m_Tables As Tables
        Private ReadOnly m_Selection As Selection
        Public ShowGrammaticalErrors As Boolean = True
        Public ShowSpellingErrors As Boolean = True

        Friend Sub New()
            Parts.Add(New Part(PartKind.Text, Nothing))
            m_Tables = New Tables(Me)
            m_Selection = New Selection(Me)
        End Sub

        Public ReadOnly Property PageSetup() As PageSetup
            Get
                Return m_PageSetup
            End Get
        End Property

        Public ReadOnly Property Tables() As Tables
            Get
                Return m_Tables
            End Get
        End Property

        Friend ReadOnly Property Selection() As Selection
            Get
                Return m_Selection
            End Get
        End Property

        ' The text of the document: each cell's text ends with a line end, a page break is a form feed.
        Friend Function Text() As String
            Dim sb As New System.Text.StringBuilder()
            For Each p As Part In Parts
                Select Case p.Kind
                    Case PartKind.Text
                        sb.Append(p.Content.ToString())
                    Case PartKind.Cell
                        sb.Append(p.Content.ToString()).Append(vbCrLf)
                    Case PartKind.PageBreak
                        sb.Append(vbFormFeed)
                End Select
            Next
            Return sb.ToString()
        End Function

        Public Sub SaveAs(ByVal FileName As Object)
            ' This stub writes only the plain text from Text, with each cell ending in a line end
            ' and each page break as a form feed, whatever the file name; Word's SaveAs without a
            ' FileFormat saves in its own document format.
            File.WriteAllText(CStr(FileName), Text())
        End Sub
    End Class

    Public Class Range
        Friend ReadOnly Doc As Document
        Friend ReadOnly PartIndex As Integer
        Friend ReadOnly Offset As Integer

        Friend Sub New(ByVal doc As Document, ByVal partIndex As Integer, ByVal offset As Integer)
            Me.Doc = doc
            Me.PartIndex = partIndex
            Me.Offset = offset
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly m_Doc As Document

        Friend Sub New(ByVal doc As Document)
            m_Doc = doc
        End Sub

        ' Puts a table of NumRows x NumColumns empty cells where Range starts (splitting a text there)
        ' and moves the selection into its first cell.
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer, Optional ByVal DefaultTableBehavior As Object = Nothing, Optional ByVal AutoFitBehavior As Object = Nothing) As Table
            ' DefaultTableBehavior and AutoFitBehavior are ignored here, and the new table has no
            ' style or sizing from them, while Word uses them to set the table's style and how its
            ' columns fit.
            Dim t As New Table(m_Doc, NumColumns)
            Dim at As Integer = m_Doc.Selection.SplitTextAt(Range.PartIndex, Range.Offset)
            For i As Integer = 1 To NumRows * NumColumns
                m_Doc.Parts.Insert(at + i - 1, New Part(PartKind.Cell, t))
            Next
            m_Doc.Selection.MoveTo(at, 0)
            Return t
        End Function
    End Class

    Public Class Table
        Private ReadOnly m_Doc As Document
        Private ReadOnly m_Borders As New Borders()
        Private ReadOnly m_Columns As New List(Of Column)

        Friend Sub New(ByVal doc As Document, ByVal numColumns As Integer)
            m_Doc = doc
            For i As Integer = 1 To numColumns
                m_Columns.Add(New Column())
            Next
        End Sub

        Public ReadOnly Property Borders() As Borders
            Get
                Return m_Borders
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal Index As Integer) As Column
            Get
                Return m_Columns(Index - 1)
            End Get
        End Property

        ' Selects the table; the insertion point goes to its first cell.
        Public Sub [Select]()
            m_Doc.Selection.MoveTo(m_Doc.Parts.FindIndex(Function(p) p.Table Is Me), 0)
        End Sub
    End Class

    Public Class Column
        Public PreferredWidthType As WdPreferredWidthType
        Public PreferredWidth As Single
    End Class

    Public Class Border
        Public LineStyle As WdLineStyle = WdLineStyle.wdLineStyleSingle
    End Class

    Public Class Borders
        Private ReadOnly m_Borders As New Dictionary(Of WdBorderType, Border)
        Public Shadow As Boolean

        Default Public ReadOnly Property Item(ByVal Index As WdBorderType) As Border
            Get
                If Not m_Borders.ContainsKey(Index) Then m_Borders(Index) = New Border()
                Return m_Borders(Index)
            End Get
        End Property
    End Class

    ' The tables the selection is in (at most one).
    Public Class SelectionTables
        Private ReadOnly m_Sel As Selection

        Friend Sub New(ByVal sel As Selection)
            m_Sel = sel
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Table
            Get
                Dim t As Table = m_Sel.CurrentPart.Table
                If t Is Nothing OrElse Index <> 1 Then Throw New COMException("The requested member of the collection does not exist.")
                Return t
            End Get
        End Property
    End Class

    ' The insertion point: a part of the document and a character offset in it.
    Public Class Selection
        Private ReadOnly m_Doc As Document
        Private ReadOnly m_Font As New Font()
        Private m_Part As Integer
        Private m_Offset As Integer

        Friend Sub New(ByVal doc As Document)
            m_Doc = doc
        End Sub

        Friend ReadOnly Property CurrentPart() As Part
            Get
                Return m_Doc.Parts(m_Part)
            End Get
        End Property

        Friend Sub MoveTo(ByVal partIndex As Integer, ByVal offset As Integer)
            m_Part = partIndex
            m_Offset = offset
        End Sub

        ' Splits a text part at offset (a break or table goes between the halves) and returns the
        ' index where new parts go; the insertion point is left at the start of the second half.
        Friend Function SplitTextAt(ByVal partIndex As Integer, ByVal offset As Integer) As Integer
            Dim p As Part = m_Doc.Parts(partIndex)
            If p.Kind <> PartKind.Text Then
                Return partIndex + 1
            End If
            Dim tail As New Part(PartKind.Text, Nothing)
            tail.Content.Append(p.Content.ToString(offset, p.Content.Length - offset))
            p.Content.Length = offset
            m_Doc.Parts.Insert(partIndex + 1, tail)
            If offset = 0 Then
                m_Doc.Parts.RemoveAt(partIndex)
                MoveTo(partIndex, 0)
                Return partIndex
            End If
            MoveTo(partIndex + 1, 0)
            Return partIndex + 1
        End Function

        Public ReadOnly Property Font() As Font
            Get
                Return m_Font
            End Get
        End Property

        Public ReadOnly Property Range() As Range
            Get
                Return New Range(m_Doc, m_Part, m_Offset)
            End Get
        End Property

        Public ReadOnly Property Tables() As SelectionTables
            Get
                Return New SelectionTables(Me)
            End Get
        End Property

        Public Sub TypeText(ByVal Text As String)
            CurrentPart.Content.Insert(m_Offset, Text)
            m_Offset += Text.Length
        End Sub

        ' Deletes the character before the insertion point, or the page break just before it.
        Public Sub TypeBackspace()
            If m_Offset > 0 Then
                CurrentPart.Content.Remove(m_Offset - 1, 1)
                m_Offset -= 1
            ElseIf m_Part > 0 AndAlso m_Doc.Parts(m_Part - 1).Kind = PartKind.PageBreak Then
                m_Doc.Parts.RemoveAt(m_Part - 1)
                m_Part -= 1
            End If
        End Sub

        Public Sub HomeKey(Optional ByVal Unit As Object = Nothing)
            ' Unit is ignored: this stub always goes to the start of the document, while Word goes
            ' to the start of the line unless Unit is wdStory.
            MoveTo(0, 0)
        End Sub

        Public Sub EndKey(Optional ByVal Unit As Object = Nothing)
            ' Unit is ignored: this stub always goes to the end of the last part, while Word goes
            ' to the end of the line unless Unit is wdStory.
            MoveTo(m_Doc.Parts.Count - 1, m_Doc.Parts(m_Doc.Parts.Count - 1).Content.Length)
        End Sub

        ' Moves Count cells on within the current table (to the end of that cell's text).
        Public Sub MoveRight(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = 1)
            ' Unit is ignored and the move is always by cells, doing nothing outside a table; in
            ' Word the default unit is a character and wdCell moves from cell to cell.
            MoveCells(CInt(Count))
        End Sub

        Public Sub MoveLeft(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = 1)
            MoveCells(-CInt(Count))
        End Sub

        Private Sub MoveCells(ByVal n As Integer)
            Dim t As Table = CurrentPart.Table
            If t Is Nothing Then Exit Sub
            Dim i As Integer = m_Part
            Do While n <> 0
                Dim j As Integer = i + Math.Sign(n)
                If j < 0 OrElse j >= m_Doc.Parts.Count OrElse m_Doc.Parts(j).Table IsNot t Then Exit Do
                i = j
                n -= Math.Sign(n)
            Loop
            MoveTo(i, m_Doc.Parts(i).Content.Length)
        End Sub

        ' Goes to the first cell of the next or previous table.
        Public Sub [GoTo](Optional ByVal What As Object = Nothing, Optional ByVal Which As Object = Nothing)
            ' What is ignored, so only tables are ever visited, while Word goes to whichever kind
            ' of item What names.
            Dim current As Table = CurrentPart.Table
            Dim starts As New List(Of Integer)
            For i As Integer = 0 To m_Doc.Parts.Count - 1
                If m_Doc.Parts(i).Table IsNot Nothing AndAlso (i = 0 OrElse m_Doc.Parts(i - 1).Table IsNot m_Doc.Parts(i).Table) Then starts.Add(i)
            Next
            Dim target As Integer = -1
            If CType(Which, WdGoToDirection) = WdGoToDirection.wdGoToPrevious Then
                For Each s As Integer In starts
                    If s < m_Part AndAlso m_Doc.Parts(s).Table IsNot current Then target = s
                Next
            Else
                For Each s As Integer In starts
                    If s > m_Part AndAlso m_Doc.Parts(s).Table IsNot current Then target = s : Exit For
                Next
            End If
            If target >= 0 Then MoveTo(target, 0)
        End Sub

        Public Sub InsertBreak(Optional ByVal Type As Object = Nothing)
            ' Type is ignored and a page break is always inserted, while Word inserts whichever
            ' kind of break Type names.
            Dim at As Integer = SplitTextAt(m_Part, m_Offset)
            m_Doc.Parts.Insert(at, New Part(PartKind.PageBreak, Nothing))
            MoveTo(at + 1, 0)
        End Sub
    End Class

End Namespace
