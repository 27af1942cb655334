<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDorberexLibrary
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public comdiagLibrariesOpen As System.Windows.Forms.OpenFileDialog
    Public comdiagLibrariesSave As System.Windows.Forms.SaveFileDialog
    Public comdiagImporttBookOpen As System.Windows.Forms.OpenFileDialog
    Public comdiagTextExportsSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenOriginalSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditMetadata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRecreate As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The icon is loaded from DorberexGlobals.sBookIconFullPath as a field initializer, which VB
    ''' runs after MyBase.New and before InitializeComponent; if that file is missing or unreadable,
    ''' creating the form throws.
    ''' </summary>
    Dim icon1 As New Drawing.Icon(DorberexGlobals.sBookIconFullPath)

    ''' <summary>
    ''' Defaults to False until some caller sets it.
    ''' </summary>
    Public blnOverWriteOnRREExport As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must be constructed before InitializeComponent creates and attaches the
        ' controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component container is released only on an explicit Dispose, where Disposing is
        ' True, not during finalization.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form is disposed in every case, so its window resources are released.
        MyBase.Dispose(Disposing)
    End Sub
End Class
