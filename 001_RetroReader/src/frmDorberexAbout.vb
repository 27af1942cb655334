''' <summary>
''' The About box of the library, the viewers and the book maker: the program's version and whom
''' it is registered to, or that it runs as the shareware trial.
''' </summary>
Friend Class frmDorberexAbout
    Inherits System.Windows.Forms.Form

    Private Sub frmDorberexAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString()
        If blnSharewareOnly Then
            lblLicence.Text = "Shareware version (trial)"
        Else
            lblLicence.Text = "Registered to " & strUserName
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
