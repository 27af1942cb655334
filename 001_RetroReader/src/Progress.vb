Option Strict Off
Option Explicit On

''' <summary>
''' The window shown while the Gutenberg catalog browser downloads a file. The browser's worker
''' sets the bar, the title and the label, and sets IsFinished when the download ends (done,
''' failed or cancelled), which closes the window.
''' </summary>
Friend Class Progress
    Inherits System.Windows.Forms.Form

    Private m_IsFinished As Boolean

    Public Property IsFinished() As Boolean
        Get
            Return m_IsFinished
        End Get
        Set(ByVal value As Boolean)
            m_IsFinished = value
            If value Then Me.Close()
        End Set
    End Property

    ''' <summary>
    ''' Cancel, or closing the window before the end, asks the worker to stop. It then deletes the
    ''' partial file and reports the download cancelled, which shows the browser again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        cmdCancel.Enabled = False
        If frmGutenbergCatalog.BackgroundWorker1.IsBusy Then frmGutenbergCatalog.BackgroundWorker1.CancelAsync()
    End Sub

    Private Sub Progress_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not m_IsFinished Then cmdCancel_Click(cmdCancel, New System.EventArgs())
    End Sub
End Class
