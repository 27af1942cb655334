' Exports the library book selected in the list into a standalone export file, and supports
' picking such a file for import and opening catalog web pages. The export first copies a bundled
' template database to a temporary file in the settings folder. It then reads the book's row,
' pages, chapters, all categories and the book's category links from the library through GetRS,
' and appends them through one ADO connection to the temporary copy. The connection is closed
' before the temporary file is moved into the export folder under a name derived from the list
' entry, and on any failure the temporary file is deleted instead.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports ADODB
Imports Ionic.Zip
Imports Microsoft.Win32

Partial Friend Class frmDorberexLibrary
    Inherits System.Windows.Forms.Form

#Region "Public Functions"

    Private Sub actuallyExportABook()

        ' A failing step jumps to the cleanup at ExportErr, which discards the partial export and
        ' reports the failure instead of the success message.
        On Error GoTo ExportErr

        ' Both guards return silently, with no message, when the list is empty or nothing is
        ' selected.
        If Me.lstbxBooks.Items.Count < 1 Then Exit Sub
        If Me.lstbxBooks.SelectedIndex < 0 Then Exit Sub

        ' The book ID is copied from lngCurrentBookID once, so every query below uses the same ID
        ' even though DoEvents lets other UI events run during the copy.
        Dim lngBookID As Integer = lngCurrentBookID
        Dim cnSource As ADODB.Connection
        Dim rsSource As ADODB.Recordset
        Dim rsDest As ADODB.Recordset
        Dim sNewFileName As String
        Dim sRename As String
        Dim sExportDir As String

        ' Exports go to the Exports subfolder when it already exists; otherwise they go to the
        ' documents root, since this code never creates the folder.
        If Directory.Exists(sUserDocPath & "\My eBooks\Exports\") Then
            sExportDir = sUserDocPath & "\My eBooks\Exports\"
        Else
            sExportDir = sUserDocPath & "\"
        End If

        ' The file name is the selected entry's display text with apostrophes removed, then passed
        ' through replaceThese with the genreplaceChars set.
        sRename = DorberexFunctions.replaceThese((Replace(CType(lstbxBooks.Items(lstbxBooks.SelectedIndex), BookListItem).ToString, "'", "")), genreplaceChars, "", True, 1, True, "", True)
        ' Names are cut to their first 128 characters, so a 200-character title keeps characters 1
        ' to 128 before ".rre" is added.
        If Len(sRename) > 128 Then sRename = Mid(sRename, 1, 128)
        sNewFileName = sExportDir & sRename & ".rre"

        If File.Exists(sNewFileName) Then
            If blnOverWriteOnRREExport = False Then
                MsgBox("Exported book already exists. Not overwriting.")
                Exit Sub
            Else
                ' When overwriting is allowed, the old export goes to the Recycle Bin rather than
                ' being deleted outright, and File.Move later needs the name to be free.
                FileIO.FileSystem.DeleteFile(sNewFileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            End If
        End If

        If File.Exists(sApplicationDataPath & "\RetroReader\Settings\ExportTemp.rre") Then
            Kill(sApplicationDataPath & "\RetroReader\Settings\ExportTemp.rre")
            Application.DoEvents()
        End If

        ' The template already holds the destination tables, so the copies below only append rows;
        ' passing True lets File.Copy replace a leftover temporary file.
        System.IO.File.Copy(My.Application.Info.DirectoryPath & "\bin\Export.rrs", sApplicationDataPath & "\RetroReader\Settings\ExportTemp.rre", True)

        cnSource = Nothing
        rsDest = Nothing

        'Open DB connection to source DB

        rsSource = DorberexFunctions.GetRS("SELECT * FROM BooksTbl WHERE BookID=" & CStr(lngBookID), "")
        ' Only a book found exactly once is exported; zero or duplicate matches go straight to
        ' ExportErr and show the error message.
        If rsSource.RecordCount = 1 Then
            rsSource.MoveFirst()
            Dim sDBPath As String

            sDBPath = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = " & "YOUR_EXPORT_DB_PASSWORD" & ";Data Source=" & sApplicationDataPath & "\RetroReader\Settings\ExportTemp.rre;"

            cnSource = New ADODB.Connection
            cnSource.CursorLocation = CursorLocationEnum.adUseClient
            ' The client-side cursor gives static recordsets with usable RecordCount values, which
            ' the loops below depend on.
            cnSource.Open(sDBPath & "Mode=Read|Write")

            'Fill our recordset with data using a SQL query
            rsDest = New ADODB.Recordset()
            ' The batch-optimistic lock type means AddNew changes are written only when
            ' UpdateBatch is called.
            rsDest.Open("SELECT * FROM BooksTbl", cnSource, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)

            rsDest.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly
            rsDest.AddNew()

            Dim I As Double
            ' Columns are copied by position, so each template table must have the same column
            ' count and order as its library counterpart; otherwise indexing fails or values land
            ' in the wrong columns.
            For I = 0 To rsSource.Fields.Count - 1
                rsDest.Fields(I).Value = rsSource.Fields(I).Value
            Next
            ' The book row is committed before the recordset is closed, so the template's BooksTbl
            ' now has this one new row.
            rsDest.UpdateBatch(ADODB.AffectEnum.adAffectAll)

            rsSource.Close()
            rsDest.Close()

            Dim lngPageCounter As Double

            'transfer pages
            rsSource = DorberexFunctions.GetRS("SELECT * FROM PagesTbl WHERE BookID=" & CStr(lngBookID), "")
            ' The same recordset object is reopened on the destination's pages table so new page
            ' rows can be appended to it.
            rsDest.Open("SELECT * FROM PagesTbl WHERE BookID=" & CStr(lngBookID), cnSource, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
            rsDest.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly

            ' Chapters and categories are exported only inside this branch, so a book with no
            ' pages is never exported at all.
            If Not rsSource.RecordCount < 1 Then

                rsSource.MoveFirst()
                ' The loop runs RecordCount times and moves forward only between rows. With 3
                ' pages the counter takes 0, 1 and 2, MoveNext is called after 0 and 1, and the
                ' cursor never moves past the last record.
                For lngPageCounter = 0 To rsSource.RecordCount - 1
                    rsDest.AddNew()
                    For I = 0 To rsSource.Fields.Count - 1
                        rsDest.Fields(I).Value = rsSource.Fields(I).Value
                    Next
                    ' Each row is committed as soon as it is added, so a failure partway leaves
                    ' earlier rows in the temporary file; that file is deleted in ExportErr.
                    rsDest.UpdateBatch(ADODB.AffectEnum.adAffectAll)
                    If Not lngPageCounter = rsSource.RecordCount - 1 Then
                        rsSource.MoveNext()
                    End If
                Next
                ' DoEvents keeps the form responsive between tables, and it can run other event
                ' handlers while the export is still in progress.
                Application.DoEvents()

                'transfer chapters
                rsSource.Close()
                rsSource = DorberexFunctions.GetRS("SELECT * FROM ChapsTbl WHERE BookID=" & CStr(lngBookID), "")
                ' GetRS results are checked for Nothing here; a missing or empty chapter set is
                ' skipped, and the export continues.
                If Not rsSource Is Nothing Then
                    If rsSource.RecordCount > 0 Then
                        rsSource.MoveFirst()
                        ' The destination recordset must be closed before it can be reopened on
                        ' another table.
                        If rsDest.State And ADODB.ObjectStateEnum.adStateOpen Then
                            rsDest.Close()
                        End If
                        rsDest.Open("SELECT * FROM ChapsTbl", cnSource, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                        rsDest.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly
                        For lngPageCounter = 0 To rsSource.RecordCount - 1
                            rsDest.AddNew()
                            For I = 0 To rsSource.Fields.Count - 1
                                rsDest.Fields(I).Value = rsSource.Fields(I).Value
                            Next
                            rsDest.UpdateBatch(ADODB.AffectEnum.adAffectAll)
                            If Not lngPageCounter = rsSource.RecordCount - 1 Then
                                rsSource.MoveNext()
                            End If
                        Next
                        Application.DoEvents()
                    End If
                End If

                'transfer categories
                If Not rsSource Is Nothing AndAlso CBool(rsSource.State And ADODB.ObjectStateEnum.adStateOpen) Then rsSource.Close()
                ' The whole categories table is copied without a book filter, so the export
                ' carries every category and the book's links in BooksCategoriesTbl can be
                ' resolved.
                rsSource = DorberexFunctions.GetRS("SELECT * FROM CategoriesTbl", "")
                If Not rsSource Is Nothing Then
                    If rsSource.RecordCount > 0 Then
                        rsSource.MoveFirst()
                        If rsDest.State And ADODB.ObjectStateEnum.adStateOpen Then
                            rsDest.Close()
                        End If
                        rsDest.Open("SELECT * FROM CategoriesTbl", cnSource, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                        rsDest.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly
                        For lngPageCounter = 0 To rsSource.RecordCount - 1
                            rsDest.AddNew()
                            For I = 0 To rsSource.Fields.Count - 1
                                rsDest.Fields(I).Value = rsSource.Fields(I).Value
                            Next
                            rsDest.UpdateBatch(ADODB.AffectEnum.adAffectAll)
                            If Not lngPageCounter = rsSource.RecordCount - 1 Then
                                rsSource.MoveNext()
                            End If
                        Next
                        Application.DoEvents()
                    End If
                End If

                'transfer categories info
                If Not rsSource Is Nothing AndAlso CBool(rsSource.State And ADODB.ObjectStateEnum.adStateOpen) Then rsSource.Close()
                ' Only this book's category links are copied, and they refer to the categories
                ' copied just before.
                rsSource = DorberexFunctions.GetRS("SELECT * FROM BooksCategoriesTbl WHERE BookID=" & CStr(lngBookID), "")
                If Not rsSource Is Nothing Then
                    If rsSource.RecordCount > 0 Then
                        rsSource.MoveFirst()
                        If rsDest.State And ADODB.ObjectStateEnum.adStateOpen Then
                            rsDest.Close()
                        End If
                        rsDest.Open("SELECT * FROM BooksCategoriesTbl", cnSource, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                        rsDest.MarshalOptions = ADODB.MarshalOptionsEnum.adMarshalModifiedOnly
                        For lngPageCounter = 0 To rsSource.RecordCount - 1
                            rsDest.AddNew()
                            For I = 0 To rsSource.Fields.Count - 1
                                rsDest.Fields(I).Value = rsSource.Fields(I).Value
                            Next
                            rsDest.UpdateBatch(ADODB.AffectEnum.adAffectAll)
                            If Not lngPageCounter = rsSource.RecordCount - 1 Then
                                rsSource.MoveNext()
                            End If
                        Next
                        Application.DoEvents()
                    End If
                End If

                ' The success path releases every ADO object itself, because it returns before
                ' reaching the shared cleanup under ExportErr.
                If Not rsSource Is Nothing Then
                    If rsSource.State And ADODB.ObjectStateEnum.adStateOpen Then
                        rsSource.Close()
                    End If
                    rsSource = Nothing
                    GC.Collect()
                End If

                'close dest connection to release lock on db
                If Not rsDest Is Nothing Then
                    If rsDest.State And ADODB.ObjectStateEnum.adStateOpen Then
                        rsDest.Close()
                    End If
                    rsDest = Nothing
                    GC.Collect()
                End If
                If Not cnSource Is Nothing Then
                    If CBool(cnSource.State And ADODB.ObjectStateEnum.adStateOpen) Then
                        cnSource.Close()
                    End If
                    cnSource = Nothing
                    GC.Collect()
                End If
                ' The move can succeed only after the connection above is closed. If it fails, for
                ' example because the target name is taken, control goes to ExportErr and the
                ' temporary file is deleted.
                File.Move(sApplicationDataPath & "\RetroReader\Settings\ExportTemp.rre", sExportDir & sRename & ".rre")
                MsgBox("Your book has been exported.")
                Exit Sub
            End If
        End If

        ' Reached when the book is not found exactly once, when it has no pages, or when a step
        ' fails. In each case the partial export is discarded.
ExportErr:
        ' GoTo -1 clears the active error-handler state, and Resume Next lets every cleanup step
        ' run even if one of them fails.
        On Error GoTo -1
        On Error Resume Next
        Err.Clear()

        If Not rsSource Is Nothing Then
            If rsSource.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsSource.Close()
            End If
            rsSource = Nothing
            GC.Collect()
        End If

        'close dest connection to release lock on db
        If Not rsDest Is Nothing Then
            If rsDest.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsDest.Close()
            End If
            rsDest = Nothing
            GC.Collect()
        End If
        If Not cnSource Is Nothing Then
            If CBool(cnSource.State And ADODB.ObjectStateEnum.adStateOpen) Then
                cnSource.Close()
            End If
            cnSource = Nothing
            GC.Collect()
        End If

        ' The temporary copy is deleted so that a partial export never stays in the settings
        ' folder and the next export starts from a fresh template.
        If File.Exists(sApplicationDataPath & "\RetroReader\Settings\ExportTemp.rre") Then
            Kill(sApplicationDataPath & "\RetroReader\Settings\ExportTemp.rre")
            Application.DoEvents()
        End If

        MsgBox("There was an error exporting your book." & vbNewLine & "It is recommended that you run " & _
         "the 'Compact and Repair Library' utility found under the Utilities menu." & _
         System.Environment.NewLine & "If that doesn't work then, you may have a file version compatibility issue and it is reccommended that you save your library files (offline) and reinstall the program.")

    End Sub

    ''' <summary>
    ''' Returns the chosen export file's path, or an empty string when the dialog is cancelled, no
    ''' file is chosen, or any error occurs, so callers must treat an empty result as "nothing to
    ''' import".
    ''' </summary>
    Private Function GetFileToImport() As String

        On Error GoTo ErrHandler

        comdiagImporttBookOpen.Title = "Locate the Retro Reader export file you would like to import"
        ' The dialog starts in the Exports subfolder when it exists, which is the same folder the
        ' export above writes to.
        If Directory.Exists(sUserDocPath & "\My eBooks\Exports") Then
            comdiagImporttBookOpen.InitialDirectory = sUserDocPath & "\My eBooks\Exports\"
        Else
            comdiagImporttBookOpen.InitialDirectory = sUserDocPath
        End If
        comdiagImporttBookOpen.Filter = "Retro Reader Export files| *.rre"
        ' AndAlso checks the file name only after the user presses OK.
        If comdiagImporttBookOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not comdiagImporttBookOpen.FileName = "" Then
            GetFileToImport = comdiagImporttBookOpen.FileName
        Else
            GetFileToImport = ""
        End If
        Exit Function

ErrHandler:
        Err.Clear()
        GetFileToImport = ""
        Exit Function

    End Function

#End Region
#Region "Common Event Handlers"

    ''' <summary>
    ''' Each menu handler passes one fixed catalog address to WebEmailOpen and does nothing else.
    ''' </summary>
    Public Sub mnuGoToRenvirio_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGoToRenvirio.Click
        Dim sURL As String

        sURL = "http://catalog.example/catalog.html"
        'program the go to web page routine here
        WebEmailOpen(sURL)

    End Sub

    ''' <summary>
    ''' Only the address differs from the handler above; all three handlers share the same opening
    ''' routine.
    ''' </summary>
    Public Sub mnuGoToGutenberg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGoToGutenberg.Click
        Dim sURL As String

        sURL = "http://www.gutenberg.org/catalog/"
        'program the go to web page routine here
        WebEmailOpen(sURL)

    End Sub

    ''' <summary>
    ''' This handler is Private, unlike the two above, but it is wired the same way through Handles.
    ''' </summary>
    Private Sub mnuGoToInternetArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGoToInternetArchive.Click
        Dim sURL As String

        sURL = "http://www.archive.org/details/texts"
        'program the go to web page routine here
        WebEmailOpen(sURL)

    End Sub


#End Region
End Class
