<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.cmdRestoreDefaults = New System.Windows.Forms.Button
        Me.lblCatalogExtracted = New System.Windows.Forms.Label
        Me.pbCatalogCurrent = New System.Windows.Forms.PictureBox
        Me.cmdChooseDownloadLocation = New System.Windows.Forms.Button
        Me.cmdCancelExtract = New System.Windows.Forms.Button
        Me.pbCatalogExtracted = New System.Windows.Forms.PictureBox
        Me.cmdCancelDownload = New System.Windows.Forms.Button
        Me.lblWebSiteAvailable = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdExtract = New System.Windows.Forms.Button
        Me.tbDownloadTo = New System.Windows.Forms.TextBox
        Me.cmdGoToGutenbergFeedsPage = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.chbSaveTheseSettings = New System.Windows.Forms.CheckBox
        Me.tbDownloadFrom = New System.Windows.Forms.TextBox
        CType(Me.pbCatalogCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCatalogExtracted, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdRestoreDefaults
        '
        Me.cmdRestoreDefaults.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRestoreDefaults.Location = New System.Drawing.Point(41, 118)
        Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
        Me.cmdRestoreDefaults.Size = New System.Drawing.Size(107, 18)
        Me.cmdRestoreDefaults.TabIndex = 34
        Me.cmdRestoreDefaults.TabStop = False
        Me.cmdRestoreDefaults.Text = "Restore Defaults"
        Me.cmdRestoreDefaults.UseVisualStyleBackColor = True
        '
        'lblCatalogExtracted
        '
        Me.lblCatalogExtracted.AutoSize = True
        Me.lblCatalogExtracted.Location = New System.Drawing.Point(65, 152)
        Me.lblCatalogExtracted.Name = "lblCatalogExtracted"
        Me.lblCatalogExtracted.Size = New System.Drawing.Size(72, 13)
        Me.lblCatalogExtracted.TabIndex = 22
        Me.lblCatalogExtracted.Text = "Not Extracted"
        '
        'pbCatalogCurrent
        '
        Me.pbCatalogCurrent.BackColor = System.Drawing.Color.Maroon
        Me.pbCatalogCurrent.Location = New System.Drawing.Point(167, 152)
        Me.pbCatalogCurrent.Name = "pbCatalogCurrent"
        Me.pbCatalogCurrent.Size = New System.Drawing.Size(14, 15)
        Me.pbCatalogCurrent.TabIndex = 21
        Me.pbCatalogCurrent.TabStop = False
        '
        'cmdChooseDownloadLocation
        '
        Me.cmdChooseDownloadLocation.Location = New System.Drawing.Point(32, 43)
        Me.cmdChooseDownloadLocation.Name = "cmdChooseDownloadLocation"
        Me.cmdChooseDownloadLocation.Size = New System.Drawing.Size(16, 16)
        Me.cmdChooseDownloadLocation.TabIndex = 33
        Me.cmdChooseDownloadLocation.TabStop = False
        Me.cmdChooseDownloadLocation.UseVisualStyleBackColor = True
        Me.cmdChooseDownloadLocation.Visible = False
        '
        'cmdCancelExtract
        '
        Me.cmdCancelExtract.Location = New System.Drawing.Point(298, 113)
        Me.cmdCancelExtract.Name = "cmdCancelExtract"
        Me.cmdCancelExtract.Size = New System.Drawing.Size(54, 21)
        Me.cmdCancelExtract.TabIndex = 25
        Me.cmdCancelExtract.TabStop = False
        Me.cmdCancelExtract.Text = "Cancel"
        Me.cmdCancelExtract.UseVisualStyleBackColor = True
        '
        'pbCatalogExtracted
        '
        Me.pbCatalogExtracted.BackColor = System.Drawing.Color.Maroon
        Me.pbCatalogExtracted.Location = New System.Drawing.Point(41, 152)
        Me.pbCatalogExtracted.Name = "pbCatalogExtracted"
        Me.pbCatalogExtracted.Size = New System.Drawing.Size(14, 15)
        Me.pbCatalogExtracted.TabIndex = 20
        Me.pbCatalogExtracted.TabStop = False
        '
        'cmdCancelDownload
        '
        Me.cmdCancelDownload.Location = New System.Drawing.Point(298, 144)
        Me.cmdCancelDownload.Name = "cmdCancelDownload"
        Me.cmdCancelDownload.Size = New System.Drawing.Size(54, 21)
        Me.cmdCancelDownload.TabIndex = 24
        Me.cmdCancelDownload.TabStop = False
        Me.cmdCancelDownload.Text = "Cancel"
        Me.cmdCancelDownload.UseVisualStyleBackColor = True
        '
        'lblWebSiteAvailable
        '
        Me.lblWebSiteAvailable.AutoSize = True
        Me.lblWebSiteAvailable.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebSiteAvailable.Location = New System.Drawing.Point(365, 61)
        Me.lblWebSiteAvailable.Name = "lblWebSiteAvailable"
        Me.lblWebSiteAvailable.Size = New System.Drawing.Size(84, 12)
        Me.lblWebSiteAvailable.TabIndex = 32
        Me.lblWebSiteAvailable.Text = "Web site available:"
        Me.lblWebSiteAvailable.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(51, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 12)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Download file to"
        Me.Label3.Visible = False
        '
        'cmdExtract
        '
        Me.cmdExtract.Location = New System.Drawing.Point(192, 113)
        Me.cmdExtract.Name = "cmdExtract"
        Me.cmdExtract.Size = New System.Drawing.Size(106, 21)
        Me.cmdExtract.TabIndex = 23
        Me.cmdExtract.TabStop = False
        Me.cmdExtract.Text = "Extract"
        Me.cmdExtract.UseVisualStyleBackColor = True
        '
        'tbDownloadTo
        '
        Me.tbDownloadTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDownloadTo.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDownloadTo.Location = New System.Drawing.Point(130, 45)
        Me.tbDownloadTo.Name = "tbDownloadTo"
        Me.tbDownloadTo.Size = New System.Drawing.Size(493, 13)
        Me.tbDownloadTo.TabIndex = 30
        Me.tbDownloadTo.TabStop = False
        Me.tbDownloadTo.Visible = False
        '
        'cmdGoToGutenbergFeedsPage
        '
        Me.cmdGoToGutenbergFeedsPage.Location = New System.Drawing.Point(32, 28)
        Me.cmdGoToGutenbergFeedsPage.Name = "cmdGoToGutenbergFeedsPage"
        Me.cmdGoToGutenbergFeedsPage.Size = New System.Drawing.Size(16, 16)
        Me.cmdGoToGutenbergFeedsPage.TabIndex = 29
        Me.cmdGoToGutenbergFeedsPage.TabStop = False
        Me.cmdGoToGutenbergFeedsPage.UseVisualStyleBackColor = True
        Me.cmdGoToGutenbergFeedsPage.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(51, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 12)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "File to download"
        Me.Label2.Visible = False
        '
        'chbSaveTheseSettings
        '
        Me.chbSaveTheseSettings.AutoSize = True
        Me.chbSaveTheseSettings.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbSaveTheseSettings.Location = New System.Drawing.Point(367, 117)
        Me.chbSaveTheseSettings.Name = "chbSaveTheseSettings"
        Me.chbSaveTheseSettings.Size = New System.Drawing.Size(107, 16)
        Me.chbSaveTheseSettings.TabIndex = 27
        Me.chbSaveTheseSettings.TabStop = False
        Me.chbSaveTheseSettings.Text = "Save these settings"
        Me.chbSaveTheseSettings.UseVisualStyleBackColor = True
        '
        'tbDownloadFrom
        '
        Me.tbDownloadFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDownloadFrom.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDownloadFrom.Location = New System.Drawing.Point(130, 29)
        Me.tbDownloadFrom.Name = "tbDownloadFrom"
        Me.tbDownloadFrom.Size = New System.Drawing.Size(493, 13)
        Me.tbDownloadFrom.TabIndex = 26
        Me.tbDownloadFrom.TabStop = False
        Me.tbDownloadFrom.Text = "http://www.gutenberg.org/feeds/catalog.rdf.zip"
        Me.tbDownloadFrom.Visible = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 323)
        Me.Controls.Add(Me.cmdRestoreDefaults)
        Me.Controls.Add(Me.lblCatalogExtracted)
        Me.Controls.Add(Me.pbCatalogCurrent)
        Me.Controls.Add(Me.cmdChooseDownloadLocation)
        Me.Controls.Add(Me.cmdCancelExtract)
        Me.Controls.Add(Me.pbCatalogExtracted)
        Me.Controls.Add(Me.cmdCancelDownload)
        Me.Controls.Add(Me.lblWebSiteAvailable)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdExtract)
        Me.Controls.Add(Me.tbDownloadTo)
        Me.Controls.Add(Me.cmdGoToGutenbergFeedsPage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chbSaveTheseSettings)
        Me.Controls.Add(Me.tbDownloadFrom)
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.pbCatalogCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCatalogExtracted, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdRestoreDefaults As System.Windows.Forms.Button
    Friend WithEvents lblCatalogExtracted As System.Windows.Forms.Label
    Friend WithEvents pbCatalogCurrent As System.Windows.Forms.PictureBox
    Friend WithEvents cmdChooseDownloadLocation As System.Windows.Forms.Button
    Friend WithEvents cmdCancelExtract As System.Windows.Forms.Button
    Friend WithEvents pbCatalogExtracted As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancelDownload As System.Windows.Forms.Button
    Friend WithEvents lblWebSiteAvailable As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdExtract As System.Windows.Forms.Button
    Friend WithEvents tbDownloadTo As System.Windows.Forms.TextBox
    Friend WithEvents cmdGoToGutenbergFeedsPage As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chbSaveTheseSettings As System.Windows.Forms.CheckBox
    Friend WithEvents tbDownloadFrom As System.Windows.Forms.TextBox
End Class
