Partial Friend Class frmDorberexLibrary
    Inherits System.Windows.Forms.Form

    Public WithEvents _pbToggle_0 As System.Windows.Forms.PictureBox
    Public WithEvents _pbToggle_5 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image2_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image2_0 As System.Windows.Forms.PictureBox
    Public WithEvents lblTaskbarPrompt As System.Windows.Forms.Label
    Public WithEvents _LibraryUILabels_2 As System.Windows.Forms.Label
    Public WithEvents _LibraryUILabels_1 As System.Windows.Forms.Label
    Public WithEvents _Image1_0 As System.Windows.Forms.PictureBox
End Class
