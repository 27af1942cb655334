' Saves a book's edited metadata from the library form into BooksTbl, unpacks zip archives, and
' makes sure the user and shared application folders exist. SetMyMeta runs ValidateMyMeta first,
' reads the metadata text boxes, doubles single quotes so each value can sit inside a quoted SQL
' literal, and sends one UPDATE for the given BookID over the shared cnDorberexLibrary connection.
' myInflate and BookFolderExists report failure by returning False rather than throwing.
' BookFolderExists creates folders under sUserDocPath, sCommonApplicationDataPath and
' sApplicationDataPath, parents before children, and fills the Texts folder from a bundled sample
' archive.
Imports System.Management
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Office.Interop.Word
Imports ADODB
Imports Microsoft.VisualBasic.Devices


Partial Module DorberexFunctions

    ''' <summary>
    ''' Returns True only when validation passes and no runtime error occurs. lngID is only read
    ''' here, to pick the row in the WHERE clause.
    ''' </summary>
    Public Function SetMyMeta(ByRef lngID As Integer) As Boolean
        Dim strSql As String

        Dim blReturn As Boolean = True
        blReturn = True
        ' Any runtime error from here on jumps to ErrHandler, which returns False and clears Err.
        On Error GoTo ErrHandler

        ' When validation fails, the If block is skipped and control falls straight into
        ' ErrHandler, so the result is False even though no error was raised.
        blReturn = ValidateMyMeta(lngID)

        If blReturn = True Then
            Dim lpTitle As String = ""
            Dim lpAuthor As String = ""
            Dim lastName As String = ""
            ' The Replace pair first collapses already doubled quotes and then doubles every
            ' quote, so text that was escaped before is not doubled twice: O''Neil becomes O'Neil,
            ' then O''Neil. The length test uses the escaped form. After cutting to 50 characters
            ' the pair is applied again, so a cut between the two quotes of a pair is doubled back
            ' and the result can be 51 characters long.
            If frmDorberexLibrary._tbMetaData_1.Text.Replace("''", "'").Replace("'", "''").Length > 50 Then
                lpTitle = frmDorberexLibrary._tbMetaData_1.Text.Replace("''", "'").Replace("'", "''").Substring(0, 50).Replace("''", "'").Replace("'", "''")
            Else
                lpTitle = frmDorberexLibrary._tbMetaData_1.Text.Replace("''", "'").Replace("'", "''")
            End If
            ' Author is trimmed by the same rule as the title.
            If frmDorberexLibrary._tbMetaData_2.Text.Replace("''", "'").Replace("'", "''").Length > 50 Then
                lpAuthor = frmDorberexLibrary._tbMetaData_2.Text.Replace("''", "'").Replace("'", "''").Substring(0, 50).Replace("''", "'").Replace("'", "''")
            Else
                lpAuthor = frmDorberexLibrary._tbMetaData_2.Text.Replace("''", "'").Replace("'", "''")
            End If
            ' The last name is chosen by the number of words split on single spaces. One word
            ' gives the whole text. Two words give the second word. With three words, the third is
            ' used when the first is one letter ("J R Smith" gives Smith), otherwise the second
            ' when the third is JR in any case ("John Smith Jr" gives Smith). Any other count, or
            ' three words matching neither rule, leaves lastName empty. Repeated spaces produce
            ' empty entries and change the count.
            Dim AuthorArray() As String = Split(frmDorberexLibrary._tbMetaData_2.Text.Replace("''", "'").Replace("'", "''"), " ")
            If AuthorArray.Length = 1 Then
                lastName = frmDorberexLibrary._tbMetaData_2.Text.Replace("''", "'").Replace("'", "''")
            ElseIf AuthorArray.Length = 2 Then
                lastName = AuthorArray(1)
            ElseIf AuthorArray.Length = 3 Then
                If AuthorArray(0).Length = 1 Then
                    lastName = AuthorArray(2)
                ElseIf AuthorArray(2).ToUpper = "JR" Then
                    lastName = AuthorArray(1)
                End If
            End If

            ' When there is no connection, no update is sent, yet the function still returns True
            ' and disables the edit button.
            If Not cnDorberexLibrary Is Nothing Then
                ' BookTitle and BookAuthor receive the trimmed values, while BookFullTitle and
                ' BookFullAuthor receive the complete escaped text. BookEditedFromOriginal is
                ' written unquoted from the check box's CheckState.
                strSql = "UPDATE BooksTbl SET BooksTbl.BookTitle='" & lpTitle & "', " & _
                    " BooksTbl.BookAuthor='" & lpAuthor & "', " & _
                    " BooksTbl.BookOriginalPublisher='" & frmDorberexLibrary._tbMetaData_7.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookOriginalPublishYear='" & frmDorberexLibrary._tbMetaData_8.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookCopyrightYear='" & frmDorberexLibrary._tbMetaData_9.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookExtendedRightsDeclaration='" & frmDorberexLibrary._tbMetaData_10.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookAcknowledgements='" & frmDorberexLibrary._tbMetaData_11.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookISBNCode='" & frmDorberexLibrary._tbMetaData_12.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookNormalizedTitle='" & frmDorberexLibrary._tbMetaData_13.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookCountryOfOriginalPublishing='" & frmDorberexLibrary._tbMetaData_14.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookOriginalLanguage='" & frmDorberexLibrary._tbMetaData_15.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookDedication='" & frmDorberexLibrary._tbMetaData_16.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookBackCoverText='" & frmDorberexLibrary._tbMetaData_17.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookJacketText='" & frmDorberexLibrary._tbMetaData_18.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookSourceOrganization='" & frmDorberexLibrary._tbMetaData_19.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookDigitizersName='" & frmDorberexLibrary._tbMetaData_20.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookProofReaderName='" & frmDorberexLibrary._tbMetaData_21.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookEditedFromOriginal=" & frmDorberexLibrary.chbEditedFromOriginal.CheckState & ", " & _
                    "   BooksTbl.BookISBN13Code='" & frmDorberexLibrary._tbMetaData_24.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookFullTitle='" & frmDorberexLibrary._tbMetaData_1.Text.Replace("''", "'").Replace("'", "''") & "', " & _
                    " BooksTbl.BookAuthorLastName='" & lastName & "', " & _
                    " BooksTbl.BookFullAuthor='" & frmDorberexLibrary._tbMetaData_2.Text.Replace("''", "'").Replace("'", "''") & "'  " & _
                    " WHERE BookID=" & lngID & ""

                ' adExecuteNoRecords tells ADO the command returns no rows, so no recordset is
                ' built.
                cnDorberexLibrary.Execute(strSql, AffectEnum.adAffectCurrent, ExecuteOptionEnum.adExecuteNoRecords)

            End If
            SetMyMeta = blReturn
            ' The edit button is turned off only on the success path, after the update has been
            ' sent.
            frmDorberexLibrary._cmdEditMeta_0.Enabled = False
            Exit Function
        End If
