<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FoFiPrint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FoFiPrint))
        Me.btnPrintPreview = New System.Windows.Forms.Button()
        Me.txtFolderPath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.radListType02 = New System.Windows.Forms.RadioButton()
        Me.radListType01 = New System.Windows.Forms.RadioButton()
        Me.chkSubFolders = New System.Windows.Forms.CheckBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog01 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog01 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip01 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutFoFiPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndUserLicenseAgreementToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicensingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallProductKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ENdUserLicenseAgreementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkExcel = New System.Windows.Forms.CheckBox()
        Me.lblFENROVAN = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblFolderCount = New System.Windows.Forms.Label()
        Me.lblFolders = New System.Windows.Forms.Label()
        Me.lblFiles = New System.Windows.Forms.Label()
        Me.lblFileCount = New System.Windows.Forms.Label()
        Me.lblLines = New System.Windows.Forms.Label()
        Me.lblReportLineCount = New System.Windows.Forms.Label()
        Me.lblLoadingReport = New System.Windows.Forms.Label()
        Me.ProgressBar01 = New System.Windows.Forms.ProgressBar()
        Me.BackgroundWorker01 = New System.ComponentModel.BackgroundWorker()
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.ProgressBar02 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar03 = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lnkBuyProductKey = New System.Windows.Forms.LinkLabel()
        Me.MenuStrip01.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Location = New System.Drawing.Point(14, 281)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(103, 23)
        Me.btnPrintPreview.TabIndex = 0
        Me.btnPrintPreview.Text = "Print Preview..."
        Me.btnPrintPreview.UseVisualStyleBackColor = True
        '
        'txtFolderPath
        '
        Me.txtFolderPath.Location = New System.Drawing.Point(14, 222)
        Me.txtFolderPath.Name = "txtFolderPath"
        Me.txtFolderPath.Size = New System.Drawing.Size(375, 20)
        Me.txtFolderPath.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(401, 220)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(73, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'radListType02
        '
        Me.radListType02.AutoSize = True
        Me.radListType02.Location = New System.Drawing.Point(127, 255)
        Me.radListType02.Name = "radListType02"
        Me.radListType02.Size = New System.Drawing.Size(102, 17)
        Me.radListType02.TabIndex = 4
        Me.radListType02.Text = "List Folders Only"
        Me.radListType02.UseVisualStyleBackColor = True
        '
        'radListType01
        '
        Me.radListType01.AutoSize = True
        Me.radListType01.Checked = True
        Me.radListType01.Location = New System.Drawing.Point(15, 255)
        Me.radListType01.Name = "radListType01"
        Me.radListType01.Size = New System.Drawing.Size(111, 17)
        Me.radListType01.TabIndex = 5
        Me.radListType01.TabStop = True
        Me.radListType01.Text = "List Folders && Files"
        Me.radListType01.UseVisualStyleBackColor = True
        '
        'chkSubFolders
        '
        Me.chkSubFolders.AutoSize = True
        Me.chkSubFolders.Checked = True
        Me.chkSubFolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubFolders.Location = New System.Drawing.Point(236, 255)
        Me.chkSubFolders.Name = "chkSubFolders"
        Me.chkSubFolders.Size = New System.Drawing.Size(114, 17)
        Me.chkSubFolders.TabIndex = 6
        Me.chkSubFolders.Text = "Include Subfolders"
        Me.chkSubFolders.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(401, 281)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(73, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'MenuStrip01
        '
        Me.MenuStrip01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem1, Me.LicensingToolStripMenuItem})
        Me.MenuStrip01.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip01.Name = "MenuStrip01"
        Me.MenuStrip01.Size = New System.Drawing.Size(484, 24)
        Me.MenuStrip01.TabIndex = 8
        Me.MenuStrip01.Text = "MenuStrip01"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem1
        '
        Me.CloseToolStripMenuItem1.Name = "CloseToolStripMenuItem1"
        Me.CloseToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem1.Text = "Close"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutFoFiPrintToolStripMenuItem, Me.EndUserLicenseAgreementToolStripMenuItem1})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'AboutFoFiPrintToolStripMenuItem
        '
        Me.AboutFoFiPrintToolStripMenuItem.Name = "AboutFoFiPrintToolStripMenuItem"
        Me.AboutFoFiPrintToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AboutFoFiPrintToolStripMenuItem.Text = "About FoFiPrint"
        '
        'EndUserLicenseAgreementToolStripMenuItem1
        '
        Me.EndUserLicenseAgreementToolStripMenuItem1.Name = "EndUserLicenseAgreementToolStripMenuItem1"
        Me.EndUserLicenseAgreementToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.EndUserLicenseAgreementToolStripMenuItem1.Text = "End User License Agreement"
        '
        'LicensingToolStripMenuItem
        '
        Me.LicensingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstallProductKeyToolStripMenuItem})
        Me.LicensingToolStripMenuItem.Name = "LicensingToolStripMenuItem"
        Me.LicensingToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.LicensingToolStripMenuItem.Text = "Licensing"
        '
        'InstallProductKeyToolStripMenuItem
        '
        Me.InstallProductKeyToolStripMenuItem.Name = "InstallProductKeyToolStripMenuItem"
        Me.InstallProductKeyToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.InstallProductKeyToolStripMenuItem.Text = "Install Product Key"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ENdUserLicenseAgreementToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AboutToolStripMenuItem.Text = "About FoFiPrint"
        '
        'ENdUserLicenseAgreementToolStripMenuItem
        '
        Me.ENdUserLicenseAgreementToolStripMenuItem.Name = "ENdUserLicenseAgreementToolStripMenuItem"
        Me.ENdUserLicenseAgreementToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ENdUserLicenseAgreementToolStripMenuItem.Text = "End User License Agreement"
        '
        'chkExcel
        '
        Me.chkExcel.AutoSize = True
        Me.chkExcel.Location = New System.Drawing.Point(127, 286)
        Me.chkExcel.Name = "chkExcel"
        Me.chkExcel.Size = New System.Drawing.Size(183, 17)
        Me.chkExcel.TabIndex = 12
        Me.chkExcel.Text = "Send Output to CSV File Program"
        Me.chkExcel.UseVisualStyleBackColor = True
        '
        'lblFENROVAN
        '
        Me.lblFENROVAN.AutoSize = True
        Me.lblFENROVAN.BackColor = System.Drawing.Color.Transparent
        Me.lblFENROVAN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFENROVAN.Location = New System.Drawing.Point(59, 193)
        Me.lblFENROVAN.Name = "lblFENROVAN"
        Me.lblFENROVAN.Size = New System.Drawing.Size(157, 13)
        Me.lblFENROVAN.TabIndex = 13
        Me.lblFENROVAN.Text = "by FENROVAN IT Solutions && Support"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(17, 95)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(197, 99)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'lblFolderCount
        '
        Me.lblFolderCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFolderCount.Location = New System.Drawing.Point(401, 128)
        Me.lblFolderCount.Name = "lblFolderCount"
        Me.lblFolderCount.Size = New System.Drawing.Size(75, 13)
        Me.lblFolderCount.TabIndex = 16
        Me.lblFolderCount.Text = "0"
        Me.lblFolderCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFolders
        '
        Me.lblFolders.AutoSize = True
        Me.lblFolders.Location = New System.Drawing.Point(274, 128)
        Me.lblFolders.Name = "lblFolders"
        Me.lblFolders.Size = New System.Drawing.Size(87, 13)
        Me.lblFolders.TabIndex = 17
        Me.lblFolders.Text = "Reading Folders:"
        '
        'lblFiles
        '
        Me.lblFiles.AutoSize = True
        Me.lblFiles.Location = New System.Drawing.Point(274, 152)
        Me.lblFiles.Name = "lblFiles"
        Me.lblFiles.Size = New System.Drawing.Size(74, 13)
        Me.lblFiles.TabIndex = 18
        Me.lblFiles.Text = "Reading Files:"
        '
        'lblFileCount
        '
        Me.lblFileCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileCount.Location = New System.Drawing.Point(401, 152)
        Me.lblFileCount.Name = "lblFileCount"
        Me.lblFileCount.Size = New System.Drawing.Size(75, 13)
        Me.lblFileCount.TabIndex = 19
        Me.lblFileCount.Text = "0"
        Me.lblFileCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLines
        '
        Me.lblLines.AutoSize = True
        Me.lblLines.Location = New System.Drawing.Point(274, 176)
        Me.lblLines.Name = "lblLines"
        Me.lblLines.Size = New System.Drawing.Size(101, 13)
        Me.lblLines.TabIndex = 20
        Me.lblLines.Text = "Writing Report Line:"
        '
        'lblReportLineCount
        '
        Me.lblReportLineCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReportLineCount.Location = New System.Drawing.Point(401, 176)
        Me.lblReportLineCount.Name = "lblReportLineCount"
        Me.lblReportLineCount.Size = New System.Drawing.Size(75, 13)
        Me.lblReportLineCount.TabIndex = 21
        Me.lblReportLineCount.Text = "0"
        Me.lblReportLineCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoadingReport
        '
        Me.lblLoadingReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadingReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLoadingReport.Location = New System.Drawing.Point(274, 196)
        Me.lblLoadingReport.Name = "lblLoadingReport"
        Me.lblLoadingReport.Size = New System.Drawing.Size(182, 13)
        Me.lblLoadingReport.TabIndex = 22
        Me.lblLoadingReport.Visible = False
        '
        'ProgressBar01
        '
        Me.ProgressBar01.Location = New System.Drawing.Point(5, 27)
        Me.ProgressBar01.MarqueeAnimationSpeed = 0
        Me.ProgressBar01.Maximum = 0
        Me.ProgressBar01.Name = "ProgressBar01"
        Me.ProgressBar01.Size = New System.Drawing.Size(475, 15)
        Me.ProgressBar01.Step = 1
        Me.ProgressBar01.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar01.TabIndex = 24
        '
        'BackgroundWorker01
        '
        '
        'btnAbort
        '
        Me.btnAbort.Location = New System.Drawing.Point(401, 258)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(73, 22)
        Me.btnAbort.TabIndex = 25
        Me.btnAbort.Text = "Abort"
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'ProgressBar02
        '
        Me.ProgressBar02.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ProgressBar02.Location = New System.Drawing.Point(5, 44)
        Me.ProgressBar02.MarqueeAnimationSpeed = 0
        Me.ProgressBar02.Maximum = 0
        Me.ProgressBar02.Name = "ProgressBar02"
        Me.ProgressBar02.Size = New System.Drawing.Size(475, 15)
        Me.ProgressBar02.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar02.TabIndex = 26
        '
        'ProgressBar03
        '
        Me.ProgressBar03.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ProgressBar03.Location = New System.Drawing.Point(5, 62)
        Me.ProgressBar03.MarqueeAnimationSpeed = 0
        Me.ProgressBar03.Maximum = 0
        Me.ProgressBar03.Name = "ProgressBar03"
        Me.ProgressBar03.Size = New System.Drawing.Size(475, 15)
        Me.ProgressBar03.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar03.TabIndex = 27
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(274, 99)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(195, 23)
        Me.lblStatus.TabIndex = 28
        Me.lblStatus.Text = "Process Aborted"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkBuyProductKey
        '
        Me.lnkBuyProductKey.AutoSize = True
        Me.lnkBuyProductKey.LinkColor = System.Drawing.Color.Red
        Me.lnkBuyProductKey.Location = New System.Drawing.Point(62, 81)
        Me.lnkBuyProductKey.Name = "lnkBuyProductKey"
        Me.lnkBuyProductKey.Size = New System.Drawing.Size(113, 13)
        Me.lnkBuyProductKey.TabIndex = 29
        Me.lnkBuyProductKey.TabStop = True
        Me.lnkBuyProductKey.Text = "Purchase Product Key"
        '
        'FoFiPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 314)
        Me.Controls.Add(Me.lnkBuyProductKey)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.ProgressBar03)
        Me.Controls.Add(Me.ProgressBar02)
        Me.Controls.Add(Me.btnAbort)
        Me.Controls.Add(Me.ProgressBar01)
        Me.Controls.Add(Me.lblLoadingReport)
        Me.Controls.Add(Me.lblReportLineCount)
        Me.Controls.Add(Me.lblLines)
        Me.Controls.Add(Me.lblFileCount)
        Me.Controls.Add(Me.lblFiles)
        Me.Controls.Add(Me.lblFolders)
        Me.Controls.Add(Me.lblFolderCount)
        Me.Controls.Add(Me.lblFENROVAN)
        Me.Controls.Add(Me.chkExcel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.chkSubFolders)
        Me.Controls.Add(Me.radListType01)
        Me.Controls.Add(Me.radListType02)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtFolderPath)
        Me.Controls.Add(Me.btnPrintPreview)
        Me.Controls.Add(Me.MenuStrip01)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip01
        Me.MaximizeBox = False
        Me.Name = "FoFiPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FoFiPrint"
        Me.MenuStrip01.ResumeLayout(False)
        Me.MenuStrip01.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPrintPreview As System.Windows.Forms.Button
    Friend WithEvents txtFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents radListType02 As System.Windows.Forms.RadioButton
    Friend WithEvents radListType01 As System.Windows.Forms.RadioButton
    Friend WithEvents chkSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog01 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog01 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip01 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ENdUserLicenseAgreementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkExcel As System.Windows.Forms.CheckBox
    Friend WithEvents lblFENROVAN As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutFoFiPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndUserLicenseAgreementToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFolderCount As System.Windows.Forms.Label
    Friend WithEvents lblFolders As System.Windows.Forms.Label
    Friend WithEvents lblFiles As System.Windows.Forms.Label
    Friend WithEvents lblFileCount As System.Windows.Forms.Label
    Friend WithEvents lblLines As System.Windows.Forms.Label
    Friend WithEvents lblReportLineCount As System.Windows.Forms.Label
    Friend WithEvents lblLoadingReport As System.Windows.Forms.Label
    Friend WithEvents ProgressBar01 As System.Windows.Forms.ProgressBar
    Friend WithEvents BackgroundWorker01 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents ProgressBar02 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar03 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents LicensingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstallProductKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkBuyProductKey As System.Windows.Forms.LinkLabel

End Class
