Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports RetroReader

''' <summary>
''' Program Settings (frmOptions) opened from the library of a trial start, as a user reaches it;
''' and the mobile exports. The program's folders are pointed at a new temporary folder.
''' </summary>
Public Class OptionsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, named with a dash-free GUID, so
    ''' runs never share files; Dispose deletes the whole tree.
    ''' </summary>
    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "OptionsTests" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Holds the starting value of each public shared DorberexGlobals field whose name begins with
    ''' "pulled", keyed by its FieldInfo; Dispose and the first test write these values back.
    ''' </summary>
    Private ReadOnly m_defaults As New Dictionary(Of FieldInfo, Object)
    Private ReadOnly m_library As frmDorberexLibrary
    ''' <summary>
    ''' Runs only while Answering runs. Its Tick handler closes whatever message box or file dialog
    ''' the action opened, so a modal window cannot hold the test thread.
    ''' </summary>
    Private WithEvents m_answerer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' The result given to every message box; one test sets it to No to decline the save.
    ''' </summary>
    Private m_answer As DialogResult = DialogResult.Yes
    ''' <summary>
    ''' Counts the message boxes the timer has closed. The constructor sets it to zero after the
    ''' trial start, so a test counts only its own boxes.
    ''' </summary>
    Private m_boxesAnswered As Integer
    ''' <summary>
    ''' Full path the file dialog is told to open; set before each Answering that opens a picture
    ''' dialog.
    ''' </summary>
    Private m_pictureToOpen As String

    Public Sub New()
        ' The settings as a fresh start has them, put back when the test ends.
        For Each f As FieldInfo In GetType(DorberexGlobals).GetFields(BindingFlags.Public Or BindingFlags.Static)
            ' Only the "pulled" fields are captured, so the path, library and trial globals set
            ' below are not put back by Dispose.
            If f.Name.StartsWith("pulled") Then m_defaults(f) = f.GetValue(Nothing)
        Next
        DorberexGlobals.sCommonApplicationDataPath = Path.Combine(m_root, "common")
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        Directory.CreateDirectory(DorberexGlobals.sCommonApplicationDataPath)
        Directory.CreateDirectory(DorberexGlobals.sApplicationDataPath)
        ' The export test expects this Mobile folder to exist and to start empty.
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Mobile")
        DorberexGlobals.strLibraryPath = ""
        DorberexGlobals.blnSharewareOnly = False
        DorberexGlobals.DemoRunKount = 0

        ' The trial, as a user takes it: splash, name, "try it" button, the library.
        RetroReader.My.MyProject.Forms.frmSplash.Show()
        ' Lets the splash form's queued events run before the registration form is read.
        Pump()
        Dim reg As frmRegisterUser = RetroReader.My.MyProject.Forms.frmRegisterUser
        reg.tbUserName.Text = "Jo Smit"
        ' Each click may show a message box; running it inside Answering lets the timer close the
        ' box so the click returns.
        Answering(Sub() reg.cmdRegisterUser.PerformClick())
        Answering(Sub() reg.cmdCrippled.PerformClick())
        m_library = RetroReader.My.MyProject.Forms.frmDorberexLibrary
        Assert.True(m_library.Visible)
        ' Boxes answered during the trial start are not counted against the tests.
        m_boxesAnswered = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_answerer.Stop()
        ' ToList takes a snapshot, because closing forms changes Application.OpenForms while the
        ' loop walks it.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Closing the library ends the program, so it is only hidden.
            If TypeOf f Is frmDorberexLibrary Then f.Hide() Else f.Close()
        Next
        ' Puts back the captured "pulled" values, so changes a test saved do not leak into the
        ' next test.
        For Each f As KeyValuePair(Of FieldInfo, Object) In m_defaults
            f.Key.SetValue(Nothing, f.Value)
        Next
        ' Only an open connection is closed; a Nothing or already closed connection is left as it
        ' is.
        If DorberexGlobals.cnDorberexLibrary IsNot Nothing AndAlso DorberexGlobals.cnDorberexLibrary.State = ADODB.ObjectStateEnum.adStateOpen Then DorberexGlobals.cnDorberexLibrary.Close()
        Directory.Delete(m_root, True)
    End Sub

    ' Answers each message box with m_answer, and a file dialog with m_pictureToOpen.
    Private Sub m_answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_answerer.Tick
        ' A snapshot again, since answering a box closes it and removes it from OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Message boxes are recognised by a type name containing "MessageBox". Setting
            ' DialogResult on a modal form closes it with that result.
            If f.GetType().Name.Contains("MessageBox") Then
                f.DialogResult = m_answer
                m_boxesAnswered += 1
            End If
            ' File dialogs are recognised by the exact type name "DialogForm"; the two First calls
            ' below throw if the expected controls are not there.
            If f.GetType().Name = "DialogForm" Then
                ' The file name box is the list one can type into; Open takes it. As a user would: the
                ' picture's folder first (the dialog may start in a folder that is not there), then its name.
                Dim fileName As ComboBox = f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                Dim open As Button = f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open")
                fileName.Text = Path.GetDirectoryName(m_pictureToOpen)
                open.PerformClick()
                fileName.Text = m_pictureToOpen
                open.PerformClick()
            End If
        Next
    End Sub

    Private Sub Pump()
        ' Twenty DoEvents passes let queued messages, timer ticks included, run. This is a fixed
        ' count, not a wait for a condition.
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' The timer starts before the action, because the action may sit in a modal loop in which the
    ''' timer still ticks. It stops after the pump, so no later box is answered by mistake.
    ''' </summary>
    Private Sub Answering(ByVal action As Action)
        m_answerer.Start()
        action()
        Pump()
        m_answerer.Stop()
    End Sub

    ' Utilities, Program Settings.
    Private Function OpenOptions() As frmOptions
        ' Opens the settings through the menu as a user would. The pump lets the form show before
        ' the default instance is returned.
        m_library.mnuSettings.PerformClick()
        Pump()
        Return RetroReader.My.MyProject.Forms.frmOptions
    End Function

    Private Shared Function GetField(ByVal owner As Object, ByVal name As String) As Object
        ' Reads a private instance field by name; a name with no such field makes GetField return
        ' Nothing and the call fail.
        Return owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ' The lock of a control set to the guess its caller passes, the way only a test can.
    Private Shared Sub OpenLock(ByVal control As Object, ByVal callersGuess As String)
        ' Writes the caller's string straight into the control's private m_uci_keylock field.
        control.GetType().GetField("m_uci_keylock", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(control, callersGuess)
    End Sub

    Private Shared Sub ClickChip(ByVal chip As PictureBox)
        ' PictureBox has no PerformClick, so its Click event is raised through the protected
        ' OnClick by reflection.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(chip, {EventArgs.Empty})
    End Sub

    ' A book of the given pages in the open library, the way the library's tables hold one.
    Private Sub AddBook(ByVal title As String, ByVal pages() As String)
        Dim rs As New ADODB.Recordset
        ' A static cursor with batch optimistic locking holds the new rows until UpdateBatch
        ' writes them.
        rs.Open("SELECT * FROM BooksTbl", DorberexGlobals.cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        rs.AddNew()
        rs.Fields("BookID").Value = 1
        rs.Fields("BookTitle").Value = title
        rs.Fields("BookNormalizedTitle").Value = title
        rs.Fields("BookAuthor").Value = "Ann Author"
        rs.Fields("BookCategory").Value = "1"
        rs.Fields("BookPageCount").Value = pages.Length
        rs.UpdateBatch()
        rs.Close()
        rs.Open("SELECT * FROM PagesTbl", DorberexGlobals.cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        ' Page numbers start at 1. With the six pages the export test passes, the rows get
        ' PageNumber 1 to 6 and BookPageCount 6.
        For i As Integer = 0 To pages.Length - 1
            rs.AddNew()
            rs.Fields("BookID").Value = 1
            rs.Fields("PageNumber").Value = i + 1
            rs.Fields("PageContent").Value = pages(i)
        Next
        rs.UpdateBatch()
        rs.Close()
        ' Reopens the library so its list shows the new book; the export test checks the list text
        ' right after this call.
        DorberexFunctions.OpenDorberexLibrary(True, True, False)
    End Sub

    <Fact>
    Public Sub EachTabsValuesAreSavedAndReadBackAtTheNextStart()
        Dim opts As frmOptions = OpenOptions()

        ' Each tab button is pressed before its controls are set, as a user must show a tab before
        ' using it.
        opts._cmdFrames_0.PerformClick()
        opts._optSpeechPlatform_0.Checked = True
        opts.nudAgentSpeed.Value = 200
        opts._tbOptions_0.Text = "Ada"

        opts._cmdFrames_1.PerformClick()
        opts._optOptionsFontSize_3.Checked = True
        opts._tbOptions_1.Text = "From the shelf of Ada"
        opts.cmbMobileScreenSize.SelectedItem = "480 By 640"
        opts.cmbMobileFontSize.SelectedItem = "14"
        opts.chkMobileMaintainLineBreaks.CheckState = CheckState.Checked
        opts.cmdShowMobileBackColorSelector.PerformClick()
        ClickChip(opts.WebColorPicker3.PictureBox026)
        ' The chip click only chooses a colour; Okay applies it to the setting.
        opts.cmdOkayMobileBackgroundColor.PerformClick()

        opts._cmdFrames_2.PerformClick()
        opts._chbOptions_6.CheckState = CheckState.Unchecked

        opts._cmdFrames_3.PerformClick()
        opts._chbOptions_3.CheckState = CheckState.Unchecked
        opts.cmdBookmarkColorChange.PerformClick()
        ClickChip(opts.WebColorPicker1.pbPrimary13)
        opts.cmdOkayBookMarkColor.PerformClick()

        ' Saving asks one question, which is answered Yes; the asserts then check one box, a
        ' disposed form and saved globals.
        Answering(Sub() opts._cmdOptions_1.PerformClick())
        Assert.Equal(1, m_boxesAnswered)
        Assert.True(opts.IsDisposed)
        Assert.True(m_library.Visible)
        Assert.Equal("10", DorberexGlobals.pulledFontSize)
        Assert.Equal("HotPink", DorberexGlobals.pulledMobileBG_Color)

        ' The next start: the settings as the program begins, then read by the start's loader.
        For Each f As KeyValuePair(Of FieldInfo, Object) In m_defaults
            ' Putting back the captured values imitates a fresh start, so anything read back below
            ' can only come from what was saved.
            f.Key.SetValue(Nothing, f.Value)
        Next
        ' The loader is given the splash form's private static m_CryptoKey, read by reflection.
        DorberexFunctions.LoadPulledSettings(GetType(frmSplash).GetField("m_CryptoKey", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))

        opts = OpenOptions()
        Assert.True(opts._optSpeechPlatform_0.Checked)
        Assert.Equal(200, opts.nudAgentSpeed.Value)
        Assert.Equal("Ada", opts._tbOptions_0.Text)
        Assert.True(opts._optOptionsFontSize_3.Checked)
        Assert.Equal("From the shelf of Ada", opts._tbOptions_1.Text)
        Assert.Equal("480 By 640", opts.cmbMobileScreenSize.Text)
        Assert.Equal("14", opts.cmbMobileFontSize.Text)
        Assert.True(opts.chkMobileMaintainLineBreaks.Checked)
        ' Colours are compared by ToArgb, since Color equality also compares how the colour was
        ' named.
        Assert.Equal(Color.HotPink.ToArgb(), opts.tbMobileSampleText.BackColor.ToArgb())
        Assert.False(opts._chbOptions_6.Checked)
        Assert.False(opts._chbOptions_3.Checked)
        Assert.Equal(Color.Blue.ToArgb(), opts.pbBookmarkColorChip.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub TheTabsAndTheSpeechButtonsDoTheirWork()
        Dim opts As frmOptions = OpenOptions()
        ' Pressing a tab button shows its frame, hides the others and disables only its own
        ' button.
        opts._cmdFrames_3.PerformClick()
        Assert.True(opts._fraOptions_3.Visible)
        Assert.False(opts._fraOptions_1.Visible)
        Assert.False(opts._cmdFrames_3.Enabled)
        Assert.True(opts._cmdFrames_1.Enabled)

        opts._cmdFrames_0.PerformClick()
        Dim voice As SpeechLib.SpVoice = GetField(opts, "_objVoice")
        ' Choosing the last voice in the list must switch the form's private voice object to it.
        opts.VoiceCB.SelectedIndex = opts.VoiceCB.Items.Count - 1
        Assert.Equal(opts.VoiceCB.Text, voice.Voice.GetDescription())
        opts.SpeakBtn.PerformClick()
        Assert.True(opts.StopBtn.Enabled)
        opts.StopBtn.PerformClick()
        Assert.False(opts.StopBtn.Enabled)
        ' The sentence takes seconds; stopped, the voice is idle at once.
        Assert.True(voice.WaitUntilDone(1000))
    End Sub

    <Fact>
    Public Sub TheMobileListsAndThePicturesAreKept()
        ' The font list sits behind FontPicker's lock, opened here as only a test can.
        Dim opts As frmOptions = RetroReader.My.MyProject.Forms.frmOptions
        ' The lock is set on the default frmOptions instance before OpenOptions, which returns
        ' that same instance.
        OpenLock(opts.iuc_FontPicker1, "YOUR_FONTPICKER_KEY")
        opts = OpenOptions()
        opts.cmbMobileFontFace.SelectedItem = "DejaVu Serif"
        opts.cmbMobileFontSize.SelectedItem = "12"
        opts.cmbMobileScreenSize.SelectedItem = "800 By 600"
        Assert.Equal("DejaVu Serif", opts.tbMobileSampleText.Font.Name)
        Assert.Equal(12, opts.tbMobileSampleText.Font.Size)

        opts._cmdFrames_2.PerformClick()
        Dim pictures As New List(Of String)
        ' Each radio button is paired with the button that picks its picture. The picture is named
        ' after that button and saved as a 32 by 20 bitmap.
        For Each pic As KeyValuePair(Of RadioButton, Button) In {New KeyValuePair(Of RadioButton, Button)(opts._optPreviewPic_1, opts.cmdSetPreviewPic), New KeyValuePair(Of RadioButton, Button)(opts._optCommentPic_1, opts.cmdSetCommentPic), New KeyValuePair(Of RadioButton, Button)(opts._optCategoriesPic_1, opts.cmdSetCategoriesPic)}
            m_pictureToOpen = Path.Combine(m_root, pic.Value.Name & ".png")
            Using bmp As New Bitmap(32, 20)
                bmp.Save(m_pictureToOpen)
            End Using
            pictures.Add(m_pictureToOpen)
            pic.Key.Checked = True
            Answering(Sub() pic.Value.PerformClick())
        Next
        ' A height of 20 matches the bitmaps made above, so each frame shows the chosen picture.
        Assert.Equal(20, opts._imgPreviewDefault_1.Image.Height)
        Assert.Equal(20, opts._imgCommentDefault_1.Image.Height)
        Assert.Equal(20, opts._imgCategoriesDefault_1.Image.Height)

        ' Reset so that only the save question is counted.
        m_boxesAnswered = 0
        Answering(Sub() opts._cmdOptions_1.PerformClick())
        Assert.Equal(1, m_boxesAnswered)
        Assert.Equal("DejaVu Serif", DorberexGlobals.pulledMobileFontface)
        Assert.Equal("/usr/share/fonts/truetype/dejavu/DejaVuSerif.ttf", DorberexGlobals.pulledMobileFontFileAndPath)
        Assert.Equal("12", DorberexGlobals.pulledMobileFontSize)
        ' "800 By 600" is stored as width "800" and height "600".
        Assert.Equal("800", DorberexGlobals.pulledMobilePageWidth)
        Assert.Equal("600", DorberexGlobals.pulledMobilePageHeight)
        ' The use-default flags are kept as the strings "False", not as Booleans.
        Assert.Equal({"False", "False", "False"}, {DorberexGlobals.pulledUseDefPreviewPic, DorberexGlobals.pulledUseDefCommentPic, DorberexGlobals.pulledUseDefCategoriesPic})
        Assert.Equal(pictures.ToArray(), {DorberexGlobals.pulledPreviewPicPath, DorberexGlobals.pulledCommentPicPath, DorberexGlobals.pulledCategoriesPicPath})
        ' The library, shown again, has the custom preview picture.
        Assert.True(m_library._Image1_1.Visible)
    End Sub

    <Fact>
    Public Sub DecliningToSaveKeepsTheFormOpenAndCancelKeepsTheOldValues()
        Dim opts As frmOptions = OpenOptions()
        opts._optOptionsFontSize_3.Checked = True
        opts._chbOptions_3.CheckState = CheckState.Unchecked

        ' Answering No to the save question must leave the form open.
        m_answer = DialogResult.No
        Answering(Sub() opts._cmdOptions_1.PerformClick())
        Assert.Equal(1, m_boxesAnswered)
        Assert.True(opts.Visible)

        ' Cancel closes the form without saving; the old values "8" and "True" remain.
        opts._cmdOptions_0.PerformClick()
        Pump()
        Assert.True(opts.IsDisposed)
        Assert.Equal("8", DorberexGlobals.pulledFontSize)
        Assert.Equal("True", DorberexGlobals.pulledAutoBookmark)
        ' Passes if the settings file is missing or does not contain UserSetting02.
        Assert.False(File.Exists(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings/RetroReader.ini") AndAlso File.ReadAllText(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings/RetroReader.ini").Contains("UserSetting02"))

        opts = OpenOptions()
        Assert.True(opts._optOptionsFontSize_1.Checked)
        Assert.True(opts._chbOptions_3.Checked)
    End Sub

    <Fact>
    Public Sub ThePdfAndTheImageSetAreWrittenFromASmallBookBehindTheLocks()
        ' The export leaves out the first four pages (cover, title...).
        Dim story As String = String.Join(" ", Enumerable.Repeat("The lamp was lit and the reader turned the page.", 40))
        ' Six pages, so two are left for the export; the story page repeats one sentence 40 times
        ' to fill more than one device page.
        AddBook("Small Book", {"Cover", "Title", "Contents", "Preface", story & vbCrLf & vbCrLf, "The End." & vbCrLf})
        ' The library lists the book as its title, "by", and its author.
        Assert.Equal("Small Book by Ann Author", m_library.lstbxBooks.Text)
        Dim mobile As String = DorberexGlobals.sUserDocPath & "/My eBooks/Mobile/"

        ' The callers' guesses do not open the locks: nothing is written.
        m_library.mnuExportPDFForDevice.PerformClick()
        m_library.mnuExportImagesForDevice.PerformClick()
        ' Neither export writes anything to the Mobile folder while its lock is unset.
        Assert.Empty(Directory.GetFileSystemEntries(mobile))

        OpenLock(m_library.iuc_CreatePDF, "YOUR_PDFMAKER_KEY")
        Answering(Sub() m_library.mnuExportPDFForDevice.PerformClick())
        ' The file name is the list text with spaces turned to underscores, plus the 240x320 page
        ' size.
        Dim pdf As New iTextSharp.text.pdf.PdfReader(mobile & "Small_Book_by_Ann_Author_240x320.pdf")
        Assert.Equal(240, pdf.GetPageSize(1).Width)
        Assert.Equal(320, pdf.GetPageSize(1).Height)
        Assert.True(pdf.NumberOfPages > 1)
        pdf.Close()
        ' The raw PDF text must name the font used for the pages.
        Assert.Contains("DejaVuSans", File.ReadAllText(mobile & "Small_Book_by_Ann_Author_240x320.pdf"))

        OpenLock(m_library.iuc_CreateImageBook, "YOUR_IMAGIFIER_KEY")
        m_library.mnuExportImagesForDevice.PerformClick()
        ' The page images go into a folder with the same base name as the PDF.
        Dim pictures() As String = Directory.GetFiles(mobile & "Small_Book_by_Ann_Author_240x320")
        Assert.True(pictures.Length > 1)
        ' Pages are numbered with four digits, so the lowest string, Min, is the first page, 0001.
        Assert.Equal(mobile & "Small_Book_by_Ann_Author_240x320/Small_Book_by_Ann_Author_0001.jpg", pictures.Min())
        Using page As New Bitmap(pictures.Min())
            Assert.Equal(New Size(240, 320), page.Size)
            ' White paper, black letters.
            Assert.True(page.GetPixel(1, 1).GetBrightness() > 0.95)
            Dim darkest As Single = 1
            ' Scans the top 61 rows across the full 240 pixel width. A pixel darker than 0.3 shows
            ' that letters were drawn.
            For x As Integer = 0 To 239
                For y As Integer = 0 To 60
                    darkest = Math.Min(darkest, page.GetPixel(x, y).GetBrightness())
                Next
            Next
            Assert.True(darkest < 0.3)
        End Using
    End Sub
End Class