' Reached both from a runtime error and from failed validation.
ErrHandler:
        SetMyMeta = False
        Err.Clear()
    End Function
    ''' <summary>
    ''' Extracts every entry of the archive at infilename into the folder outfilename, silently
    ''' replacing files that already exist. A missing file, a damaged archive or an IO error gives
    ''' False instead of an exception.
    ''' </summary>
    Public Function myInflate(ByVal infilename As String, ByVal outfilename As String) As Boolean
        Dim doesItWork As Boolean = True
        Try
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(infilename)
                zip.ExtractAll(outfilename, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
            End Using

        Catch ex As Exception
            doesItWork = False
        End Try
        myInflate = doesItWork
    End Function
    ''' <summary>
    ''' Returns False if any folder check or creation throws. Failures in the sample archive step
    ''' are caught separately and do not change the result.
    ''' </summary>
    Public Function BookFolderExists() As Boolean
        Dim blReturn As Boolean = True
        Dim objFso As IWshRuntimeLibrary.FileSystemObject
        Try
            '#################################################################
            ' Check to see if eBooks folder exists, if not create.
            '#################################################################

            objFso = CreateObject("Scripting.FileSystemObject")

            ' My eBooks must exist first, because the Audio, Mobile, Exports, Texts, Gutenberg and
            ' Libraries folders are created inside it later. FileSystemObject.CreateFolder does
            ' not create missing parent folders.
            If Not objFso.FolderExists(sUserDocPath & "\My eBooks\") Then
                objFso.CreateFolder(sUserDocPath & "\My eBooks\")
            End If
            objFso = Nothing
            ' Each block drops its FileSystemObject and forces a collection before the next block
            ' creates a fresh one.
            GC.Collect()

            objFso = CreateObject("Scripting.FileSystemObject")
            ' Settings is checked first. Its RetroReader parent is created only when Settings is
            ' missing and the parent does not exist yet.
            If Not objFso.FolderExists(sCommonApplicationDataPath & "\RetroReader\Settings") Then
                If Not objFso.FolderExists(sCommonApplicationDataPath & "\RetroReader") Then
                    objFso.CreateFolder(sCommonApplicationDataPath & "\RetroReader")
                End If
                objFso.CreateFolder(sCommonApplicationDataPath & "\RetroReader\Settings\")
            End If
            objFso = Nothing
            GC.Collect()

            objFso = CreateObject("Scripting.FileSystemObject")
            ' Follows the same parent-then-Settings order, this time under the per-user
            ' application data path.
            If Not objFso.FolderExists(sApplicationDataPath & "\RetroReader\Settings\") Then
                If Not objFso.FolderExists(sApplicationDataPath & "\RetroReader\") Then
                    objFso.CreateFolder(sApplicationDataPath & "\RetroReader\")
                End If
                objFso.CreateFolder(sApplicationDataPath & "\RetroReader\Settings\")
            End If
            objFso = Nothing
            GC.Collect()

            objFso = CreateObject("Scripting.FileSystemObject")
            If Not objFso.FolderExists(sUserDocPath & "\My eBooks\Audio\") Then
                objFso.CreateFolder(sUserDocPath & "\My eBooks\Audio\")
            End If
            objFso = Nothing
            GC.Collect()

            objFso = CreateObject("Scripting.FileSystemObject")
            If Not objFso.FolderExists(sUserDocPath & "\My eBooks\Mobile\") Then
                objFso.CreateFolder(sUserDocPath & "\My eBooks\Mobile\")
            End If
            objFso = Nothing
            GC.Collect()
            objFso = CreateObject("Scripting.FileSystemObject")
            If Not objFso.FolderExists(sUserDocPath & "\My eBooks\Exports\") Then
                objFso.CreateFolder(sUserDocPath & "\My eBooks\Exports\")
            End If
            objFso = Nothing
            GC.Collect()
            objFso = CreateObject("Scripting.FileSystemObject")
            If Not objFso.FolderExists(sUserDocPath & "\My eBooks\Texts\") Then
                objFso.CreateFolder(sUserDocPath & "\My eBooks\Texts\")
            End If
            objFso = Nothing
            GC.Collect()
            Try
                ' Runs only after Texts exists. Every entry is extracted with a fixed password,
                ' and DoNotOverwrite keeps any copy the user already has. The inner Try keeps a
                ' missing or unreadable archive from failing the whole method.
                If File.Exists(My.Application.Info.DirectoryPath & "\bin\sampletexts.zip") Then
                    Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(My.Application.Info.DirectoryPath & "\bin\sampletexts.zip")
                        For Each e As Ionic.Zip.ZipEntry In zip
                            e.ExtractWithPassword(sUserDocPath & "\My eBooks\Texts\", Ionic.Zip.ExtractExistingFileAction.DoNotOverwrite, "SAMPLE_ZIP_PASSWORD")
                        Next
                    End Using
                End If
            Catch ex As Exception

            End Try
            objFso = CreateObject("Scripting.FileSystemObject")
            ' Gutenberg and Libraries are still created when the sample extraction above fails.
            If Not objFso.FolderExists(sUserDocPath & "\My eBooks\Gutenberg\") Then
                objFso.CreateFolder(sUserDocPath & "\My eBooks\Gutenberg\")
            End If
            objFso = Nothing
            GC.Collect()
            objFso = CreateObject("Scripting.FileSystemObject")
            If Not objFso.FolderExists(sUserDocPath & "\My eBooks\Libraries\") Then
                objFso.CreateFolder(sUserDocPath & "\My eBooks\Libraries\")
            End If
            objFso = Nothing
            GC.Collect()
        Catch ex As Exception
            blReturn = False
        Finally
            ' Releases the reference on both the success path and the failure path.
            objFso = Nothing
            GC.Collect()
        End Try
        Return blReturn
    End Function

End Module
