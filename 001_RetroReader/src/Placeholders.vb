Option Strict Off
Option Explicit On

' Members and forms that the program calls but that are not written yet. Each one belongs to a
' later piece of work (named below) and stands here only so that the whole program builds; the
' ones that would need real work raise NotImplementedException until then.

''' <summary>
''' Import of a folder of text files (library work).
''' </summary>
Friend Class frmImportEntireFolderOfTextFiles
    Inherits System.Windows.Forms.Form

    Public Function isName(ByVal tmp As String) As Boolean
        Throw New NotImplementedException("frmImportEntireFolderOfTextFiles.isName")
    End Function
End Class

''' <summary>
''' The download progress window of the Gutenberg catalog browser (catalog browser work).
''' </summary>
Friend Class Progress
    Inherits System.Windows.Forms.Form

    Public ProgressBar1 As New System.Windows.Forms.ProgressBar
    Public Label1 As New System.Windows.Forms.Label

    Public Property IsFinished() As Boolean
        Get
            Return Not Me.Visible
        End Get
        Set(ByVal value As Boolean)
            If value Then Me.Close()
        End Set
    End Property
End Class

Partial Public Class Imagifier
    ''' <summary>
    ''' Export of a book as page pictures (library work).
    ''' </summary>
    Public Sub createGraphicBook()
        Throw New NotImplementedException("Imagifier.createGraphicBook")
    End Sub
End Class

Partial Public Class WebColorPicker
    ''' <summary>
    ''' Builds the colour chips that WebColorPicker.vb declares (options work).
    ''' </summary>
    Private Sub InitializeComponent()
        Throw New NotImplementedException("WebColorPicker.InitializeComponent")
    End Sub
End Class
