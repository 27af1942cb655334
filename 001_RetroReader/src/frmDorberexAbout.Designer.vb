<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDorberexAbout
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblLicence As System.Windows.Forms.Label
    Public WithEvents tbAbout As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblLicence = New System.Windows.Forms.Label
        Me.tbAbout = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(320, 26)
        Me.lblTitle.Text = "Retro Reader Library"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(12, 44)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(320, 18)
        '
        'lblLicence
        '
        Me.lblLicence.Location = New System.Drawing.Point(12, 66)
        Me.lblLicence.Name = "lblLicence"
        Me.lblLicence.Size = New System.Drawing.Size(320, 18)
        '
        'tbAbout
        '
        Me.tbAbout.Location = New System.Drawing.Point(12, 90)
        Me.tbAbout.Multiline = True
        Me.tbAbout.Name = "tbAbout"
        Me.tbAbout.ReadOnly = True
        Me.tbAbout.Size = New System.Drawing.Size(320, 64)
        Me.tbAbout.Text = "Keeps your e-books in one library, shows them as the facing pages of a book, reads them aloud and prints them for binding."
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(257, 164)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.Text = "OK"
        '
        'frmDorberexAbout
        '
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(344, 199)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblLicence)
        Me.Controls.Add(Me.tbAbout)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDorberexAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Retro Reader"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
