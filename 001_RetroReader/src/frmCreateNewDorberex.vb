' Imports a plain-text file into the open library as a new book. The user picks a file by dialog,
' double-click or drag-drop, and initialProcessOfTextFile shows a preview. ProcessGutenbergBooks
' then builds a working copy in the Settings folder, fills in title and author, and collects
' optional metadata into mymeta. Create Now runs the chosen clean-ups on that copy, adds a row to
' the shared library recordset under a fresh BookID, has JustDoIt build the pages from the copy
' and stores the page count. The option checkboxes write straight into DorberexGlobals flags,
' which the create routine reads later, so the run's settings live in those shared globals rather
' than on the form. A finished or cancelled run re-enables the controls, clears the fields,
' deletes the working copy and returns to the library list or the catalog window.
Imports System.Text
Imports System.IO
Imports System.ComponentModel

Friend Class frmCreateNewDorberex
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Passed as the key argument to WriteIni when GetFilePathToText saves the folder of the last
    ''' chosen file.
    ''' </summary>
    Private Const m_CryptoKey As String = "2wAtadOusIhTaeyr"
    ''' <summary>
    ''' Loaded when the form is constructed, so sBookIconFullPath must already point at a readable
    ''' icon file by then; Load gives it to the tray icon.
    ''' </summary>
    Dim icon1 As New Icon(DorberexGlobals.sBookIconFullPath)
    ''' <summary>
    ''' Filled by ProcessGutenbergBooks from a metadata block and cleared each time a new file is
    ''' analysed. Create Now copies only its non-empty fields into the new record.
    ''' </summary>
    Dim mymeta As New MetaObject()
    ''' <summary>
    ''' Chooses which window is shown once the dialog closes: the library list when False, the
    ''' catalog when True. The tail resets it to False after using it.
    ''' </summary>
    Public calledfromgutenbergbrowser As Boolean = False
    Public blnRunMinimized As Boolean

    ''' <summary>
    ''' Each checkbox handler assigns a CheckState to a Boolean flag, so Checked and Indeterminate
    ''' both convert to True and only Unchecked gives False.
    ''' </summary>
    Private Sub chbDeBiblify_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbDeBiblify.CheckStateChanged
        DorberexGlobals.blnDeBiblify = chbDeBiblify.CheckState
    End Sub
    Private Sub chbRemoveAllUnderscores_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbRemoveAllUnderscores.CheckStateChanged
        DorberexGlobals.blnRemoveAllUnderscores = chbRemoveAllUnderscores.CheckState
    End Sub
    Private Sub chbTranslateChaptering_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbTranslateChaptering.CheckStateChanged
        DorberexGlobals.blnTranslateChaptering = chbTranslateChaptering.CheckState
    End Sub

    Private Sub chbDoubleLineBreaks_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbDoubleLineBreaks.CheckStateChanged
        DorberexGlobals.blnDoubleLineBreaks = chbDoubleLineBreaks.CheckState
    End Sub

    Private Sub chbFixCapitalization_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbFixCapitalization.CheckStateChanged
        DorberexGlobals.blnFixCapitalization = chbFixCapitalization.CheckState
    End Sub

    Private Sub chbRemoveAllStarLines_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbRemoveAllStarLines.CheckStateChanged
        DorberexGlobals.blnRemoveStarLines = chbRemoveAllStarLines.CheckState
    End Sub


    Private Sub chbMaintainFormatting_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbMaintainFormatting.CheckStateChanged
        DorberexGlobals.blnMaintainFormatting = chbMaintainFormatting.CheckState
    End Sub

    ''' <summary>
    ''' Keeps a selection in place so later reads of cmbFontSize.Items.Item(SelectedIndex) never
    ''' index with -1. Text typed that clears the selection snaps back to the first item.
    ''' </summary>
    Private Sub cmbFontSize_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFontSize.TextChanged
        If cmbFontSize.SelectedIndex = -1 Then
            cmbFontSize.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns True on the first item equal to the upper-cased input and False for an empty list. A
    ''' match therefore needs arNameList items stored in upper case; "smith" matches only an item
    ''' "SMITH".
    ''' </summary>
    Public Function isName(ByVal tmp As String) As Boolean
        Dim igf As Short
        Dim tmpam As Boolean = False
        For igf = 0 To arNameList.Items.Count - 1
            If UCase(tmp) = arNameList.Items.Item(igf) Then
                tmpam = True
                Exit For
            End If
        Next
        Return tmpam
    End Function

    ''' <summary>
    ''' Shared by Create Now and Cancel. The sender's control Name picks the branch, and both
    ''' branches run the reset-and-close tail that follows the Select.
    ''' </summary>
    Private Sub cmdCreateBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdCreateBook_1.Click, _cmdCreateBook_0.Click
        Dim cancel As Boolean
        Dim Index As String = CType(eventSender, System.Windows.Forms.Control).Name
        Dim thecount As Integer
        Dim intCountBack As Short
        ' Characters removed from the short title and author, and replaced by spaces in the
        ' comment and metadata fields, before those are stored.
        Dim triminvalidchars As String = vbTab & "/\:*?""<>|%#&{}-+=<>`~"
        Dim triminvalidarray() As Char = triminvalidchars.ToCharArray()
        Dim thekeyword As String
        Dim igf As Short
        Select Case Index
            Case "_cmdCreateBook_0" 'Create Now
                ' A reading window leaves the library recordset narrowed to its book: the trial
                ' counts the whole library.
                DorberexGlobals.rsDorberexLibrary.Filter = ADODB.FilterGroupEnum.adFilterNone
                ' With four books in the library the check passes and a fifth can be made; once
                ' RecordCount reaches five, every later attempt stops here.
                If DorberexGlobals.blnSharewareOnly And DorberexGlobals.rsDorberexLibrary.RecordCount > 4 Then
                    MsgBox("You seem to be enjoying the Demo, you would probably enjoy the full program, too!" & vbCrLf & "Shareware version limited to converting around five books.")
                    Exit Sub
                End If
                'CHECK SIZE OF LIBRARY

                Dim FInfo As System.IO.FileInfo
                FInfo = My.Computer.FileSystem.GetFileInfo(DorberexGlobals.strLibraryPath)
                ' Bytes converted to megabytes with 1048576 bytes per MB. A library of
                ' 2,045,000,000 bytes works out to about 1950.3 MB, which is over the threshold
                ' and blocks the import.
                Dim sizeinMB As Double = FInfo.Length / 1048576
                If sizeinMB > 1950 Then
                    MsgBox("Libraries may not exceed 2 gigabytes." & vbCrLf & _
                            "This one is getting very close." & vbCrLf & _
                            "It is recommended that you start a new library file which can be done from the File menu in the main program window.", MsgBoxStyle.Exclamation, "Maximum Library size has been reached.")
                    Exit Sub
                End If

                ' Trim makes a title or author made only of spaces count as empty. Failing any of
                ' these checks exits early, skipping the tail, so everything the user entered
                ' stays on the form.
                If Trim(_tbParticulars_0.Text) = "" Then
                    MsgBox("You need a Title")
                    Exit Sub
                End If
                If Trim(_tbParticulars_1.Text) = "" Then
                    MsgBox("You need an Author")
                    Exit Sub
                End If
                ' A missing path or vanished file goes to the Else message below and leaves
                ' without the tail.
                If DorberexGlobals.strInputFilePath IsNot Nothing AndAlso File.Exists(DorberexGlobals.strInputFilePath) Then
                    ' Locks every input for the run so options and fields can't change mid-import.
                    ' The timer is stopped as well, so its Tick cannot re-enable Create Now or
                    ' Pre-Edit while the work is in progress.
                    cmdLocateTextFile.Enabled = False
                    tbPathToTextFile.Enabled = False
                    _tbParticulars_0.Enabled = False
                    _tbParticulars_1.Enabled = False
                    cmbFontSize.Enabled = False
                    _cmdCreateBook_0.Enabled = False
                    _cmdCreateBook_1.Enabled = False
                    chbMaintainFormatting.Enabled = False
                    chbFixCapitalization.Enabled = False
                    chbDoubleLineBreaks.Enabled = False
                    chbTranslateChaptering.Enabled = False
                    chbRemoveAllStarLines.Enabled = False
                    chbDeBiblify.Enabled = False
                    chbRemoveAllUnderscores.Enabled = False
                    cmdPreEdit.Enabled = False
                    tbPreview.Enabled = False
                    tbComment.Enabled = False
                    timerBrainwave.Enabled = False
                    ' Maintain Formatting first calls JustDoIt with True as a check, and nFontSize
                    ' is set beforehand. If the check returns False, the one-line chain below
                    ' re-enables the same controls locked above, timer included, and leaves before
                    ' anything is written to the library.
                    If DorberexGlobals.blnMaintainFormatting Then
                        DorberexGlobals.nFontSize = cmbFontSize.Items.Item(cmbFontSize.SelectedIndex)
                        DorberexGlobals.blnCanMaintainFormatting = JustDoIt(DorberexGlobals.strInputFilePath, True, False)
                        If DorberexGlobals.blnCanMaintainFormatting = False Then cmdLocateTextFile.Enabled = True : tbPathToTextFile.Enabled = True : _tbParticulars_0.Enabled = True : _tbParticulars_1.Enabled = True : cmbFontSize.Enabled = True : _cmdCreateBook_0.Enabled = True : _cmdCreateBook_1.Enabled = True : chbMaintainFormatting.Enabled = True : chbFixCapitalization.Enabled = True : chbDoubleLineBreaks.Enabled = True : chbTranslateChaptering.Enabled = True : chbRemoveAllStarLines.Enabled = True : chbDeBiblify.Enabled = True : chbRemoveAllUnderscores.Enabled = True : cmdPreEdit.Enabled = True : tbPreview.Enabled = True : tbComment.Enabled = True : timerBrainwave.Enabled = True : Exit Sub

                    End If

                    ' Marks that the window has gone to the tray. The tail hides the tray icon
                    ' only while this is still True; restoring from the tray clears it and hides
                    ' the icon there instead.
                    DorberexGlobals.flCreating_Min = True
                    NotifyIcon1.Visible = True
                    Me.Visible = False

                    cancel = True

                    ' The clean-ups run in a fixed order: underscores, star lines, verse markup,
                    ' doubled line breaks, Roman-numeral chapters, then capitalization. Each gets
                    ' the same path, the working copy, so a later step sees whatever an earlier
                    ' one left in the file. Each step's name is shown in the label and the tray
                    ' tooltip while the window is hidden.
                    If DorberexGlobals.blnRemoveAllUnderscores Then
                        lblSCHelp.Text = "Removing all underscores"
                        NotifyIcon1.Text = lblSCHelp.Text
                        cancel = RemoveAllUnderscores(DorberexGlobals.strInputFilePath)
                        lblSCHelp.Text = ""
                        NotifyIcon1.Text = lblSCHelp.Text
                    End If

                    If DorberexGlobals.blnRemoveStarLines Then
                        lblSCHelp.Text = "Removing lines made of asterisks"
                        NotifyIcon1.Text = lblSCHelp.Text
                        cancel = RemoveAllStarLines(DorberexGlobals.strInputFilePath)
                        lblSCHelp.Text = ""
                        NotifyIcon1.Text = lblSCHelp.Text
                    End If

                    If DorberexGlobals.blnDeBiblify Then
                        lblSCHelp.Text = "Removing Verse mark up"
                        NotifyIcon1.Text = lblSCHelp.Text
                        cancel = DeBiblify(DorberexGlobals.strInputFilePath, False)
                        lblSCHelp.Text = ""
                        NotifyIcon1.Text = lblSCHelp.Text
                    End If

                    If DorberexGlobals.blnDoubleLineBreaks Then
                        lblSCHelp.Text = "Doubling up line breaks"
                        NotifyIcon1.Text = lblSCHelp.Text
                        cancel = DoubleUpLineBreaks(DorberexGlobals.strInputFilePath, False)
                        lblSCHelp.Text = ""
                        NotifyIcon1.Text = lblSCHelp.Text
                    End If

                    If DorberexGlobals.blnTranslateChaptering Then
                        lblSCHelp.Text = "Translating Roman Numeral chaptering"
                        NotifyIcon1.Text = lblSCHelp.Text
                        cancel = TranslateRomanNumeralChaptering(DorberexGlobals.strInputFilePath, False)
                        lblSCHelp.Text = ""
                        NotifyIcon1.Text = lblSCHelp.Text
                    End If

                    If DorberexGlobals.blnFixCapitalization Then
                        lblSCHelp.Text = "Removing paragraph illumination"
                        NotifyIcon1.Text = lblSCHelp.Text
                        cancel = FixCapitalization(DorberexGlobals.strInputFilePath, False)
                        lblSCHelp.Text = ""
                        NotifyIcon1.Text = lblSCHelp.Text
                    End If


                    'Make sure we have the right BookID
                    thekeyword = "BooksTbl.BookID"
                    ' These four variables only carry GetMinMax's positional arguments, which are
                    ' field, table, connection string and alias. The second call reuses them under
                    ' swapped names but passes them in that same order.
                    Dim thewhere As String = "BooksTbl"
                    ' "Mode=Read" is appended with no separator, so strDorberexConnectionString has
                    ' to end with ';'.
                    Dim theconstring As String = DorberexGlobals.strDorberexConnectionString & "Mode=Read"
                    Dim theselstring As String = "TheMax"
                    DorberexGlobals.lngPseudoAutoNumber = GetMinMax(thekeyword, thewhere, theconstring, theselstring)

                    'Check the highest BookID used by the pages as well
                    theselstring = "PagesTbl.BookID"
                    theconstring = "PagesTbl"
                    thewhere = DorberexGlobals.strDorberexConnectionString & "Mode=Read"
                    thekeyword = "TheMax"

                    thecount = GetMinMax(theselstring, theconstring, thewhere, thekeyword)

                    ' The new ID is one past the larger of the two maxima, so it is not already
                    ' carried by any page row. For example, books max 12 and pages max 15 give 16;
                    ' books 12 and pages 10 give 13; both 12 give 13.
                    If thecount > DorberexGlobals.lngPseudoAutoNumber Then
                        DorberexGlobals.lngPseudoAutoNumber = thecount + 1
                    Else
                        DorberexGlobals.lngPseudoAutoNumber = DorberexGlobals.lngPseudoAutoNumber + 1
                    End If

                    ' The row is added to the shared recordset and saved by UpdateBatch before the
                    ' pages are built. lngCurrentBookID is set first so the page count query can
                    ' find this book's pages later.
                    DorberexGlobals.rsDorberexLibrary.AddNew()
                    DorberexGlobals.rsDorberexLibrary.Fields("BookID").Value = DorberexGlobals.lngPseudoAutoNumber
                    DorberexGlobals.lngCurrentBookID = DorberexGlobals.lngPseudoAutoNumber
                    ' The full title and author are cleaned with genreplaceChars. The short
                    ' BookTitle and BookAuthor fields below are cleaned with triminvalidarray
                    ' instead.
                    DorberexGlobals.rsDorberexLibrary.Fields("BookFullTitle").Value = replaceThese(_tbParticulars_0.Text, DorberexGlobals.genreplaceChars, "", True, 1, True, "", True)
                    DorberexGlobals.rsDorberexLibrary.Fields("BookFullAuthor").Value = replaceThese(_tbParticulars_1.Text, DorberexGlobals.genreplaceChars, "", True, 1, True, "", True)

                    Dim the_bt As String = ""
                    Dim the_ba As String = ""
                    Dim the_baln As String = ""
                    ' The short title is capped at 50 characters. Quotes are first collapsed from
                    ' pairs and then every quote is doubled, so "O'Brien" and "O''Brien" both end
                    ' up stored as "O''Brien".
                    If replaceThese(_tbParticulars_0.Text, DorberexGlobals.genreplaceChars, "", True, 1, True, "", True).Length > 50 Then
                        the_bt = replaceThese(_tbParticulars_0.Text, triminvalidarray, "", True, 1, True, "", True).Replace("''", "'").Replace("'", "''").Substring(0, 50)
                    Else
                        the_bt = replaceThese(_tbParticulars_0.Text, triminvalidarray, "", True, 1, True, "", True).Replace("''", "'").Replace("'", "''")
                    End If
                    If replaceThese(_tbParticulars_1.Text, DorberexGlobals.genreplaceChars, "", True, 1, True, "", True).Length > 50 Then
                        the_ba = replaceThese(_tbParticulars_1.Text, triminvalidarray, "", True, 1, True, "", True).Replace("''", "'").Replace("'", "''").Substring(0, 50)
                    Else
                        the_ba = replaceThese(_tbParticulars_1.Text, triminvalidarray, "", True, 1, True, "", True).Replace("''", "'").Replace("'", "''")
                    End If

                    ' The last name comes from the author with periods removed, split on single
                    ' spaces. One word gives that word, and two give the second ("Jane Doe" gives
                    ' "Doe"). Three give the third when the first is a single letter ("J. R.
                    ' Smith" gives "Smith"), or the middle one when the third is a listed suffix
                    ' ("John Smith Jr" gives "Smith"). Any other shape, including four or more
                    ' parts, leaves it empty. A double space adds an empty part and changes the
                    ' count.
                    Dim theauthorparts() As String = Split(replaceThese(_tbParticulars_1.Text, triminvalidarray, "", True, 1, True, "", True).Replace(".", ""), " ")
                    If theauthorparts.Length = 1 Then
                        the_baln = theauthorparts(0)
                    ElseIf theauthorparts.Length = 2 Then
                        the_baln = theauthorparts(1)
                    ElseIf theauthorparts.Length = 3 Then
                        If theauthorparts(0).Length = 1 Then
                            the_baln = theauthorparts(2)
                        ElseIf theauthorparts(2).ToUpper = "JR" Or theauthorparts(2).ToUpper = "SR" Or theauthorparts(2).ToUpper = "PHD" Or theauthorparts(2).ToUpper = "I" Or theauthorparts(2).ToUpper = "II" Or theauthorparts(2).ToUpper = "III" Or theauthorparts(2).ToUpper = "DR" Then
                            the_baln = theauthorparts(1)
                        End If
                    End If

                    DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value = the_bt
                    DorberexGlobals.rsDorberexLibrary.Fields("BookAuthor").Value = the_ba
                    DorberexGlobals.rsDorberexLibrary.Fields("BookAuthorLastName").Value = the_baln

                    ' Stored as a short-date string, so its form follows the current culture
                    ' settings.
                    DorberexGlobals.rsDorberexLibrary.Fields("BookCreationDate").Value = FormatDateTime(Now, DateFormat.ShortDate)
                    Dim newtilte As String
                    ' The sortable title moves a leading "The " or "A " to the end, matched
                    ' case-insensitively. Mid is 1-based, so "The Raven" (9 chars) gives Mid(s, 4,
                    ' 6) = " Raven", then " Raven, The". The Trim when it is stored yields "Raven,
                    ' The"; likewise "A Tale" becomes "Tale, A".
                    If UCase(Mid(Trim(DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value), 1, 4)) = "THE " Then
                        newtilte = Mid(Trim(DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value), 4, Len(Trim(DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value)) - 3) & ", " & "The"
                    ElseIf UCase(Mid(Trim(DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value), 1, 2)) = "A " Then
                        newtilte = Mid(Trim(DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value), 2, Len(Trim(DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value)) - 1) & ", " & "A"
                    Else
                        newtilte = Trim(DorberexGlobals.rsDorberexLibrary.Fields("BookTitle").Value)
                    End If

                    DorberexGlobals.rsDorberexLibrary.Fields("BookNormalizedTitle").Value = Trim(newtilte)
                    If Trim(tbComment.Text) <> "" Then
                        ' Unlike the title, invalid characters in the comment become spaces rather
                        ' than being removed. An empty or blank comment is stored as "" instead of
                        ' being left unset.
                        DorberexGlobals.rsDorberexLibrary.Fields("BookComment").Value = replaceThese(tbComment.Text, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    Else
                        DorberexGlobals.rsDorberexLibrary.Fields("BookComment").Value = ""
                    End If

                    ' Every imported book starts in category 1.
                    DorberexGlobals.rsDorberexLibrary.Fields("BookCategory").Value = 1

                    If cmbFontSize.SelectedIndex <> -1 Then
                        DorberexGlobals.nFontSize = cmbFontSize.Items.Item(cmbFontSize.SelectedIndex)
                    Else
                        ' 8 is the fallback when no size is selected, the same size Load picks for
                        ' an unrecognised pulled value.
                        DorberexGlobals.nFontSize = 8
                    End If
                    DorberexGlobals.rsDorberexLibrary.Fields("BookFontSize").Value = DorberexGlobals.nFontSize
                    ' The text box still shows the user's file, while strInputFilePath now points
                    ' at the working copy, so this field records where the book really came from.
                    DorberexGlobals.rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value = tbPathToTextFile.Text.Trim

                    ' Each optional metadata field is written only when mymeta holds text for it.
                    ' These values were already quote-doubled during analysis; the
                    ' collapse-then-double step leaves "''" as "''", so they are not doubled
                    ' twice.
                    If mymeta.Acknowledgements <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookAcknowledgements").Value = replaceThese(mymeta.Acknowledgements, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.BackCoverText <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookBackCoverText").Value = replaceThese(mymeta.BackCoverText, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If

                    If mymeta.CopyrightYear <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookCopyrightYear").Value = replaceThese(mymeta.CopyrightYear, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.CountryOfOriginalPublishing <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookCountryOfOriginalPublishing").Value = replaceThese(mymeta.CountryOfOriginalPublishing, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.Dedication <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookDedication").Value = replaceThese(mymeta.Dedication, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.DigitizersName <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookDigitizersName").Value = replaceThese(mymeta.DigitizersName, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.EditedFromOriginal <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookEditedFromOriginal").Value = replaceThese(mymeta.EditedFromOriginal, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.ExtendedRightsDeclaration <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookExtendedRightsDeclaration").Value = replaceThese(mymeta.ExtendedRightsDeclaration, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.FrontCover <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookFrontCover").Value = replaceThese(mymeta.FrontCover, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.ISBN13Code <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookISBN13Code").Value = replaceThese(mymeta.ISBN13Code, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.ISBNCode <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookISBNCode").Value = replaceThese(mymeta.ISBNCode, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.JacketText <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookJacketText").Value = replaceThese(mymeta.JacketText, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.OriginalLanguage <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookOriginalLanguage").Value = replaceThese(mymeta.OriginalLanguage, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.OriginalPublisher <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookOriginalPublisher").Value = replaceThese(mymeta.OriginalPublisher, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.OriginalPublishYear <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookOriginalPublishYear").Value = replaceThese(mymeta.OriginalPublishYear, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.ProofReaderName <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookProofReaderName").Value = replaceThese(mymeta.ProofReaderName, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If
                    If mymeta.SourceOrganization <> "" Then
                        DorberexGlobals.rsDorberexLibrary.Fields("BookSourceOrganization").Value = replaceThese(mymeta.SourceOrganization, triminvalidarray, " ", True, 1, False, " ", False).Replace("''", "'").Replace("'", "''")
                    End If


                    ' Saves the new book row before the pages are built. DoEvents lets the UI
                    ' repaint after the save.
                    DorberexGlobals.rsDorberexLibrary.UpdateBatch()
                    System.Windows.Forms.Application.DoEvents()

                    ' End-of-line settings are fixed before the real build. Environment.NewLine is
                    ' CR LF on Windows, so the length is 2.
                    DorberexGlobals.strEOLChars = Environment.NewLine
                    DorberexGlobals.intEOLCharsLen = Len(DorberexGlobals.strEOLChars)
                    ' False as the second argument makes this the real build, unlike the check run
                    ' above.
                    DorberexGlobals.blnContinue = JustDoIt(DorberexGlobals.strInputFilePath, False, False)
                    If DorberexGlobals.blnContinue Then
                        theselstring = "PagesTbl"
                        ' Counts this book's rows in PagesTbl and stores one less when there are
                        ' more than one: 37 rows give 36, while 1 or 0 are stored as they are. A
                        ' second UpdateBatch saves the count on the same record.
                        theconstring = "WHERE BookID = " & CStr(DorberexGlobals.lngCurrentBookID)
                        intCountBack = GetCount(theselstring, theconstring, "")
                        If intCountBack > 1 Then intCountBack = intCountBack - 1
                        DorberexGlobals.rsDorberexLibrary.Fields("BookPageCount").Value = intCountBack
                        DorberexGlobals.rsDorberexLibrary.UpdateBatch()
                        MsgBox("Your book has been created and added to the current library")
                    End If
                Else
                    MsgBox("You need to locate a valid text file to import.")
                    Exit Sub
                End If
            ' Cancel has no work of its own and goes straight to the shared tail.
            Case "_cmdCreateBook_1"
                'Cancel Create Now
        End Select
        ' The tail re-enables the inputs but not the timer. Create Now and Pre-Edit therefore stay
        ' as they are until another file is loaded and the timer starts again.
        cmdLocateTextFile.Enabled = True
        tbPathToTextFile.Enabled = True
        _tbParticulars_0.Enabled = True
        _tbParticulars_1.Enabled = True
        cmbFontSize.Enabled = True
        _cmdCreateBook_0.Enabled = True
        _cmdCreateBook_1.Enabled = True
        chbMaintainFormatting.Enabled = True
        chbFixCapitalization.Enabled = True
        chbDoubleLineBreaks.Enabled = True
        chbTranslateChaptering.Enabled = True
        chbDeBiblify.Enabled = True
        chbRemoveAllUnderscores.Enabled = True
        chbRemoveAllStarLines.Enabled = True
        cmdPreEdit.Enabled = True
        tbPreview.Enabled = True
        tbComment.Enabled = True

        ' Clearing strInputFilePath means pressing Create Now again without choosing a new file
        ' fails the File.Exists check with the "locate a valid text file" message.
        tbPathToTextFile.Text = ""
        DorberexGlobals.strInputFilePath = ""
        _tbParticulars_0.Text = ""
        _tbParticulars_1.Text = ""
        tbComment.Text = ""
        tbPreview.Text = ""
        lblSCHelp.Text = ""
        NotifyIcon1.Text = lblSCHelp.Text

        ' The position is saved before hiding, so the next opening can restore it when blnMyPos is
        ' set.
        FormPosSave(Me)
        If DorberexGlobals.flCreating_Min Then NotifyIcon1.Visible = False

        Me.Hide()

        ' Removes the working copy that ProcessGutenbergBooks made. This also keeps the next
        ' File.Copy into that name from finding the file already there.
        If File.Exists(DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt") Then Kill(DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt")

        ' The library list is reloaded and the row whose BookID equals the last generated ID is
        ' selected. After Cancel that is whatever ID was generated last, and when nothing matches
        ' no row is selected.
        If Not Me.calledfromgutenbergbrowser Then
            frmDorberexLibrary.Show()

            frmDorberexLibrary.myInitialize()
            For igf = 0 To frmDorberexLibrary.lstbxBooks.Items.Count - 1
                If DirectCast(frmDorberexLibrary.lstbxBooks.Items(igf), BookListItem).BookID = DorberexGlobals.lngPseudoAutoNumber Then
                    frmDorberexLibrary.lstbxBooks.SelectedIndex = igf
                    Exit For
                End If
            Next
        Else
            Me.calledfromgutenbergbrowser = False
            frmGutenbergCatalog.Show()
        End If
        ' Every exit through the tail clears the re-creation state, whichever button was pressed.
        DorberexGlobals.blnRecreating = False
        DorberexGlobals.nRecreationId = 0
        Exit Sub

    End Sub

    ''' <summary>
    ''' Shows the open dialog starting in the first folder that exists: sProgDocPath, then "My
    ''' eBooks\Texts" under the user's documents, then the documents folder itself. Returns the
    ''' chosen path, or "" when the dialog is cancelled.
    ''' </summary>
    Public Function GetFilePathToText() As String
        comdiagTextfileToImportOpen.Title = "Locate a text file to import to your library ..."
        ' FileName is reset before showing so a cancelled dialog leaves it empty; the DialogResult
        ' itself is not checked.
        comdiagTextfileToImportOpen.FileName = ""
        If Directory.Exists(DorberexGlobals.sProgDocPath) Then
            comdiagTextfileToImportOpen.InitialDirectory = DorberexGlobals.sProgDocPath
        ElseIf Directory.Exists(DorberexGlobals.sUserDocPath & "\My eBooks\Texts") Then
            comdiagTextfileToImportOpen.InitialDirectory = DorberexGlobals.sUserDocPath & "\My eBooks\Texts\"
        Else
            comdiagTextfileToImportOpen.InitialDirectory = DorberexGlobals.sUserDocPath
        End If
        comdiagTextfileToImportOpen.AddExtension = True
        comdiagTextfileToImportOpen.AutoUpgradeEnabled = True
        comdiagTextfileToImportOpen.Filter = "Text files (*.txt)|*.txt"

        comdiagTextfileToImportOpen.ShowDialog()
        Dim fullpath As String
        If comdiagTextfileToImportOpen.FileName <> "" Then
            fullpath = comdiagTextfileToImportOpen.FileName
        Else
            fullpath = ""
        End If
        Dim thetamppath As String
        ' Keeps the folder with its trailing backslash: "C:\Books\x.txt" gives "C:\Books\". On
        ' cancel, sUserDocPath is saved instead, so the setting is written either way.
        If fullpath <> "" And InStr(1, fullpath, "\", CompareMethod.Text) > 0 Then

            thetamppath = Mid(fullpath, 1, InStrRev(fullpath, "\"))

        Else
            thetamppath = DorberexGlobals.sUserDocPath
        End If
        WriteIni(DorberexGlobals.sApplicationDataPath & DorberexGlobals.sIniPath, "Settings", "UserSetting01", thetamppath, m_CryptoKey)
        Return fullpath

    End Function

    ''' <summary>
    ''' Pre-Edit opens the working copy in an outside editor only when the file still exists.
    ''' </summary>
    Private Sub cmdPreEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPreEdit.Click
        Dim cancel As Boolean
        If File.Exists(DorberexGlobals.strInputFilePath) Then cancel = OpenUpAFile(DorberexGlobals.strInputFilePath)
    End Sub
    ''' <summary>
    ''' Opens the file with the shell's default program for its type and blocks until that program
    ''' exits. It then reloads the preview from strInputFilePath, which the only caller here also
    ''' passed as theFile.
    ''' </summary>
    Public Function OpenUpAFile(ByRef theFile As String) As Boolean
        Dim reader As System.IO.StreamReader = Nothing
        Dim ablnenabled As Boolean
        Dim igf As Integer
        Dim jgf As Integer
        ' The timer state is saved and the timer stopped while the editor is open, then restored
        ' afterwards, so a file opened before any load doesn't start the timer.
        ablnenabled = timerBrainwave.Enabled
        Dim FirstProcess As New System.Diagnostics.Process
        timerBrainwave.Enabled = False

        FirstProcess = Process.Start(theFile)
        ' Start gives no process when the file goes to an editor that is already running. An
        ' editor that has exited is released, whatever its exit code.
        If FirstProcess IsNot Nothing Then
            FirstProcess.WaitForExit()
            FirstProcess.Close()
        End If

        System.Windows.Forms.Application.DoEvents()
        reader = New System.IO.StreamReader(DorberexGlobals.strInputFilePath, GetFileEncoding(DorberexGlobals.strInputFilePath))
        Dim sinput As String = reader.ReadToEnd
        reader.Close()
        jgf = sinput.Length
        ' The preview shows at most 6048 characters: a 10,000-character file shows the first 6048
        ' and a 500-character file shows all of it. The same cap is used when a file is loaded.
        If jgf > 6048 Then
            igf = 6048
        Else
            igf = jgf
        End If
        sinput = sinput.Substring(0, igf)
        tbPreview.Text = sinput
        timerBrainwave.Enabled = ablnenabled
    End Function

    Private Sub tbPathToTextFile_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tbPathToTextFile.DragEnter

        ' Only file drops get a drop effect. For anything else the effect stays None and Windows
        ' refuses the drop.
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) = True Then

            e.Effect = DragDropEffects.All

        End If

    End Sub

    Private Sub tbPathToTextFile_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tbPathToTextFile.DragDrop

        Dim ar_files() As String
        ' get a list of dragged and dropped files
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then

            ' load files into tiny string array in case multiple files selected
            ar_files = e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop)

            ' load the first file into the textbox
            tbPathToTextFile.Text = ar_files(0)
            ' Only the first of several dropped files is used. InitiateFromDandD swallows any
            ' error raised while loading it.
            InitiateFromDandD(tbPathToTextFile.Text)
        End If

    End Sub
    ''' <summary>
    ''' Loads a chosen file: strInputFilePath is set to the user's file, the title, author and size
    ''' inputs are enabled and a first preview is shown. ProcessGutenbergBooks then redirects the
    ''' path to the working copy and replaces the preview. ProcessGutenbergBooks copies from
    ''' strInputFilePath, so that path must be set first.
    ''' </summary>
    Public Sub initialProcessOfTextFile(ByVal filepathandname As String)
        DorberexGlobals.strInputFilePath = filepathandname
        tbPathToTextFile.Text = filepathandname
        _tbParticulars_0.Enabled = True
        _tbParticulars_1.Enabled = True
        cmbFontSize.Enabled = True

        ' A comment pulled in beforehand is put back into the box for each newly loaded file.
        If DorberexGlobals.pulledComment <> "" Then tbComment.Text = DorberexGlobals.pulledComment

        Dim reader As System.IO.StreamReader
        reader = New System.IO.StreamReader(filepathandname, GetFileEncoding(filepathandname))
        Dim sinput As String = reader.ReadToEnd
        reader.Close()
        Dim itest As Integer = sinput.Length
        Dim igf As Integer

        If itest > 6048 Then
            igf = 6048
        Else
            igf = itest
        End If
        sinput = sinput.Substring(0, igf)
        tbPreview.Text = sinput

        lblSCHelp.Text = "Analyzing..."
        ProcessGutenbergBooks(filepathandname)
        lblSCHelp.Text = ""

        ' Starting the timer is what enables Create Now and Pre-Edit, on its first tick.
        timerBrainwave.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs while a loaded text waits to be made into a book, and offers Create Now and Pre-Edit
    ''' for it.
    ''' </summary>
    Private Sub timerBrainwave_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerBrainwave.Tick
        ' Load keeps both buttons off until a file has been loaded; each tick turns them on again.
        _cmdCreateBook_0.Enabled = True
        cmdPreEdit.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the working copy that the rest of the dialog imports. There are three cases. If
    ''' Gutenberg start/end markers are found, the user may strip everything outside them. If a
    ''' RetroReader meta block is found, its fields go into mymeta and the block is dropped.
    ''' Otherwise the file is copied unchanged, as it is after a "No" to the Gutenberg prompt.
    ''' strInputFilePath ends up pointing at Copy_Of_Your_Original_Text_File.txt in the Settings
    ''' folder.
    ''' </summary>
    Private Sub ProcessGutenbergBooks(ByVal filepathandname As String)
        Dim sinput As String = ""
        Dim sb As New StringBuilder
        Dim finishofmeta As Integer = 0
        Dim GutEnds As Integer = 0
        Dim intEndMeta As Integer = 0
        Dim thetitleline As Integer = 0
        Dim GutBegins As Integer = 0
        Dim thetitle As String = ""
        Dim theauthor As String = ""
        Dim thelines() As String
        Dim thereader As StreamReader = Nothing
        Dim thewriter As StreamWriter = Nothing
        Dim sbAuthor As New StringBuilder
        Dim encodingtouse As Encoding
        Dim igf As Integer
        Dim achoice As MsgBoxResult

        ' Deletes any earlier working copy first, because the File.Copy calls below do not
        ' overwrite and would throw if the file were still there.
        If File.Exists(DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt") Then Kill(DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt")
        System.Windows.Forms.Application.DoEvents()

        ' Clearing keeps metadata from a previously analysed file out of the next created book.
        mymeta.Clear()

        ' The encoding is detected once and reused when writing the copy, so the working copy
        ' keeps the source file's encoding.
        encodingtouse = GetFileEncoding(filepathandname)

        thereader = New StreamReader(filepathandname, encodingtouse)
        sinput = thereader.ReadToEnd
        thereader.Close()

        ' Lines are split on CR LF. A file with bare LF endings becomes one long line, so a label
        ' or marker is found only if the file begins with it.
        thelines = Split(sinput, Environment.NewLine)
        For igf = 0 To thelines.Length - 1
            ' The first line whose trimmed text starts with "Title:" supplies the title, with the
            ' label removed. With none found the title box is emptied and thetitleline stays 0.
            If thelines(igf).Trim.StartsWith("Title:") Then
                thetitleline = igf
                thetitle = thelines(igf).Trim.Replace("Title:", "").Trim
                Exit For
            End If
        Next
        _tbParticulars_0.Text = thetitle

        'Get Author
        For igf = 0 To thelines.Length - 1
            If thelines(igf).Trim.StartsWith("Author:") Then
                theauthor = thelines(igf).Trim.Replace("Author:", "").Trim
                Exit For
            End If
        Next
        _tbParticulars_1.Text = theauthor


        'Get the end of the meta data
        For igf = 0 To thelines.Length - 1
            ' The metadata end line sets both intEndMeta and finishofmeta. The start-marker search
            ' below overwrites finishofmeta when it matches, so a Gutenberg start line wins as the
            ' cut point.
            If thelines(igf).Trim.StartsWith("***END RETROREADER META DATA:") Then
                intEndMeta = igf
                finishofmeta = igf
                Exit For
            End If
        Next
        'Get the beginning
        For igf = 0 To thelines.Length - 1
            If thelines(igf).Trim.StartsWith("*** START OF THIS PROJECT GUTENBERG") Or thelines(igf).Trim.StartsWith("***START OF THE PROJECT GUTENBERG") Or thelines(igf).Trim.StartsWith("*** START OF THE PROJECT GUTENBERG") Then
                GutBegins = igf
                finishofmeta = igf
                Exit For
            End If
        Next

        'Get the Gutenberg EndingPoint
        For igf = 0 To thelines.Length - 1
            ' The first line matching any of the listed end or licence markers marks the point
            ' where the kept text stops.
            If thelines(igf).Trim.StartsWith("End of the Project Gutenberg EBook") Or thelines(igf).Trim.StartsWith("***END OF THE PROJECT GUTENBERG") Or thelines(igf).Trim.StartsWith("*** END OF THIS PROJECT GUTENBERG") Or thelines(igf).Trim.StartsWith("*** START: FULL LICENSE ***") Then
                GutEnds = igf
                Exit For
            End If
        Next
        If finishofmeta <> 0 And GutEnds <> 0 Then

            achoice = MsgBox("This appears to be a Gutenberg Project text." & Environment.NewLine & _
                    "Would you like RetroReader to strip out the license information and" & Environment.NewLine & _
                    "all references to Project Gutenberg from the imported text," & Environment.NewLine & _
                    "so as to remain in compliance with the Project Gutenberg Terms of Use?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pre-process this file?")
            ' On "No" the file is copied unchanged, so the clean-ups never rewrite the user's own
            ' file.
            If achoice = MsgBoxResult.Yes Then

                tbComment.Text = ""
                If DorberexGlobals.pulledComment <> "" Then tbComment.Text = DorberexGlobals.pulledComment

                Dim trythis As Integer = GutBegins - thetitleline
                If trythis < 20 Then
                    For igf = thetitleline To GutBegins - 1
                        tbComment.Text = tbComment.Text & Environment.NewLine & thelines(igf)
                    Next
                End If
                ' The comment, with any pulled text and the added header lines, is cut to 599
                ' characters.
                If tbComment.Text.Length > 599 Then tbComment.Text = tbComment.Text.Substring(0, 599)

                For igf = 0 To thelines.Length - 1
                    ' The strict comparisons drop both marker lines themselves. AppendLine ends
                    ' every kept line with Environment.NewLine, so the copy always has CR LF
                    ' endings.
                    If igf > finishofmeta And igf < GutEnds Then sb.AppendLine(thelines(igf))
                Next

                thewriter = New StreamWriter(DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt", False, encodingtouse)
                thewriter.Write(sb.ToString)
                thewriter.Close()

                DorberexGlobals.strInputFilePath = DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt"
            Else
                File.Copy(DorberexGlobals.strInputFilePath, DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt")
                DorberexGlobals.strInputFilePath = DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt"
            End If
        ElseIf finishofmeta <> 0 And intEndMeta <> 0 Then
            'This appears to be an eBook text (but not formatted like Gutenberg)

            'Get Original Publisher
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Original Publisher: ") Then
                    mymeta.OriginalPublisher = StrConv(thelines(igf).Trim.Replace("Original Publisher: ", "").Trim, VbStrConv.None)
                    mymeta.OriginalPublisher = replaceThese(mymeta.OriginalPublisher, DorberexGlobals.genreplaceChars, " ", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get Original Publish Year
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Original Publish Year: ") Then
                    mymeta.OriginalPublishYear = StrConv(thelines(igf).Trim.Replace("Original Publish Year: ", "").Trim, VbStrConv.None)
                    mymeta.OriginalPublishYear = replaceThese(mymeta.OriginalPublishYear, DorberexGlobals.genreplaceChars, "", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get Copyright Year
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Copyright Year: ") Then
                    mymeta.CopyrightYear = StrConv(thelines(igf).Trim.Replace("Copyright Year: ", "").Trim, VbStrConv.None)
                    mymeta.CopyrightYear = replaceThese(mymeta.CopyrightYear, DorberexGlobals.genreplaceChars, "", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get ISBN Code
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("ISBN Code: ") Then
                    mymeta.ISBNCode = StrConv(thelines(igf).Trim.Replace("ISBN Code: ", "").Trim, VbStrConv.None)
                    mymeta.ISBNCode = replaceThese(mymeta.ISBNCode, DorberexGlobals.genreplaceChars, "", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get ISBN 13 Code
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("ISBN 13 Code: ") Then
                    mymeta.ISBN13Code = StrConv(thelines(igf).Trim.Replace("ISBN 13 Code: ", "").Trim, VbStrConv.None)
                    mymeta.ISBN13Code = replaceThese(mymeta.ISBN13Code, DorberexGlobals.genreplaceChars, "", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get Country of Original Publishing
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Country of Original Publishing: ") Then
                    mymeta.CountryOfOriginalPublishing = StrConv(thelines(igf).Trim.Replace("Country of Original Publishing: ", "").Trim, VbStrConv.None)
                    mymeta.CountryOfOriginalPublishing = replaceThese(mymeta.CountryOfOriginalPublishing, DorberexGlobals.genreplaceChars, " ", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get Language
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Language: ") Then
                    mymeta.OriginalLanguage = StrConv(thelines(igf).Trim.Replace("Language: ", "").Trim, VbStrConv.None)
                    mymeta.OriginalLanguage = replaceThese(mymeta.OriginalLanguage, DorberexGlobals.genreplaceChars, " ", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get Source
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Source: ") Then
                    mymeta.SourceOrganization = StrConv(thelines(igf).Trim.Replace("Source: ", "").Trim, VbStrConv.None)
                    mymeta.SourceOrganization = replaceThese(mymeta.SourceOrganization, DorberexGlobals.genreplaceChars, " ", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get  Digitizer Credit
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Digitizer Credit: ") Then
                    mymeta.DigitizersName = StrConv(thelines(igf).Trim.Replace("Digitizer Credit: ", "").Trim, VbStrConv.None)
                    mymeta.DigitizersName = replaceThese(mymeta.DigitizersName, DorberexGlobals.genreplaceChars, " ", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            'Get  ProofreaderCredit
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Proofreader Credit: ") Then
                    mymeta.ProofReaderName = StrConv(thelines(igf).Trim.Replace("Proofreader Credit: ", "").Trim, VbStrConv.None)
                    mymeta.ProofReaderName = replaceThese(mymeta.ProofReaderName, DorberexGlobals.genreplaceChars, " ", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next
            'Get Edited from Original Source
            For igf = 0 To intEndMeta
                If thelines(igf).Trim.StartsWith("Edited from Original Source: ") Then
                    ' vbProperCase capitalises each word, so "yes" is stored as "Yes"; the other
                    ' fields keep their case through VbStrConv.None.
                    mymeta.EditedFromOriginal = StrConv(thelines(igf).Trim.Replace("Edited from Original Source: ", "").Trim, vbProperCase)
                    mymeta.EditedFromOriginal = replaceThese(mymeta.EditedFromOriginal, DorberexGlobals.genreplaceChars, " ", False, 2, False, "", False).Replace("''", "'").Replace("'", "''")
                    Exit For
                End If
            Next

            '***********************************

            'Get Dedication
            Dim intStartMIniMeta As Short = 0
            Dim intEndMIniMeta As Short = 0
            Dim thestring As String = ""
            For igf = 0 To intEndMeta

                If thelines(igf).Trim.StartsWith("Dedication:") Then
                    intStartMIniMeta = igf + 1
                    For jgf As Short = intStartMIniMeta To intEndMeta
                        If thelines(jgf).Trim.EndsWith(":End Dedication") Then
                            intEndMIniMeta = jgf - 1
                            Exit For
                        End If
                    Next
                    If intEndMIniMeta <> 0 Then
                        For jgf As Short = intStartMIniMeta To intEndMIniMeta
                            thestring = thestring & " " & replaceThese(thelines(jgf).Trim, DorberexGlobals.genreplaceChars, " ", False, 2, False, " ", False).Replace("''", "'").Replace("'", "''")
                        Next
                    End If
                    mymeta.Dedication = thestring
                    Exit For
                End If
            Next

            'Get Acknowledgements
            intStartMIniMeta = 0
            intEndMIniMeta = 0
            thestring = ""
            For igf = 0 To intEndMeta

                If thelines(igf).Trim.StartsWith("Acknowledgements:") Then
                    intStartMIniMeta = igf + 1
                    For jgf As Short = intStartMIniMeta To intEndMeta
                        If thelines(jgf).Trim.EndsWith(":End Acknowledgements") Then
                            intEndMIniMeta = jgf - 1
                            Exit For
                        End If
                    Next
                    If intEndMIniMeta <> 0 Then
                        For jgf As Short = intStartMIniMeta To intEndMIniMeta
                            thestring = thestring & " " & replaceThese(thelines(jgf).Trim, DorberexGlobals.genreplaceChars, " ", False, 2, False, " ", False).Replace("''", "'").Replace("'", "''")
                        Next
                    End If
                    mymeta.Acknowledgements = thestring
                    Exit For
                End If
            Next

            'Get Back Cover Text
            intStartMIniMeta = 0
            intEndMIniMeta = 0
            thestring = ""
            For igf = 0 To intEndMeta

                If thelines(igf).Trim.StartsWith("Back Cover Text:") Then
                    intStartMIniMeta = igf + 1
                    For jgf As Short = intStartMIniMeta To intEndMeta
                        If thelines(jgf).Trim.EndsWith(":End Back Cover Text") Then
                            intEndMIniMeta = jgf - 1
                            Exit For
                        End If
                    Next
                    If intEndMIniMeta <> 0 Then
                        For jgf As Short = intStartMIniMeta To intEndMIniMeta
                            thestring = thestring & " " & replaceThese(thelines(jgf).Trim, DorberexGlobals.genreplaceChars, " ", False, 2, False, " ", False).Replace("''", "'").Replace("'", "''")
                        Next
                    End If
                    mymeta.BackCoverText = thestring
                    Exit For
                End If
            Next

            'Get Jacket Text
            intStartMIniMeta = 0
            intEndMIniMeta = 0
            thestring = ""
            For igf = 0 To intEndMeta

                If thelines(igf).Trim.StartsWith("Jacket Text:") Then
                    intStartMIniMeta = igf + 1
                    For jgf As Short = intStartMIniMeta To intEndMeta
                        If thelines(jgf).Trim.EndsWith(":End Jacket Text") Then
                            intEndMIniMeta = jgf - 1
                            Exit For
                        End If
                    Next
                    If intEndMIniMeta <> 0 Then
                        For jgf As Short = intStartMIniMeta To intEndMIniMeta
                            thestring = thestring & " " & replaceThese(thelines(jgf).Trim, DorberexGlobals.genreplaceChars, " ", False, 2, False, " ", False).Replace("''", "'").Replace("'", "''")
                        Next
                    End If
                    mymeta.JacketText = thestring
                    Exit For
                End If
            Next

            'Get Extended Rights Declaration
            intStartMIniMeta = 0
            intEndMIniMeta = 0
            thestring = ""
            For igf = 0 To intEndMeta

                If thelines(igf).Trim.StartsWith("Extended Rights Declaration:") Then
                    intStartMIniMeta = igf + 1
                    For jgf As Short = intStartMIniMeta To intEndMeta
                        If thelines(jgf).Trim.EndsWith(":End Extended Rights Declaration") Then
                            intEndMIniMeta = jgf - 1
                            Exit For
                        End If
                    Next
                    If intEndMIniMeta <> 0 Then
                        For jgf As Short = intStartMIniMeta To intEndMIniMeta
                            thestring = thestring & " " & replaceThese(thelines(jgf).Trim, DorberexGlobals.genreplaceChars, " ", False, 2, False, " ", False).Replace("''", "'").Replace("'", "''")
                        Next
                    End If
                    mymeta.ExtendedRightsDeclaration = thestring
                    Exit For
                End If
            Next

            'Get Comments Section
            intStartMIniMeta = 0
            intEndMIniMeta = 0

            thestring = ""
            For igf = 0 To intEndMeta

                If thelines(igf).Trim.StartsWith("Comments Section:") Then
                    intStartMIniMeta = igf + 1
                    For jgf As Short = intStartMIniMeta To intEndMeta
                        If thelines(jgf).Trim.EndsWith(":End Comments Section") Then
                            intEndMIniMeta = jgf - 1
                            Exit For
                        End If
                    Next
                    If intEndMIniMeta <> 0 Then
                        For jgf As Short = intStartMIniMeta To intEndMIniMeta
                            thestring = thestring & " " & replaceThese(thelines(jgf).Trim, DorberexGlobals.genreplaceChars, " ", False, 2, False, " ", False).Replace("''", "'").Replace("'", "''")
                        Next
                    End If
                    ' The comments section is collected into mymeta.Comment; the book's comment
                    ' itself comes from tbComment when the book is created.
                    mymeta.Comment = thestring
                    Exit For
                End If
            Next
            '***********************************
            For igf = 0 To thelines.Length - 1
                ' Everything after the cut line goes into the copy, and the metadata block
                ' together with its end line is dropped.
                If igf > finishofmeta Then sb.AppendLine(thelines(igf))
            Next
            thewriter = New StreamWriter(DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt", False, encodingtouse)
            thewriter.Write(sb.ToString)
            thewriter.Close()

            DorberexGlobals.strInputFilePath = DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt"
        Else
            File.Copy(DorberexGlobals.strInputFilePath, DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt")

            DorberexGlobals.strInputFilePath = DorberexGlobals.sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Original_Text_File.txt"
        End If
        ' The preview is re-read from the working copy so it shows what will actually be imported,
        ' again capped at 6048 characters.
        thereader = New StreamReader(DorberexGlobals.strInputFilePath, GetFileEncoding(DorberexGlobals.strInputFilePath))
        sinput = thereader.ReadToEnd
        thereader.Close()
        Dim itest As Integer = sinput.Length
        If itest > 6048 Then
            igf = 6048
        Else
            igf = itest
        End If
        sinput = sinput.Substring(0, igf)

        tbPreview.Text = sinput
    End Sub
    ''' <summary>
    ''' Also runs on a double-click in the path box. A cancelled dialog returns "" and leaves the
    ''' form untouched.
    ''' </summary>
    Private Sub cmdLocateTextFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLocateTextFile.Click, tbPathToTextFile.DoubleClick
        Dim myoutput As String

        myoutput = GetFilePathToText()
        If myoutput = "" Then Exit Sub
        initialProcessOfTextFile(myoutput)

    End Sub

    Private Sub InitiateFromDandD(ByRef proposedpath As String)
        ' Any error while loading the file jumps to L0 and is cleared, which can leave the form
        ' partly updated. A successful load also falls through to L0.
        On Error GoTo L0
        If proposedpath = "" Then Exit Sub
        initialProcessOfTextFile(proposedpath)
L0:
        Err.Clear()
    End Sub

    Private Sub tbPreview_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbPreview.DoubleClick
        ' Double-clicking the preview does the same as the Pre-Edit button.
        cmdPreEdit_Click(cmdPreEdit, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Prepares the form for another import. It is centred on the primary screen (a 600-pixel-high
    ''' form on a 1080-pixel screen gets Top 240), or restored to its saved place when blnMyPos is
    ''' set. All inputs end up enabled, Create Now and Pre-Edit included, since the later
    ''' assignments override the False ones above.
    ''' </summary>
    Public Sub myInitialize()
        Dim ablnGotposition As Boolean

        If Not DorberexGlobals.blnMyPos Then
            Me.Top = ((Screen.PrimaryScreen.Bounds.Height) - Me.Height) / 2
            Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Else
            ablnGotposition = FormPosRestore(Me)

        End If

        _cmdCreateBook_0.Enabled = False
        _cmdCreateBook_1.Enabled = True
        cmdPreEdit.Enabled = False
        timerBrainwave.Enabled = False

        cmdLocateTextFile.Enabled = True
        tbPathToTextFile.Enabled = True
        _tbParticulars_0.Enabled = True
        _tbParticulars_1.Enabled = True
        cmbFontSize.Enabled = True
        _cmdCreateBook_0.Enabled = True
        _cmdCreateBook_1.Enabled = True
        chbMaintainFormatting.Enabled = True
        chbFixCapitalization.Enabled = True
        chbDoubleLineBreaks.Enabled = True
        chbTranslateChaptering.Enabled = True
        chbDeBiblify.Enabled = True
        chbRemoveAllUnderscores.Enabled = True
        cmdPreEdit.Enabled = True
        tbPreview.Enabled = True
        tbComment.Enabled = True
        lblSCHelp.Text = ""
        NotifyIcon1.Text = lblSCHelp.Text

    End Sub
    ''' <summary>
    ''' Sets the tray icon up hidden, with ContextMenu1 for right-clicks. The title, author, Create
    ''' Now, Pre-Edit and size inputs stay disabled until a file is loaded.
    ''' </summary>
    Private Sub frmCreateNewDorberex_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ablnGotposition As Boolean
        If Not DorberexGlobals.blnMyPos Then
            Me.Top = ((Screen.PrimaryScreen.Bounds.Height) - Me.Height) / 2
            Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Else
            ablnGotposition = FormPosRestore(Me)
        End If

        NotifyIcon1.Icon = icon1
        NotifyIcon1.Visible = False
        NotifyIcon1.Text = Me.Text
        NotifyIcon1.ContextMenu = ContextMenu1

        _tbParticulars_0.Enabled = False
        _tbParticulars_1.Enabled = False
        _cmdCreateBook_0.Enabled = False
        cmdPreEdit.Enabled = False


        ' A pulled size of "7" to "10" maps to list index 0 to 3. Any other value falls back to
        ' index 1, the slot that "8" maps to.
        If DorberexGlobals.pulledFontSize = "7" Then
            cmbFontSize.SelectedIndex = 0
        ElseIf DorberexGlobals.pulledFontSize = "8" Then
            cmbFontSize.SelectedIndex = 1
        ElseIf DorberexGlobals.pulledFontSize = "9" Then
            cmbFontSize.SelectedIndex = 2
        ElseIf DorberexGlobals.pulledFontSize = "10" Then
            cmbFontSize.SelectedIndex = 3
        Else
            cmbFontSize.SelectedIndex = 1
        End If
        cmbFontSize.Enabled = False

        If Trim(DorberexGlobals.pulledComment) <> "" Then
            tbComment.Text = DorberexGlobals.pulledComment
        End If

        ' Opens the shared library recordset that Create Now writes to. On failure only a message
        ' is shown and the form stays open.
        DorberexGlobals.blnContinue = OpenDorberexLibrary(False, False, False)
        If DorberexGlobals.blnContinue = False Then

            MsgBox("There was an error starting the Book creator")
            Exit Sub
        End If


    End Sub
    Private Sub frmCreateNewDorberex_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the window position for the next FormPosRestore.
        FormPosSave(Me)
    End Sub
    Private Sub Form_Terminate_renamed()
        frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())
    End Sub

    Private Sub tbPreview_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tbPreview.MouseMove
        ' The edit hint appears only once a file path is filled in.
        If Me.tbPathToTextFile.Text <> "" Then
            ToolTip1.SetToolTip(tbPreview, "Double click to edit this text file with your default Text Editor (usually Notepad)")
        Else
            ToolTip1.SetToolTip(tbPreview, "")
        End If
    End Sub
    Private Sub TrayAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayAbout.Click
        frmDorberexAbout.Show()
    End Sub

    Private Sub TrayRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayRestore.Click
        ' Clearing the flag stops the create tail from hiding the tray icon again, since it is
        ' hidden here.
        DorberexGlobals.flCreating_Min = False
        NotifyIcon1.Visible = False
        Me.Visible = True

    End Sub

    Private Sub NotifyIcon1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        ' A left-click restores the window the same way as the Restore menu item. Other buttons
        ' are ignored here, leaving the right-click to the tray context menu.
        If e.Button = MouseButtons.Left Then
            DorberexGlobals.flCreating_Min = False
            NotifyIcon1.Visible = False
            Me.Visible = True

            Exit Sub
        End If

    End Sub
End Class
