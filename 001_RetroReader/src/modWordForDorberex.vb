' Builds two Word documents that lay out the rows of rsDorberexBook as half-page columns for
' double-sided printing: PrintAsWordFirstHalf fills the front sides and saves a _FrontPrint.doc
' file, and PrintAsWordSecondHalf fills the back sides and saves a _BackPrint.doc file. Both
' attach to a running Word or start one, then set up a landscape page. They build one borderless
' two-cell table per sheet, then walk the recordset in a fixed pattern while the cell and table
' helpers move Word's selection to match. The shared MyWord field must be set before any helper
' runs, because each helper works on its selection, options or active document. Title, author and
' comment are read from the current row of rsDorberexLibrary.
Option Strict Off
Option Explicit On
Module modWordForDorberex
	''' <summary>
	''' Set by both print functions and cleared to Nothing at their end, which only drops the
	''' reference: Word and the document stay open.
	''' </summary>
	Public MyWord As Microsoft.Office.Interop.Word.Application
	
	Public Function PrintAsWordFirstHalf() As Boolean
		
		Dim MyDoc As Microsoft.Office.Interop.Word.Document
		Dim intRecords As Short
		Dim intCount As Short
		Dim i As Short
		Dim ws As String
		Dim pageheader As String
		Dim byPage As Short
		Dim titlePrint As String
		Dim sReturn As String
		
		' The title is cut to its first 200 characters before MonkeyCull, and the result names the
		' saved file; the full title is still used for the page header below.
		If Len(rsDorberexLibrary.Fields("BookTitle").Value) < 200 Then
			sReturn = MonkeyCull(CStr(rsDorberexLibrary.Fields("BookTitle").Value), True, True)
		Else
			sReturn = MonkeyCull(Mid(rsDorberexLibrary.Fields("BookTitle").Value, 1, 200), True, True)
		End If
		
		pageheader = myfuncCenteredLine(CStr(rsDorberexLibrary.Fields("BookTitle").Value))
		titlePrint = myfuncCenteredLine(CStr(rsDorberexLibrary.Fields("BookAuthor").Value))
		' Each table holds two rows, so intCount = intRecords \ 2 rows go on the front sides; for
		' example, 16 rows give intCount 8 and 4 tables.
		intRecords = rsDorberexBook.RecordCount
		ws = ""
		
		rsDorberexBook.MoveFirst()
		' AbsolutePosition counts from 1, so i is the zero-based row index; it starts at 0 here
		' and decides every cell, header and number choice below.
		i = rsDorberexBook.AbsolutePosition - 1
		intCount = intRecords \ 2
		
		'First, initiate an instance of Word . . .
		On Error Resume Next
		' When no running Word instance could be attached, a new one is created. On
		' Error Resume Next stays active to the end of the function, so later Word or save
		' failures are skipped and True is still returned.
		MyWord = GetObject(, "Word.application")
		
		If MyWord Is Nothing Then
			Err.Clear()
			MyWord = Nothing
			GC.Collect()
			MyWord = CreateObject("Word.Application")
		End If
		
		' Runs before the document is added; it only messages an existing Word window and does
		' nothing when none is found.
		Call DetectWord()
		'add a new doumentb
		MyDoc = MyWord.Documents.Add()
		'set up the page
		Call WordPageSetupForDorberex()
		System.Windows.Forms.Application.DoEvents()
		'make some tables and insert breaks
		For byPage = 1 To intCount \ 2
			' One table per sheet: intCount \ 2 tables, each followed by a page break, so 16 rows
			' give 4 pages.
			Call WordCreateATableAndBreakForDorberex()
			System.Windows.Forms.Application.DoEvents()
		Next byPage
		
		'delete last page return
		Call WordTrimLastPageForDorberex()
		System.Windows.Forms.Application.DoEvents()
		'move to the first table
		Call WordMoveToFirstTableForDorberex()
		System.Windows.Forms.Application.DoEvents()
		'start writing the data to the pages
		For byPage = 1 To intCount
			
			'move to the next cell
			If i Mod 2 = 0 Then
				' Even rows go in the right cell and odd rows in the left. Tracing 16 rows: i = 0
				' fills table 1 right, the recordset jumps three rows to i = 3 for table 1 left,
				' then one row to i = 4 for table 2 right, and so on. The front sides therefore
				' hold rows 1/4, 5/8, 9/12 and 13/16 (one-based), right cell first.
				Call WordMoveToNextCellForDorberex()
			End If
            ' The first four rows (i from 0 to 3) get no running header; from i = 4 on, right-cell
            ' pages carry the title and left-cell pages the author.
            If i > 3 Then
                With MyWord.Selection
                    .Font.Size = 8
                    .Font.Name = "Microsoft San Serif"
                    .Font.Color = RGB(12, 12, 12)
                    If i Mod 2 = 0 Then
                        .TypeText(vbNewLine & pageheader & vbNewLine & vbNewLine)
                    Else
                        .TypeText(vbNewLine & titlePrint & vbNewLine & vbNewLine)
                    End If
                End With
            End If


            With MyWord.Selection
				.Font.Size = 11
				.Font.Name = "Microsoft San Serif"
				.Font.Color = RGB(0, 0, 0)
                .TypeText(rsDorberexBook.Fields("PageContent").Value & vbNewLine)
            End With
			
			With MyWord.Selection
                ' Page numbers print as i - 3, so i = 4 is page 1; rows with blank content get no
                ' number.
                If i > 3 And Len(Trim(rsDorberexBook.Fields("PageContent").Value)) > 0 Then
                    .Font.Size = 8
                    .Font.Name = "Microsoft San Serif"
                    .Font.Color = RGB(12, 12, 12)
                    ' Near the end of the book (i + 3 > intRecords, e.g. i = 15 with 16 rows),
                    ' GetFillerLines output and ten blank lines are typed before the number
                    ' instead of the number following the text directly.
                    If i + 3 > intRecords Then
                        ws = GetFillerLines(CStr(rsDorberexBook.Fields("PageContent").Value))
                        .TypeText(ws & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & myfuncCenteredLine(CStr(i - 3)))
                    Else
                        .TypeText(myfuncCenteredLine(CStr(i - 3)) & vbNewLine)
                    End If
                    ws = ""
                End If
            End With
			' Recordset and selection move together. After an even row, the recordset skips ahead
			' three rows and the selection goes back to the left cell of the same table. After an
			' odd row, the next row belongs to the next table.
			If i Mod 2 = 0 Then
				rsDorberexBook.Move(3)
				Call WordMoveToPreviousCellForDorberex()
			Else
				rsDorberexBook.MoveNext()
				Call WordMoveToNextTableForDorberex()
			End If
			
			' Recomputed from the recordset after each move, so the Move calls above alone fix the
			' order of rows.
			i = rsDorberexBook.AbsolutePosition - 1
		Next byPage
		System.Windows.Forms.Application.DoEvents()
		' Word is shown and minimized rather than closed, and the saved document remains open in
		' it.
		MyWord.Visible = True
		WordGlobal_definst.Application.WindowState = Microsoft.Office.Interop.Word.WdWindowState.wdWindowStateMinimize
		' An existing file of the same name is sent to the Recycle Bin first, so SaveAs writes a
		' fresh file.
		If System.IO.File.Exists(sUserDocPath & "\" & sReturn & "_FrontPrint.doc") Then
			FileIO.FileSystem.DeleteFile(sUserDocPath & "\" & sReturn & "_FrontPrint.doc", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
		End If
		
		WordGlobal_definst.ActiveDocument.SaveAs(sUserDocPath & "\" & sReturn & "_FrontPrint.doc")
		System.Windows.Forms.Application.DoEvents()
		' Only the references are released; Word is not told to quit.
		MyWord = Nothing
		GC.Collect()
		MyDoc = Nothing
		GC.Collect()
		
		System.Windows.Forms.Application.DoEvents()
		PrintAsWordFirstHalf = True
		
	End Function
	
	Public Function PrintAsWordSecondHalf() As Boolean
		
		Dim MyDoc As Microsoft.Office.Interop.Word.Document
		Dim intRecords As Short
		Dim intCount As Short
		Dim i As Short
		Dim ws As String
		Dim pageheader As String
		Dim byPage As Short
		Dim titlePrint As String
		Dim sReturn As String
		
		If Len(rsDorberexLibrary.Fields("BookTitle").Value) < 200 Then
			sReturn = MonkeyCull(CStr(rsDorberexLibrary.Fields("BookTitle").Value), True, True)
		Else
			sReturn = MonkeyCull(Mid(rsDorberexLibrary.Fields("BookTitle").Value, 1, 200), True, True)
		End If
		
		pageheader = myfuncCenteredLine(CStr(rsDorberexLibrary.Fields("BookTitle").Value))
		titlePrint = myfuncCenteredLine(CStr(rsDorberexLibrary.Fields("BookAuthor").Value))
		intRecords = rsDorberexBook.RecordCount
		ws = ""
		
		' Back sides are written from the second-to-last row backwards; with 16 rows this starts
		' at row 15 (i = 14).
		rsDorberexBook.MoveLast()
        rsDorberexBook.MovePrevious()
        i = rsDorberexBook.AbsolutePosition - 1
		intCount = intRecords \ 2
		
		'First, initiate an instance of Word . . .
		On Error Resume Next
		MyWord = GetObject(, "Word.application")
		
		If MyWord Is Nothing Then
			Err.Clear()
			MyWord = Nothing
			GC.Collect()
			MyWord = CreateObject("Word.Application")
		End If
		
		Call DetectWord()
		'add a new doumentb
		MyDoc = MyWord.Documents.Add()
		'set up the page
		Call WordPageSetupForDorberex()
		System.Windows.Forms.Application.DoEvents()
		'make some tables and insert breaks
		For byPage = 1 To intCount \ 2
			Call WordCreateATableAndBreakForDorberex()
			System.Windows.Forms.Application.DoEvents()
		Next byPage
		'delete last page return
		Call WordTrimLastPageForDorberex()
		System.Windows.Forms.Application.DoEvents()
		'move to the first table
		Call WordMoveToFirstTableForDorberex()
		' Back sides start in the right cell of the first table, where the first row written (an
		' even i) belongs.
		Call WordMoveToNextCellForDorberex()
		System.Windows.Forms.Application.DoEvents()
		'start writing the data to the pages
		For byPage = 1 To intCount
			
            If i > 3 Then
                With MyWord.Selection
                    .Font.Size = 8
                    .Font.Name = "Microsoft San Serif"
                    .Font.Color = RGB(12, 12, 12)
                    If i Mod 2 = 0 Then
                        .TypeText(vbNewLine & pageheader & vbNewLine & vbNewLine)
                    Else
                        .TypeText(vbNewLine & titlePrint & vbNewLine & vbNewLine)
                    End If
                End With
            End If

            ' When blnPrintComment is set, the library's BookComment is typed ahead of the row
            ' with i = 1, the book's second row. This backward walk reaches that row last, in the
            ' left cell of the final table.
            If blnPrintComment And i = 1 Then
                With MyWord.Selection
                    .Font.Size = 11
                    .Font.Name = "Microsoft San Serif"
                    .Font.Color = RGB(0, 0, 0)
                    .TypeText(rsDorberexLibrary.Fields("BookComment").Value & vbNewLine)
                End With
            End If


            With MyWord.Selection
                .Font.Size = 11
                .Font.Name = "Microsoft San Serif"
                .Font.Color = RGB(0, 0, 0)
                .TypeText(rsDorberexBook.Fields("PageContent").Value & vbNewLine)
            End With

            With MyWord.Selection
                If i > 3 And Len(Trim(rsDorberexBook.Fields("PageContent").Value)) > 0 Then
                    .Font.Size = 8
                    .Font.Name = "Microsoft San Serif"
                    .Font.Color = RGB(12, 12, 12)
                    ' Filler applies only to the highest rows (with 16 rows only i = 14, the first
                    ' one written here), and uses nine blank lines rather than the ten used on the
                    ' front.
                    If i + 3 > intRecords Then
                        ws = GetFillerLines(CStr(rsDorberexBook.Fields("PageContent").Value))
                        .TypeText(ws & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & myfuncCenteredLine(CStr(i - 3)))
                    Else
                        .TypeText(myfuncCenteredLine(CStr(i - 3)) & vbNewLine)
                    End If
                    ws = ""
                End If
            End With

            ' Trace for 16 rows: i = 14 goes right, and one step back gives i = 13 on the left.
            ' Three steps back then give i = 10 in the next table's right cell. The tables hold
            ' rows 15/14, 11/10, 7/6 and 3/2 (one-based), the reverse of the front-side table
            ' order.
            If i Mod 2 = 0 Then
                rsDorberexBook.MovePrevious()
                Call WordMoveToPreviousCellForDorberex()

            Else
                rsDorberexBook.MovePrevious()
                rsDorberexBook.MovePrevious()
                rsDorberexBook.MovePrevious()
                Call WordMoveToNextTableForDorberex()
                ' GoTo lands in the first (left) cell of the next table, so one more cell move
                ' reaches the right cell.
                Call WordMoveToNextCellForDorberex()
            End If

            i = rsDorberexBook.AbsolutePosition - 1
		Next byPage
		
		MyWord.Visible = True
		WordGlobal_definst.Application.WindowState = Microsoft.Office.Interop.Word.WdWindowState.wdWindowStateMinimize
		System.Windows.Forms.Application.DoEvents()
		' A separate _BackPrint name keeps this document from replacing the front-side file.
		If System.IO.File.Exists(sUserDocPath & "\" & sReturn & "_BackPrint.doc") Then
			FileIO.FileSystem.DeleteFile(sUserDocPath & "\" & sReturn & "_BackPrint.doc", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
		End If
		WordGlobal_definst.ActiveDocument.SaveAs(sUserDocPath & "\" & sReturn & "_BackPrint.doc")
		System.Windows.Forms.Application.DoEvents()
		MyWord = Nothing
		GC.Collect()
		MyDoc = Nothing
		GC.Collect()
		
		System.Windows.Forms.Application.DoEvents()
		PrintAsWordSecondHalf = True
		
	End Function
	
	''' <summary>
	''' Sets the active document to landscape 11 x 8.5 inch paper with narrow margins, and turns off
	''' Word's spelling and grammar checks.
	''' </summary>
	Public Sub WordPageSetupForDorberex()
		
		'set up the margins size for book handling
		With MyWord.ActiveDocument.PageSetup
			.LineNumbering.Active = False
			.Orientation = Microsoft.Office.Interop.Word.WdOrientation.wdOrientLandscape
			.TopMargin = WordGlobal_definst.InchesToPoints(0.5) 'default is 1 inch
			.BottomMargin = WordGlobal_definst.InchesToPoints(0.25) 'default is 1 inch
			.LeftMargin = WordGlobal_definst.InchesToPoints(0.5) 'default is 1.25 inches
			.RightMargin = WordGlobal_definst.InchesToPoints(0.25) 'default is 1.25 inches
			.Gutter = WordGlobal_definst.InchesToPoints(0)
			.HeaderDistance = WordGlobal_definst.InchesToPoints(0.25)
			.FooterDistance = WordGlobal_definst.InchesToPoints(0.25)
			.PageWidth = WordGlobal_definst.InchesToPoints(11) 'default is 8.5 inches
			.PageHeight = WordGlobal_definst.InchesToPoints(8.5)
			.FirstPageTray = Microsoft.Office.Interop.Word.WdPaperTray.wdPrinterDefaultBin
			.OtherPagesTray = Microsoft.Office.Interop.Word.WdPaperTray.wdPrinterDefaultBin
			.SectionStart = Microsoft.Office.Interop.Word.WdSectionStart.wdSectionNewPage
			.OddAndEvenPagesHeaderFooter = False
			.DifferentFirstPageHeaderFooter = False
			.VerticalAlignment = Microsoft.Office.Interop.Word.WdVerticalAlignment.wdAlignVerticalTop
			.SuppressEndnotes = False
			.MirrorMargins = False
			.TwoPagesOnOne = False
			.GutterPos = Microsoft.Office.Interop.Word.WdGutterStyle.wdGutterPosLeft
			
		End With
		
		' These are application-level options, so they stay in effect in the Word instance after
		' this document is saved.
		With MyWord.Options
			.CheckSpellingAsYouType = False
			.CheckGrammarAsYouType = False
			.SuggestSpellingCorrections = False
			.SuggestFromMainDictionaryOnly = False
			.CheckGrammarWithSpelling = False
			.ShowReadabilityStatistics = False
			.IgnoreUppercase = True
			.IgnoreMixedDigits = True
			.IgnoreInternetAndFileAddresses = True
			.AllowCombinedAuxiliaryForms = True
			.EnableMisusedWordsDictionary = False
			.AllowCompoundNounProcessing = True
			.UseGermanSpellingReform = False
			
		End With
		
		' Hides spelling and grammar marks in this document on top of the option changes above.
		WordGlobal_definst.ActiveDocument.ShowGrammaticalErrors = False
		WordGlobal_definst.ActiveDocument.ShowSpellingErrors = False
		
	End Sub
	
	''' <summary>
	''' Adds a one-row, two-column table at the selection with every border removed and the first
	''' column fixed at 5.8 inches. It then goes to the end of the document and inserts a page
	''' break, so repeated calls build one table per page.
	''' </summary>
	Public Sub WordCreateATableAndBreakForDorberex()
		
		'create the table and the page break at the end of the table
		
		MyWord.ActiveDocument.Tables.Add(Range:=WordGlobal_definst.Selection.Range, NumRows:=1, NumColumns:=2, DefaultTableBehavior:=Microsoft.Office.Interop.Word.WdDefaultTableBehavior.wdWord9TableBehavior, AutoFitBehavior:=Microsoft.Office.Interop.Word.WdAutoFitBehavior.wdAutoFitFixed)
		MyWord.Selection.Tables(1).Select()
		
		With MyWord.Selection.Tables(1)
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderLeft).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderRight).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderBottom).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderVertical).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderDiagonalDown).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderDiagonalUp).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders.Shadow = False
		End With
		
		With MyWord.Options
			' Only Word's defaults for new borders are set here; the table's own borders stay
			' removed.
			.DefaultBorderLineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
			.DefaultBorderLineWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
			.DefaultBorderColor = Microsoft.Office.Interop.Word.WdColor.wdColorAutomatic
		End With
		
		'this sets the cell width
		MyWord.Selection.Tables(1).Columns(1).PreferredWidthType = Microsoft.Office.Interop.Word.WdPreferredWidthType.wdPreferredWidthPoints
		MyWord.Selection.Tables(1).Columns(1).PreferredWidth = WordGlobal_definst.InchesToPoints(5.8)
		
		' Moving to the story end first puts the break after the table, so the next call adds its
		' table on a new page.
		WordGlobal_definst.Selection.EndKey(Microsoft.Office.Interop.Word.WdUnits.wdStory)
		WordGlobal_definst.Selection.InsertBreak((Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak))
		
	End Sub
	
	''' <summary>
	''' Builds the same table as WordCreateATableAndBreakForDorberex but adds no page break, leaving
	''' the table selected.
	''' </summary>
	Public Sub WordCreateATableForDorberex()
		
		'create the table
		
		MyWord.ActiveDocument.Tables.Add(Range:=WordGlobal_definst.Selection.Range, NumRows:=1, NumColumns:=2, DefaultTableBehavior:=Microsoft.Office.Interop.Word.WdDefaultTableBehavior.wdWord9TableBehavior, AutoFitBehavior:=Microsoft.Office.Interop.Word.WdAutoFitBehavior.wdAutoFitFixed)
		MyWord.Selection.Tables(1).Select()
		
		With MyWord.Selection.Tables(1)
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderLeft).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderRight).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderBottom).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderVertical).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderDiagonalDown).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderDiagonalUp).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
			.Borders.Shadow = False
		End With
		
		With MyWord.Options
			.DefaultBorderLineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
			.DefaultBorderLineWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
			.DefaultBorderColor = Microsoft.Office.Interop.Word.WdColor.wdColorAutomatic
		End With
		
		'this sets the cell width
		MyWord.Selection.Tables(1).Columns(1).PreferredWidthType = Microsoft.Office.Interop.Word.WdPreferredWidthType.wdPreferredWidthPoints
		MyWord.Selection.Tables(1).Columns(1).PreferredWidth = WordGlobal_definst.InchesToPoints(5.8)
		
	End Sub
	
	Public Sub WordMoveToFirstTableForDorberex()
		
		' The document was empty when the tables were added from its start, so the document start
		' is the first cell of the first table.
		MyWord.Selection.HomeKey(Microsoft.Office.Interop.Word.WdUnits.wdStory)
		
	End Sub
	
	Public Sub WordMoveToNextCellForDorberex()
		
		' From the left cell of a two-cell table, one cell to the right reaches the right cell.
		MyWord.Selection.MoveRight(Microsoft.Office.Interop.Word.WdUnits.wdCell, 1)
		
	End Sub
	
	Public Sub WordMoveToPreviousCellForDorberex()
		
		' From the right cell of a two-cell table, one cell to the left reaches the left cell.
		MyWord.Selection.MoveLeft(Microsoft.Office.Interop.Word.WdUnits.wdCell, 1)
		
	End Sub
	
	Public Sub WordMoveToNextTableForDorberex()
		
		' Lands at the start of the next table, which is its left cell.
		MyWord.Selection.GoTo(Microsoft.Office.Interop.Word.WdGoToItem.wdGoToTable, Microsoft.Office.Interop.Word.WdGoToDirection.wdGoToNext)
		
	End Sub
	
	Public Sub WordMoveToPreviousTableForDorberex()
		
		MyWord.Selection.GoTo(Microsoft.Office.Interop.Word.WdGoToItem.wdGoToTable, Microsoft.Office.Interop.Word.WdGoToDirection.wdGoToPrevious)
		
	End Sub
	
	Public Sub WordTrimLastPageForDorberex()
		' Deletes the single character before the end of the document.
		MyWord.Selection.EndKey(Microsoft.Office.Interop.Word.WdUnits.wdStory)
		MyWord.Selection.TypeBackspace()
		
	End Sub
	
	''' <summary>
	''' Finds a top-level window of class OPUSAPP and, if one exists, sends it message 1042 with
	''' both parameters zero; when none is found it returns without doing anything.
	''' </summary>
	Public Sub DetectWord()
		
		Dim Pic As Integer
		Pic = FindWindow("OPUSAPP", vbNullString) 'Find the wordclass.
		If Pic = 0 Then
			Exit Sub '(Word is asleep.) Exit sub.
		End If
		SendMessage(Pic, 1042, 0, 0)
		
	End Sub
	
	''' <summary>
	''' Maps the lower-cased name to a window class and reports whether a top-level window of that
	''' class exists. Names not in the list return False without any lookup; an error shows a
	''' message box and also returns False.
	''' </summary>
	Function IsAppRunning(ByVal sAppName As String) As Boolean
		
		Dim sClass As String
		Dim lhWnd As Integer
		
		On Error GoTo IsAppRunning_err
		
		Select Case LCase(sAppName)
			Case "excel2000"
				sClass = "XLMain"
			Case "word2000"
				sClass = "OpusApp"
			Case "access2000"
				sClass = "OMain"
			Case "powerpoint2000"
				sClass = "PP9FrameClass"
			Case "outlook2000"
				sClass = "rctrl_renwnd32"
			Case "calculator"
				sClass = "SciCalc"
			Case Else
				sClass = ""
		End Select
		
		If sClass = "" Then
			IsAppRunning = False
			Exit Function
		End If
		
		lhWnd = FindWindow(sClass, vbNullString)
		
		If lhWnd = 0 Then
			IsAppRunning = False
		Else
			IsAppRunning = True
		End If
		
		Exit Function
		
IsAppRunning_err: 
		
		IsAppRunning = False
		MsgBox("Unable To determine if the application " & sAppName & " is open, or if it is pull it up.", MsgBoxStyle.Critical)
		On Error GoTo 0
		
	End Function
End Module
