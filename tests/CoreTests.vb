Imports System.Windows.Forms
Imports RetroReader

''' <summary>
''' The start of RetroReader on a fresh machine: the splash, the registration form, the name step,
''' a wrong key, the trial. The program's folders are pointed at a new temporary folder, so no
''' state of this machine counts.
''' </summary>
Public Class CoreTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the system temp folder, which Dispose deletes.
    ''' </summary>
    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "CoreTests" & Guid.NewGuid().ToString("N"))
    Private WithEvents m_boxCloser As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Counts the boxes closed. Tests reset it to zero before the step whose boxes they count.
    ''' </summary>
    Private m_boxesClosed As Integer
    Private m_lastBox As String

    ''' <summary>
    ''' The globals are shared by all tests, so each test resets them here. This relies on tests
    ''' running one at a time, which the assembly's CollectionBehavior attribute sets.
    ''' </summary>
    Public Sub New()
        DorberexGlobals.sCommonApplicationDataPath = Path.Combine(m_root, "common")
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        Directory.CreateDirectory(DorberexGlobals.sCommonApplicationDataPath)
        Directory.CreateDirectory(DorberexGlobals.sApplicationDataPath)
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath)
        DorberexGlobals.strLibraryPath = ""
        DorberexGlobals.blnSharewareOnly = False
        DorberexGlobals.DemoRunKount = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_boxCloser.Stop()
        ' ToList snapshots the forms, because closing one changes Application.OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Closing the library ends the program, so it is only hidden.
            If TypeOf f Is frmDorberexLibrary Then f.Hide() Else f.Close()
        Next
        ' The library connection is closed only if a test left it open, before its folder is
        ' deleted.
        If DorberexGlobals.cnDorberexLibrary IsNot Nothing AndAlso DorberexGlobals.cnDorberexLibrary.State = ADODB.ObjectStateEnum.adStateOpen Then DorberexGlobals.cnDorberexLibrary.Close()
        Directory.Delete(m_root, True)
    End Sub

    ' Answers each message box the program shows (with its Cancel), so the steps run on.
    Private Sub m_boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_boxCloser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") Then
                ' The box's text is read from its private msgbox_text field by reflection, so
                ' tests can check what the last box said.
                m_lastBox = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                ' Closing stands for the Cancel answer, and no button is clicked.
                f.Close()
                m_boxesClosed += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pumps a fixed 20 rounds of messages rather than waiting for a condition.
    ''' </summary>
    Private Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub

    Private Function Start() As frmRegisterUser
        ' Showing the splash starts the program as at launch. The pump lets it go on to the
        ' registration form, which is then returned.
        RetroReader.My.MyProject.Forms.frmSplash.Show()
        Pump()
        Return RetroReader.My.MyProject.Forms.frmRegisterUser
    End Function

    Private Sub EnterName(ByVal reg As frmRegisterUser, ByVal name As String)
        reg.tbUserName.Text = name
        ' The closer runs only around the click, so boxes shown at other times stay open.
        m_boxCloser.Start()
        reg.cmdRegisterUser.PerformClick()
        Pump()
        m_boxCloser.Stop()
    End Sub

    <Fact>
    Public Sub AFreshMachineStartsAtTheRegistrationForm()
        Dim reg As frmRegisterUser = Start()

        Assert.True(reg.Visible)
        Assert.Equal("Okay", reg.cmdRegisterUser.Text)
        Assert.False(DorberexGlobals.flOK2Start)
        ' The value has to be one or more digits and nothing else.
        Assert.Matches("^[0-9]+$", DorberexGlobals.strTempHackThisJerkwater)
        Assert.True(File.Exists(DorberexGlobals.sCommonApplicationDataPath & "/RetroReader/Settings/RetroReader.ini"))
        Assert.True(Directory.Exists(DorberexGlobals.sUserDocPath & "/My eBooks/Libraries"))
    End Sub

    <Fact>
    Public Sub ANameOfSevenCharactersInTwoWordsGivesASerialAndTheTrialOpensANewLibrary()
        Dim reg As frmRegisterUser = Start()

        ' "Smithson" is one word, so the button stays Okay. "Jo Smit" is seven characters in two
        ' words and gets a serial.
        EnterName(reg, "Smithson")
        Assert.Equal("Okay", reg.cmdRegisterUser.Text)
        EnterName(reg, "Jo Smit")
        Assert.Equal("Register Program", reg.cmdRegisterUser.Text)
        ' The serial is six groups of four digits, separated by single spaces.
        Assert.Matches("^([0-9]{4} ){5}[0-9]{4}$", reg.tbSerialNumber.Text)
        Assert.Equal(8, DorberexGlobals.DemoRunKount)

        ' The name and serial are kept: the form shows them again when it opens next.
        reg.Close()
        ' After Close, My.Forms hands out a new form, so what it shows comes from the kept
        ' settings and not from the closed form.
        Dim again As frmRegisterUser = RetroReader.My.MyProject.Forms.frmRegisterUser
        again.Show()
        Pump()
        Assert.Equal("Jo Smit", again.tbUserName.Text)
        Assert.Equal(reg.tbSerialNumber.Text, again.tbSerialNumber.Text)

        m_boxCloser.Start()
        again.cmdCrippled.PerformClick()
        Pump()
        m_boxCloser.Stop()
        Assert.True(DorberexGlobals.blnSharewareOnly)
        Assert.True(RetroReader.My.MyProject.Forms.frmDorberexLibrary.Visible)
        ' The library path uses backslashes, unlike the forward slashes used elsewhere here.
        Assert.Equal(DorberexGlobals.sUserDocPath & "\My eBooks\Libraries\Library.rrl", DorberexGlobals.strLibraryPath)
        Assert.True(File.Exists(DorberexGlobals.strLibraryPath))
        Assert.Equal(0, DorberexFunctions.GetCount("BooksTbl", "", ""))
    End Sub

    <Fact>
    Public Sub EightTrialStartsEndTheDemo()
        Dim reg As frmRegisterUser = Start()
        EnterName(reg, "Jo Smit")
        Dim library As frmDorberexLibrary = RetroReader.My.MyProject.Forms.frmDorberexLibrary
        ' The counter goes from 8 down to 0, giving nine clicks. Each of the eight trial runs
        ' opens the library, which is hidden before the next start, and the ninth click only shows
        ' a box.
        For runs As Integer = 8 To 0 Step -1
            Assert.Equal("Try out the program " & runs & " more times for free", reg.cmdCrippled.Text)
            ' The count is reset each round, so after the loop it holds only the last click's
            ' boxes.
            m_boxesClosed = 0
            m_boxCloser.Start()
            reg.cmdCrippled.PerformClick()
            Pump()
            m_boxCloser.Stop()
            If runs = 0 Then Exit For
            Assert.True(library.Visible)
            library.Hide()
            reg = Start()
        Next

        ' The one box says the demo is over; the library stays closed.
        Assert.Equal(1, m_boxesClosed)
        Assert.Contains("The Demo is over", m_lastBox)
        Assert.False(library.Visible)
        Assert.True(reg.Visible)
    End Sub

    <Fact>
    Public Sub AWrongKeyIsRefused()
        Dim reg As frmRegisterUser = Start()
        EnterName(reg, "John Smith")

        ' The key has the serial's shape, six groups of four digits, but is not the right key.
        reg.tbRegistrationKey.Text = "1234 5678 9012 3456 7890 1234"
        m_boxesClosed = 0
        m_boxCloser.Start()
        reg.cmdRegisterUser.PerformClick()
        Pump()
        m_boxCloser.Stop()

        Assert.Equal(1, m_boxesClosed)
        Assert.True(reg.Visible)
        ' Not registered: the next start goes to the registration form again.
        reg.Close()
        ' The splash is closed as well, so Start shows it anew.
        RetroReader.My.MyProject.Forms.frmSplash.Close()
        Start()
        ' The program is still not cleared to start.
        Assert.False(DorberexGlobals.flOK2Start)
    End Sub
End Class
