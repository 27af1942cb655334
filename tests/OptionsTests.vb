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

    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "OptionsTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_defaults As New Dictionary(Of FieldInfo, Object)
    Private ReadOnly m_library As frmDorberexLibrary
    Private WithEvents m_answerer As New Timer With {.Interval = 100}
    Private m_answer As DialogResult = DialogResult.Yes
    Private m_boxesAnswered As Integer
    Private m_pictureToOpen As String

    Public Sub New()
        ' The settings as a fresh start has them, put back when the test ends.
        For Each f As FieldInfo In GetType(DorberexGlobals).GetFields(BindingFlags.Public Or BindingFlags.Static)
            If f.Name.StartsWith("pulled") Then m_defaults(f) = f.GetValue(Nothing)
        Next
        DorberexGlobals.sCommonApplicationDataPath = Path.Combine(m_root, "common")
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        Directory.CreateDirectory(DorberexGlobals.sCommonApplicationDataPath)
        Directory.CreateDirectory(DorberexGlobals.sApplicationDataPath)
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Mobile")
        DorberexGlobals.strLibraryPath = ""
        DorberexGlobals.blnSharewareOnly = False
        DorberexGlobals.DemoRunKount = 0

        ' The trial, as a user takes it: splash, name, "try it" button, the library.
        RetroReader.My.MyProject.Forms.frmSplash.Show()
        Pump()
        Dim reg As frmRegisterUser = RetroReader.My.MyProject.Forms.frmRegisterUser
        reg.tbUserName.Text = "Jo Smit"
        Answering(Sub() reg.cmdRegisterUser.PerformClick())
        Answering(Sub() reg.cmdCrippled.PerformClick())
        m_library = RetroReader.My.MyProject.Forms.frmDorberexLibrary
        Assert.True(m_library.Visible)
        m_boxesAnswered = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_answerer.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Closing the library ends the program, so it is only hidden.
            If TypeOf f Is frmDorberexLibrary Then f.Hide() Else f.Close()
        Next
        For Each f As KeyValuePair(Of FieldInfo, Object) In m_defaults
            f.Key.SetValue(Nothing, f.Value)
        Next
        If DorberexGlobals.cnDorberexLibrary IsNot Nothing AndAlso DorberexGlobals.cnDorberexLibrary.State = ADODB.ObjectStateEnum.adStateOpen Then DorberexGlobals.cnDorberexLibrary.Close()
        Directory.Delete(m_root, True)
    End Sub

    ' Answers each message box with m_answer, and a file dialog with m_pictureToOpen.
    Private Sub m_answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") Then
                f.DialogResult = m_answer
                m_boxesAnswered += 1
            End If
        Next
    End Sub

    Private Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub

    Private Sub Answering(ByVal action As Action)
        m_answerer.Start()
        action()
        Pump()
        m_answerer.Stop()
    End Sub

    ' Utilities, Program Settings.
    Private Function OpenOptions() As frmOptions
        m_library.mnuSettings_Click(Nothing, EventArgs.Empty)
        Pump()
        Return RetroReader.My.MyProject.Forms.frmOptions
    End Function

    Private Shared Function GetField(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ' The lock of a control set to the guess its caller passes, the way only a test can.
    Private Shared Sub OpenLock(ByVal control As Object, ByVal callersGuess As String)
        control.GetType().GetField("m_uci_keylock", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(control, callersGuess)
    End Sub

    Private Shared Sub ClickChip(ByVal chip As PictureBox)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(chip, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub EachTabsValuesAreSavedAndReadBackAtTheNextStart()
        Dim opts As frmOptions = OpenOptions()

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
        opts.cmdOkayMobileBackgroundColor.PerformClick()

        opts._cmdFrames_2.PerformClick()
        opts._chbOptions_6.CheckState = CheckState.Unchecked

        opts._cmdFrames_3.PerformClick()
        opts._chbOptions_3.CheckState = CheckState.Unchecked
        opts.cmdBookmarkColorChange.PerformClick()
        ClickChip(opts.WebColorPicker1.pbPrimary13)
        opts.cmdOkayBookMarkColor.PerformClick()

        Answering(Sub() opts._cmdOptions_1.PerformClick())
        Assert.Equal(1, m_boxesAnswered)
        Assert.True(opts.IsDisposed)
        Assert.True(m_library.Visible)
        Assert.Equal("10", DorberexGlobals.pulledFontSize)
        Assert.Equal("HotPink", DorberexGlobals.pulledMobileBG_Color)

        ' The next start: the settings as the program begins, then read by the start's loader.
        For Each f As KeyValuePair(Of FieldInfo, Object) In m_defaults
            f.Key.SetValue(Nothing, f.Value)
        Next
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
        Assert.Equal(Color.HotPink.ToArgb(), opts.tbMobileSampleText.BackColor.ToArgb())
        Assert.False(opts._chbOptions_6.Checked)
        Assert.False(opts._chbOptions_3.Checked)
        Assert.Equal(Color.Blue.ToArgb(), opts.pbBookmarkColorChip.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub DecliningToSaveKeepsTheFormOpenAndCancelKeepsTheOldValues()
        Dim opts As frmOptions = OpenOptions()
        opts._optOptionsFontSize_3.Checked = True
        opts._chbOptions_3.CheckState = CheckState.Unchecked

        m_answer = DialogResult.No
        Answering(Sub() opts._cmdOptions_1.PerformClick())
        Assert.Equal(1, m_boxesAnswered)
        Assert.True(opts.Visible)

        opts._cmdOptions_0.PerformClick()
        Pump()
        Assert.True(opts.IsDisposed)
        Assert.Equal("8", DorberexGlobals.pulledFontSize)
        Assert.Equal("True", DorberexGlobals.pulledAutoBookmark)
        Assert.False(File.Exists(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings/RetroReader.ini") AndAlso File.ReadAllText(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings/RetroReader.ini").Contains("UserSetting02"))

        opts = OpenOptions()
        Assert.True(opts._optOptionsFontSize_1.Checked)
        Assert.True(opts._chbOptions_3.Checked)
    End Sub
End Class
