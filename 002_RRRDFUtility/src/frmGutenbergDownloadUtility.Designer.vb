<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGutenbergDownloadUtility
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGutenbergDownloadUtility))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pbCatalogStatus = New System.Windows.Forms.PictureBox()
        Me.lblLastExtractDate = New System.Windows.Forms.Label()
        Me.lblLastDownloadDate = New System.Windows.Forms.Label()
        Me.lblCatalogFound = New System.Windows.Forms.Label()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.lblFileSize = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.lblFeedback = New System.Windows.Forms.Label()
        Me.lblNetworkAvailable = New System.Windows.Forms.Label()
        Me.pbGutenbergLink = New System.Windows.Forms.PictureBox()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.pbRetroReaderLink = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbCatalogStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGutenbergLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRetroReaderLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbCatalogStatus)
        Me.GroupBox1.Controls.Add(Me.lblLastExtractDate)
        Me.GroupBox1.Controls.Add(Me.lblLastDownloadDate)
        Me.GroupBox1.Controls.Add(Me.lblCatalogFound)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(239, 85)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Catalog Status"
        '
        'pbCatalogStatus
        '
        Me.pbCatalogStatus.BackColor = System.Drawing.Color.Red
        Me.pbCatalogStatus.Location = New System.Drawing.Point(11, 20)
        Me.pbCatalogStatus.Name = "pbCatalogStatus"
        Me.pbCatalogStatus.Size = New System.Drawing.Size(10, 10)
        Me.pbCatalogStatus.TabIndex = 7
        Me.pbCatalogStatus.TabStop = False
        '
        'lblLastExtractDate
        '
        Me.lblLastExtractDate.AutoSize = True
        Me.lblLastExtractDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastExtractDate.Location = New System.Drawing.Point(13, 60)
        Me.lblLastExtractDate.Name = "lblLastExtractDate"
        Me.lblLastExtractDate.Size = New System.Drawing.Size(89, 13)
        Me.lblLastExtractDate.TabIndex = 6
        Me.lblLastExtractDate.Tag = "Indicates the last time the data was successfully extracted into a format accessi" & _
            "ble to the Retro Reader Library program."
        Me.lblLastExtractDate.Text = "Last Extract Date"
        '
        'lblLastDownloadDate
        '
        Me.lblLastDownloadDate.AutoSize = True
        Me.lblLastDownloadDate.Location = New System.Drawing.Point(13, 39)
        Me.lblLastDownloadDate.Name = "lblLastDownloadDate"
        Me.lblLastDownloadDate.Size = New System.Drawing.Size(104, 13)
        Me.lblLastDownloadDate.TabIndex = 5
        Me.lblLastDownloadDate.Tag = "The last date that an updated version of the raw Project Gutenberg catalog data " & _
            "was downloaded. The Project Gutenberg catalog data is updated every ten days."
        Me.lblLastDownloadDate.Text = "Last Download Date"
        '
        'lblCatalogFound
        '
        Me.lblCatalogFound.AutoSize = True
        Me.lblCatalogFound.Location = New System.Drawing.Point(27, 18)
        Me.lblCatalogFound.Name = "lblCatalogFound"
        Me.lblCatalogFound.Size = New System.Drawing.Size(57, 13)
        Me.lblCatalogFound.TabIndex = 3
        Me.lblCatalogFound.Tag = "Indicates whether the Project Gutenberg data has been downloaded and extracted."
        Me.lblCatalogFound.Text = "Not Found"
        '
        'cmdRun
        '
        Me.cmdRun.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRun.Location = New System.Drawing.Point(414, 100)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(78, 31)
        Me.cmdRun.TabIndex = 4
        Me.cmdRun.Tag = "This button starts the program which will download the latest version of the Proj" & _
            "ect Gutenberg catalog and extract the catalog into a format accessible to the Re" & _
            "tro Reader Library program."
        Me.cmdRun.Text = "Run"
        Me.cmdRun.UseVisualStyleBackColor = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        '
        'lblFileSize
        '
        Me.lblFileSize.AutoSize = True
        Me.lblFileSize.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileSize.Location = New System.Drawing.Point(257, 24)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Size = New System.Drawing.Size(43, 12)
        Me.lblFileSize.TabIndex = 3
        Me.lblFileSize.Text = "File size:"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'lblFeedback
        '
        Me.lblFeedback.AutoSize = True
        Me.lblFeedback.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeedback.Location = New System.Drawing.Point(10, 131)
        Me.lblFeedback.Name = "lblFeedback"
        Me.lblFeedback.Size = New System.Drawing.Size(284, 12)
        Me.lblFeedback.TabIndex = 12
        Me.lblFeedback.Text = "Welcome to the Retro Reader - Gutenberg Download/Extract utility"
        '
        'lblNetworkAvailable
        '
        Me.lblNetworkAvailable.AutoSize = True
        Me.lblNetworkAvailable.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetworkAvailable.Location = New System.Drawing.Point(257, 12)
        Me.lblNetworkAvailable.Name = "lblNetworkAvailable"
        Me.lblNetworkAvailable.Size = New System.Drawing.Size(82, 12)
        Me.lblNetworkAvailable.TabIndex = 16
        Me.lblNetworkAvailable.Tag = "The Network available status indicates if your computer is currently able to acce" & _
            "ss the internet"
        Me.lblNetworkAvailable.Text = "Network available:"
        '
        'pbGutenbergLink
        '
        Me.pbGutenbergLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGutenbergLink.Image = CType(resources.GetObject("pbGutenbergLink.Image"), System.Drawing.Image)
        Me.pbGutenbergLink.Location = New System.Drawing.Point(386, 54)
        Me.pbGutenbergLink.Name = "pbGutenbergLink"
        Me.pbGutenbergLink.Size = New System.Drawing.Size(106, 40)
        Me.pbGutenbergLink.TabIndex = 20
        Me.pbGutenbergLink.TabStop = False
        Me.pbGutenbergLink.Tag = "The Project Gutenberg web site. Your source for thousands of free books."
        Me.ToolTip1.SetToolTip(Me.pbGutenbergLink, "The Project Gutenberg web site. Your source for thousands of free books.")
        '
        'cmdReset
        '
        Me.cmdReset.Enabled = False
        Me.cmdReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.Location = New System.Drawing.Point(12, 95)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(43, 20)
        Me.cmdReset.TabIndex = 21
        Me.cmdReset.Tag = "This button will delete whatever catalog files you have and start over"
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'pbRetroReaderLink
        '
        Me.pbRetroReaderLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbRetroReaderLink.Image = CType(resources.GetObject("pbRetroReaderLink.Image"), System.Drawing.Image)
        Me.pbRetroReaderLink.Location = New System.Drawing.Point(386, 9)
        Me.pbRetroReaderLink.Name = "pbRetroReaderLink"
        Me.pbRetroReaderLink.Size = New System.Drawing.Size(106, 40)
        Me.pbRetroReaderLink.TabIndex = 22
        Me.pbRetroReaderLink.TabStop = False
        Me.pbRetroReaderLink.Tag = "The Retro Reader Library web site;  for updates, add-ons, and more."
        Me.ToolTip1.SetToolTip(Me.pbRetroReaderLink, "The Retro Reader Library web site;  for updates, add-ons, and more.")
        '
        'frmGutenbergDownloadUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(504, 152)
        Me.Controls.Add(Me.pbRetroReaderLink)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.pbGutenbergLink)
        Me.Controls.Add(Me.cmdRun)
        Me.Controls.Add(Me.lblNetworkAvailable)
        Me.Controls.Add(Me.lblFeedback)
        Me.Controls.Add(Me.lblFileSize)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGutenbergDownloadUtility"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Retro Reader - Gutenberg Catalog Download/Extract Utility"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbCatalogStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGutenbergLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRetroReaderLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblCatalogFound As System.Windows.Forms.Label
    Friend WithEvents lblLastDownloadDate As System.Windows.Forms.Label
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents cmdRun As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblFeedback As System.Windows.Forms.Label
    Friend WithEvents lblNetworkAvailable As System.Windows.Forms.Label
    Friend WithEvents lblLastExtractDate As System.Windows.Forms.Label
    Friend WithEvents pbGutenbergLink As System.Windows.Forms.PictureBox
    Friend WithEvents pbCatalogStatus As System.Windows.Forms.PictureBox
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents pbRetroReaderLink As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
