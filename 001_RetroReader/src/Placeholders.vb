Option Strict Off
Option Explicit On

' Members and forms that the program calls but that are not written yet. Each one belongs to a
' later piece of work (named below) and stands here only so that the whole program builds; the
' ones that would need real work raise NotImplementedException until then.

''' <summary>
''' The About box (library work).
''' </summary>
Friend Class frmDorberexAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "About Retro Reader"
    End Sub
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

Partial Friend Class frmLocateInLibrary
    ''' <summary>
    ''' Search in the pages of the books (library work).
    ''' </summary>
    Private Sub SearchContent()
        Throw New NotImplementedException("frmLocateInLibrary.SearchContent")
    End Sub
End Class
