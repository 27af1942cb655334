<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lstvwBookListResults As System.Windows.Forms.ListView
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents lstbxSubject As System.Windows.Forms.ListBox
    Friend WithEvents tbSearchCriteria As System.Windows.Forms.TextBox
    Friend WithEvents lstbxFoundCriteria As System.Windows.Forms.ListBox
    Friend WithEvents rbSubject As System.Windows.Forms.RadioButton
    Friend WithEvents rbContributor As System.Windows.Forms.RadioButton
    Friend WithEvents rbCreator As System.Windows.Forms.RadioButton
    Friend WithEvents rbEText As System.Windows.Forms.RadioButton
    Friend WithEvents rbMetaData As System.Windows.Forms.RadioButton
    Friend WithEvents lstbxCreator As System.Windows.Forms.ListBox
    Friend WithEvents lstbxContributor As System.Windows.Forms.ListBox
    Friend WithEvents pnlLoading As System.Windows.Forms.Panel
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents lstbxTitle As System.Windows.Forms.ListBox
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents pnlAuthor As System.Windows.Forms.Panel
    Friend WithEvents pnlContributor As System.Windows.Forms.Panel
    Friend WithEvents pnlSubject As System.Windows.Forms.Panel
    Friend WithEvents pnlMetadata As System.Windows.Forms.Panel
    Friend WithEvents lblNormalizedName As System.Windows.Forms.Label
    Friend WithEvents lblInitials As System.Windows.Forms.Label
    Friend WithEvents lblCountOfWorks As System.Windows.Forms.Label
    Friend WithEvents lblDied As System.Windows.Forms.Label
    Friend WithEvents lblBorn As System.Windows.Forms.Label
    Friend WithEvents lblConInitials As System.Windows.Forms.Label
    Friend WithEvents lblConCountOfWorks As System.Windows.Forms.Label
    Friend WithEvents lblConDied As System.Windows.Forms.Label
    Friend WithEvents lblConBorn As System.Windows.Forms.Label
    Friend WithEvents lblConNormalizedName As System.Windows.Forms.Label
    Friend WithEvents lblConRole As System.Windows.Forms.Label
    Friend WithEvents lblCountPerSubject As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbMetaChapters As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblTitleID As System.Windows.Forms.Label
    Friend WithEvents dr_cmdDownload As System.Windows.Forms.Button
    Friend WithEvents dr_tbTitle As System.Windows.Forms.TextBox
    Friend WithEvents dr_tbAuthor As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents progbarLoading As System.Windows.Forms.ProgressBar
    Friend WithEvents pnlBook As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBookCreated As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblBookPublisher As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblBookLanguage As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblBookCategory As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbBookSubjects As System.Windows.Forms.ListBox
    Friend WithEvents DataRepeater1 As Microsoft.VisualBasic.PowerPacks.DataRepeater
    Friend WithEvents cmdOpenFile As System.Windows.Forms.Button
    Friend WithEvents cmdShowAll As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbBookDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDRSize As System.Windows.Forms.Label
    Friend WithEvents lblDRUpdated As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblDRAvailableLocally As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblDRFormat As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmdEditFile As System.Windows.Forms.Button
    Friend WithEvents tbBookTitle As System.Windows.Forms.TextBox
    Friend WithEvents tbDRFileName As System.Windows.Forms.TextBox
    Friend WithEvents cbBookContributor As System.Windows.Forms.ComboBox
    Friend WithEvents cbBookCreators As System.Windows.Forms.ComboBox
    Friend WithEvents lblBookRights As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTitleCountOfContributorWorks As System.Windows.Forms.Label
    Friend WithEvents lblTitleCountOfAuthorWorks As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdMoreContributor As System.Windows.Forms.Button
    Friend WithEvents cmdMoreAuthor As System.Windows.Forms.Button
    Friend WithEvents chbMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbeTextID As System.Windows.Forms.TextBox
    Friend WithEvents cbBookTOC As System.Windows.Forms.ComboBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents tbBookAltTitle As System.Windows.Forms.TextBox

    Private m_SearchType As Short
    Private m_SearchState As Short
    Private m_Result As String
    Public m_booResultsFound As Boolean
    Private m_continuelongsearch As Boolean
    Private m_matchcase As Boolean = False
    Private Col As Single
    Private Titles() As ListItemTitle
    Private foundbookid As String = ""
    Public bs As New System.Windows.Forms.BindingSource()
    Public dt As New System.Data.DataTable()
    Public da As New System.Data.OleDb.OleDbDataAdapter()
    Private filetodownload As String = ""
    Private whereToSave As String = ""
    Private zippedformat As String = ""
    Private icon1 As New System.Drawing.Icon(DorberexGlobals.sBookIconFullPath)
    Private cnstring As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = YOUR_DB_PASSWORD;Data Source=" & DorberexGlobals.sCommonApplicationDataPath & DorberexGlobals.sGutenbergCatalogPath
    Private rsGather As ADODB.Recordset = Nothing
End Class
