<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportEntireFolderOfTextFiles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFolder = New System.Windows.Forms.Label
        Me.tbFolder = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.chbRemoveAllUnderscores = New System.Windows.Forms.CheckBox
        Me.chbRemoveAllStarLines = New System.Windows.Forms.CheckBox
        Me.chbDeBiblify = New System.Windows.Forms.CheckBox
        Me.chbDoubleLineBreaks = New System.Windows.Forms.CheckBox
        Me.chbTranslateChaptering = New System.Windows.Forms.CheckBox
        Me.chbFixCapitalization = New System.Windows.Forms.CheckBox
        Me.cmdImport = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.fbdFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'lblFolder
        '
        Me.lblFolder.AutoSize = True
        Me.lblFolder.Location = New System.Drawing.Point(12, 15)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(170, 14)
        Me.lblFolder.TabIndex = 0
        Me.lblFolder.Text = "Folder of text files (*.txt) to import"
        '
        'tbFolder
        '
        Me.tbFolder.Location = New System.Drawing.Point(12, 34)
        Me.tbFolder.Name = "tbFolder"
        Me.tbFolder.Size = New System.Drawing.Size(380, 20)
        Me.tbFolder.TabIndex = 1
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(398, 32)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(80, 24)
        Me.cmdBrowse.TabIndex = 2
        Me.cmdBrowse.Text = "Browse ..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'chbRemoveAllUnderscores
        '
        Me.chbRemoveAllUnderscores.AutoSize = True
        Me.chbRemoveAllUnderscores.Location = New System.Drawing.Point(12, 68)
        Me.chbRemoveAllUnderscores.Name = "chbRemoveAllUnderscores"
        Me.chbRemoveAllUnderscores.Size = New System.Drawing.Size(260, 18)
        Me.chbRemoveAllUnderscores.TabIndex = 3
        Me.chbRemoveAllUnderscores.Text = "Remove underscores ( the _spiritual_ forces...)"
        Me.chbRemoveAllUnderscores.UseVisualStyleBackColor = True
        '
        'chbRemoveAllStarLines
        '
        Me.chbRemoveAllStarLines.AutoSize = True
        Me.chbRemoveAllStarLines.Location = New System.Drawing.Point(12, 90)
        Me.chbRemoveAllStarLines.Name = "chbRemoveAllStarLines"
        Me.chbRemoveAllStarLines.Size = New System.Drawing.Size(330, 18)
        Me.chbRemoveAllStarLines.TabIndex = 4
        Me.chbRemoveAllStarLines.Text = "Remove lines made only of asterisks or dashes ( *** or  ---- )"
        Me.chbRemoveAllStarLines.UseVisualStyleBackColor = True
        '
        'chbDeBiblify
        '
        Me.chbDeBiblify.AutoSize = True
        Me.chbDeBiblify.Location = New System.Drawing.Point(12, 112)
        Me.chbDeBiblify.Name = "chbDeBiblify"
        Me.chbDeBiblify.Size = New System.Drawing.Size(270, 18)
        Me.chbDeBiblify.TabIndex = 5
        Me.chbDeBiblify.Text = "Remove verse mark up like 'Jn:3:16' or '24:26'"
        Me.chbDeBiblify.UseVisualStyleBackColor = True
        '
        'chbDoubleLineBreaks
        '
        Me.chbDoubleLineBreaks.AutoSize = True
        Me.chbDoubleLineBreaks.Location = New System.Drawing.Point(12, 134)
        Me.chbDoubleLineBreaks.Name = "chbDoubleLineBreaks"
        Me.chbDoubleLineBreaks.Size = New System.Drawing.Size(160, 18)
        Me.chbDoubleLineBreaks.TabIndex = 6
        Me.chbDoubleLineBreaks.Text = "Double up the line breaks"
        Me.chbDoubleLineBreaks.UseVisualStyleBackColor = True
        '
        'chbTranslateChaptering
        '
        Me.chbTranslateChaptering.AutoSize = True
        Me.chbTranslateChaptering.Location = New System.Drawing.Point(12, 156)
        Me.chbTranslateChaptering.Name = "chbTranslateChaptering"
        Me.chbTranslateChaptering.Size = New System.Drawing.Size(290, 18)
        Me.chbTranslateChaptering.TabIndex = 7
        Me.chbTranslateChaptering.Text = "Translate Roman Chaptering marks ( I, II, III, IV )"
        Me.chbTranslateChaptering.UseVisualStyleBackColor = True
        '
        'chbFixCapitalization
        '
        Me.chbFixCapitalization.AutoSize = True
        Me.chbFixCapitalization.Location = New System.Drawing.Point(12, 178)
        Me.chbFixCapitalization.Name = "chbFixCapitalization"
        Me.chbFixCapitalization.Size = New System.Drawing.Size(300, 18)
        Me.chbFixCapitalization.TabIndex = 8
        Me.chbFixCapitalization.Text = "Fix paragraph amplification  (TIME WAS when all ...)"
        Me.chbFixCapitalization.UseVisualStyleBackColor = True
        '
        'cmdImport
        '
        Me.cmdImport.Location = New System.Drawing.Point(302, 210)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(85, 26)
        Me.cmdImport.TabIndex = 9
        Me.cmdImport.Text = "Import"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(393, 210)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 26)
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 246)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(466, 18)
        Me.lblStatus.TabIndex = 11
        '
        'frmImportEntireFolderOfTextFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 272)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.tbFolder)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.chbRemoveAllUnderscores)
        Me.Controls.Add(Me.chbRemoveAllStarLines)
        Me.Controls.Add(Me.chbDeBiblify)
        Me.Controls.Add(Me.chbDoubleLineBreaks)
        Me.Controls.Add(Me.chbTranslateChaptering)
        Me.Controls.Add(Me.chbFixCapitalization)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblStatus)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmImportEntireFolderOfTextFiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import a folder of text files into this library"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents tbFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents chbRemoveAllUnderscores As System.Windows.Forms.CheckBox
    Friend WithEvents chbRemoveAllStarLines As System.Windows.Forms.CheckBox
    Friend WithEvents chbDeBiblify As System.Windows.Forms.CheckBox
    Friend WithEvents chbDoubleLineBreaks As System.Windows.Forms.CheckBox
    Friend WithEvents chbTranslateChaptering As System.Windows.Forms.CheckBox
    Friend WithEvents chbFixCapitalization As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents fbdFolder As System.Windows.Forms.FolderBrowserDialog
End Class
