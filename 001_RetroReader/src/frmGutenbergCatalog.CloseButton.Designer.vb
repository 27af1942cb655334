Partial Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdClose As System.Windows.Forms.Button

End Class
