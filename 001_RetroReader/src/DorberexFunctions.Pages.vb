' Splits the current book's stored lines into numbered pages saved in PagesTbl, then shows those
' pages two at a time in the viewer. RipToPages reads rsLines and writes through rsDorberexBook: a
' title page, three empty pages, the text pages, then blank pages until the count is a multiple of
' four. PresentAPage reads the same rsDorberexBook, so it needs that recordset open on the book's
' pages, as RipToPages leaves it. Both rely on module-level state such as lngCurrentBookID,
' nLinesPerPage and the current rsDorberexLibrary row.
Imports ADODB

Partial Module DorberexFunctions

    Public Sub RipToPages()

        ' Requery and MoveFirst put rsLines at its first line, so the page loop below starts from
        ' the beginning of the book.
        rsLines.Requery()
        Application.DoEvents()
        rsLines.MoveFirst()
        Application.DoEvents()
        Dim x As Short
        Dim nPage As Short = 0
        Dim PageString As String

        If rsDorberexBook Is Nothing = False Then
            ' State is a bit mask, so the And tests only the open flag; an earlier recordset is
            ' closed before the variable is replaced.
            If rsDorberexBook.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsDorberexBook.Close()
            End If
        End If

        rsDorberexBook = New ADODB.Recordset
        SQLDorberexBook = "SELECT BookID, PageNumber,  PageContent FROM PagesTbl WHERE BookID=" & lngCurrentBookID & " ORDER BY PageNumber ASC"
        ' A static cursor with batch-optimistic locking keeps added rows in a local set. Each
        ' AddNew below is followed by UpdateBatch, which writes that row at once and keeps
        ' RecordCount counting it.
        rsDorberexBook.Open(SQLDorberexBook, cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        rsDorberexBook.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly
        rsLines.MoveFirst()
        Application.DoEvents()

        'Right here, send the book thru the fix caps. 
        If blnFixCapitalization = True Then
            ' The status label and the tray icon tooltip show the same text, and Refresh repaints
            ' the form so the user sees the current step.
            frmCreateNewDorberex.lblSCHelp.Text = "Re-formatting words in all caps."
            frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
            frmCreateNewDorberex.Refresh()
            For x = 0 To rsDorberexBook.RecordCount - 1
                rsLines.MoveNext()
            Next
            rsLines.MoveFirst()
        End If

        frmCreateNewDorberex.lblSCHelp.Text = "Creating Title Page"
        frmCreateNewDorberex.NotifyIcon1.Text = frmCreateNewDorberex.lblSCHelp.Text
        frmCreateNewDorberex.Refresh()


        ' Record 0 is the title page: six empty lines, then the title, "by" and the author, each
        ' passed through MyFuncCenteredLine.
        PageString = "" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & MyFuncCenteredLine(CStr(rsDorberexLibrary.Fields("BookTitle").Value)) & vbCrLf & MyFuncCenteredLine(" by ") & vbCrLf & MyFuncCenteredLine(CStr(rsDorberexLibrary.Fields("BookAuthor").Value))
        ' The 26 extra line breaks push the two closing lines toward the bottom of the title page.
        For x = 0 To 25
            PageString = PageString & vbCrLf
        Next x
        PageString = PageString & MyFuncCenteredLine("Printed with the Retro Reader Library program") & vbCrLf & MyFuncCenteredLine("available from www.bookviewer.example")

        rsDorberexBook.AddNew()
        rsDorberexBook.Fields("BookID").Value = lngCurrentBookID
        rsDorberexBook.Fields("PageNumber").Value = nPage
        rsDorberexBook.Fields("PageContent").Value = PageString
        rsDorberexBook.UpdateBatch()

        nPage += 1
        PageString = ""

        ' Records 1 to 3 are empty pages, so text starts at record 4. PresentAPage depends on this
        ' offset.
        For x = 1 To 3
            rsDorberexBook.AddNew()
            rsDorberexBook.Fields("BookID").Value = lngCurrentBookID
            rsDorberexBook.Fields("PageNumber").Value = nPage
            rsDorberexBook.Fields("PageContent").Value = PageString
            rsDorberexBook.UpdateBatch()

            nPage += 1
        Next x

        Do
            PageString = ""
            ' Each page joins up to nLinesPerPage lines with no separator added. For example, with
            ' 95 lines and 40 per page, records 4, 5 and 6 get 40, 40 and 15 lines.
            For x = 1 To nLinesPerPage
                If rsLines.EOF Then
                    Exit For
                Else
                    PageString = PageString & rsLines.Fields("LineContent").Value
                End If
                rsLines.MoveNext()
            Next

            rsDorberexBook.AddNew()
            rsDorberexBook.Fields("BookID").Value = lngCurrentBookID
            rsDorberexBook.Fields("PageNumber").Value = nPage
            rsDorberexBook.Fields("PageContent").Value = PageString
            rsDorberexBook.UpdateBatch()

            PageString = ""
            nPage += 1
            ' The exit is checked after the page is written, so a partial last page is kept. When
            ' the lines fill the last page exactly, no extra empty page is made.
            If rsLines.EOF = True Then
                Exit Do
            End If

        Loop

        Application.DoEvents()

        ' Up to three blank pages are added, with PageString already empty, so the total is a
        ' multiple of four. For example, 7 records gives 7 Mod 4 = 3, so one page is added and 8
        ' Mod 4 = 0 stops it.
        If rsDorberexBook.RecordCount Mod 4 Then
            rsDorberexBook.AddNew()
            rsDorberexBook.Fields("BookID").Value = lngCurrentBookID
            rsDorberexBook.Fields("PageNumber").Value = nPage
            rsDorberexBook.Fields("PageContent").Value = PageString
            rsDorberexBook.UpdateBatch()
            nPage += 1
            If rsDorberexBook.RecordCount Mod 4 Then
                rsDorberexBook.AddNew()
                rsDorberexBook.Fields("BookID").Value = lngCurrentBookID
                rsDorberexBook.Fields("PageNumber").Value = nPage
                rsDorberexBook.Fields("PageContent").Value = PageString
                rsDorberexBook.UpdateBatch()
                nPage += 1
                If rsDorberexBook.RecordCount Mod 4 Then

                    rsDorberexBook.AddNew()
                    rsDorberexBook.Fields("BookID").Value = lngCurrentBookID
                    rsDorberexBook.Fields("PageNumber").Value = nPage
                    rsDorberexBook.Fields("PageContent").Value = PageString
                    rsDorberexBook.UpdateBatch()
                    nPage += 1
                End If
            End If

        End If

        Application.DoEvents()
        ' Requery reloads the saved pages in PageNumber order for PresentAPage.
        rsDorberexBook.Requery()
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' nPage is ByRef, so the caller gets back the clamped, even index that was actually shown.
    ''' </summary>
    Public Function PresentAPage(ByRef nPage As Short) As Boolean


        Dim PageText As String
        Dim FillString As String

        'Same with this monkey. We want to be at least on page 4 to see the title page. 
        If nPage < 4 Then nPage = 4
        If nPage > rsDorberexBook.RecordCount - 1 Then nPage = rsDorberexBook.RecordCount - 1
        'We want to check for an odd page. Odd pages are left hand pages.
        If nPage Mod 2 Then nPage = nPage - 1

        PageText = ""
        ' This is reached only when the upper clamp pulled nPage below 4, which happens when the
        ' book has one or two records.
        If nPage = 0 Then nCurrentPage = 0

        PageText = MyFuncCenteredLine(Replace(strCurrentBookTitle, "''", "'")) & Environment.NewLine

        ' Start value 1 is adBookmarkFirst, so this moves nPage rows from the first record. Record
        ' nPage then has AbsolutePosition nPage + 1, counted from 1.
        rsDorberexBook.Move(nPage, 1)
        frmDorberexViewer.Text1.Text = PageText & Environment.NewLine & rsDorberexBook.Fields("PageContent").Value

        'Put down the end of chapter (note page) info, but only if we are not on a note page anymore. 
        If rsDorberexBook.AbsolutePosition > 3 And rsDorberexBook.Fields("PageContent").Value <> "" Then
            'got to check if the next page is the very last one. If so, don't put the next page note on that page. 
            If rsDorberexBook.AbsolutePosition + 3 >= rsDorberexBook.RecordCount Then
                FillString = GetFillerLines(CStr(rsDorberexBook.Fields("PageContent").Value))
                frmDorberexViewer.Text1.Text = frmDorberexViewer.Text1.Text & FillString & Environment.NewLine & MyFuncCenteredLine(nPage - 3)
            Else
                frmDorberexViewer.Text1.Text = frmDorberexViewer.Text1.Text & Environment.NewLine & MyFuncCenteredLine(nPage - 3)
            End If
        End If

        PageText = ""
        'This puts the next page on the right page.
        If rsDorberexBook.AbsolutePosition <> rsDorberexBook.RecordCount Then
            rsDorberexBook.MoveNext()
            PageText = MyFuncCenteredLine(strCurrentBookAuthor) & Environment.NewLine
            frmDorberexViewer.Text2.Text = PageText & Environment.NewLine & rsDorberexBook.Fields("PageContent").Value
            If rsDorberexBook.AbsolutePosition > 3 And rsDorberexBook.Fields("PageContent").Value <> "" Then
                'got to check if the next page is the very last one. If so, don't put the next page note on that page. 
                If rsDorberexBook.AbsolutePosition + 3 >= rsDorberexBook.RecordCount Then
                    FillString = GetFillerLines(CStr(rsDorberexBook.Fields("PageContent").Value))
                    frmDorberexViewer.Text2.Text = frmDorberexViewer.Text2.Text & FillString & Environment.NewLine & MyFuncCenteredLine(nPage - 2)
                Else
                    frmDorberexViewer.Text2.Text = frmDorberexViewer.Text2.Text & Environment.NewLine & MyFuncCenteredLine(nPage - 2)
                End If
            End If
        Else : frmDorberexViewer.Text2.Text = ""
        End If
        nCurrentPage = nPage
        ' BookPageCount minus 4 leaves out the title page and the three empty pages from the
        ' total.
        frmDorberexViewer.mnuPagePosition.Text = "Page " & nPage - 3 & " of " & rsDorberexLibrary.Fields("BookPageCount").Value - 4

        ' A bookmark is shown only when BookMarkedAt equals this even left-hand index, so it
        ' matches one spread at a time.
        If nCurrentPage = rsDorberexLibrary.Fields("BookMarkedAt").Value Then
            frmDorberexViewer.lnBookmark.Visible = True
        Else : frmDorberexViewer.lnBookmark.Visible = False
        End If

    End Function

End Module
