Partial Class FrmInternetUpdate
    Inherits FrmBase

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInternetUpdate))
        Me.BackgroundWorkerDownload = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerDownloadFiles = New System.ComponentModel.BackgroundWorker()
        Me.LabelDownload = New Galnelio.Controls.LabelLanguage()
        Me.LabelDownloadDataState = New Galnelio.Controls.Label()
        Me.LabelDownloadFilesState = New Galnelio.Controls.Label()
        Me.LabelUpload = New Galnelio.Controls.LabelLanguage()
        Me.ProgressBarDownload = New System.Windows.Forms.ProgressBar()
        Me.LabelDownloadPercent = New Galnelio.Controls.Label()
        Me.RichTextBoxLog = New System.Windows.Forms.RichTextBox()
        Me.CheckBoxDownloadData = New Galnelio.Controls.CheckBoxLanguage()
        Me.LabelUploadState = New Galnelio.Controls.Label()
        Me.ProgressBarUpload = New System.Windows.Forms.ProgressBar()
        Me.GroupBoxDownload = New System.Windows.Forms.GroupBox()
        Me.CheckBoxDownloadFiles = New Galnelio.Controls.CheckBoxLanguage()
        Me.GroupBoxUpload = New System.Windows.Forms.GroupBox()
        Me.LabelUploadPercent = New Galnelio.Controls.Label()
        Me.LabelSynchronisation = New Galnelio.Controls.LabelLanguage()
        Me.CheckBoxUpload = New Galnelio.Controls.CheckBoxLanguage()
        Me.LabelStates = New Galnelio.Controls.LabelLanguage()
        Me.GroupBoxSynchronisation = New System.Windows.Forms.GroupBox()
        Me.ButtonSettings = New Galnelio.Controls.ButtonLanguage()
        Me.GroupBoxLog = New System.Windows.Forms.GroupBox()
        Me.LabelSynchronisationState = New Galnelio.Controls.Label()
        Me.LabelAutoClose = New Galnelio.Controls.LabelLanguage()
        Me.ProgressBarSynchronisation = New System.Windows.Forms.ProgressBar()
        Me.LabelSynchronisationPercent = New Galnelio.Controls.Label()
        Me.CheckBoxSynchronisation = New Galnelio.Controls.CheckBoxLanguage()
        Me.BackgroundWorkerUpload = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerSynchronisation = New System.ComponentModel.BackgroundWorker()
        Me.CheckBoxAutoClose = New Galnelio.Controls.CheckBoxLanguage()
        Me.GroupBoxDownload.SuspendLayout()
        Me.GroupBoxUpload.SuspendLayout()
        Me.GroupBoxLog.SuspendLayout()
        Me.GroupBoxSynchronisation.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOk
        '
        Me.ButtonOk.BackgroundImage = CType(resources.GetObject("ButtonOk.BackgroundImage"), System.Drawing.Image)
        Me.ButtonOk.Location = New System.Drawing.Point(588, 355)
        Me.ButtonOk.Size = New System.Drawing.Size(120, 23)
        Me.ButtonOk.TabIndex = 0
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackgroundImage = CType(resources.GetObject("ButtonCancel.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCancel.Location = New System.Drawing.Point(714, 355)
        Me.ButtonCancel.Size = New System.Drawing.Size(120, 23)
        Me.ButtonCancel.TabIndex = 1
        '
        'ButtonOpenHelp
        '
        Me.ButtonOpenHelp.BackgroundImage = CType(resources.GetObject("ButtonOpenHelp.BackgroundImage"), System.Drawing.Image)
        Me.ButtonOpenHelp.Location = New System.Drawing.Point(714, 355)
        Me.ButtonOpenHelp.Size = New System.Drawing.Size(120, 23)
        '
        'PanelIcon
        '
        Me.PanelIcon.Visible = True
        '
        'PanelTop
        '
        Me.PanelTop.Enabled = True
        Me.PanelTop.Visible = True
        '
        'CheckBoxDownloadFiles
        '
        Me.CheckBoxDownloadFiles.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxDownloadFiles.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.CheckBoxDownloadFiles.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxDownloadFiles.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxDownloadFiles.Location = New System.Drawing.Point(16, 84)
        Me.CheckBoxDownloadFiles.Margin = New System.Windows.Forms.Padding(3)
        Me.CheckBoxDownloadFiles.Name = "CheckBoxDownloadFiles"
        Me.CheckBoxDownloadFiles.Size = New System.Drawing.Size(242, 23)
        Me.CheckBoxDownloadFiles.TabIndex = 3
        Me.CheckBoxDownloadFiles.Text = "CheckBoxLanguage2"
        Me.CheckBoxDownloadFiles.TextID = "CheckBoxLanguage2"
        Me.CheckBoxDownloadFiles.UseCompatibleTextRendering = True
        '
        'LabelDownloadDataState
        '
        Me.LabelDownloadDataState.BackColor = System.Drawing.Color.Transparent
        Me.LabelDownloadDataState.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelDownloadDataState.ForeColor = System.Drawing.Color.Black
        Me.LabelDownloadDataState.Location = New System.Drawing.Point(268, 54)
        Me.LabelDownloadDataState.Name = "LabelDownloadDataState"
        Me.LabelDownloadDataState.Size = New System.Drawing.Size(117, 23)
        Me.LabelDownloadDataState.TabIndex = 49
        Me.LabelDownloadDataState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDownloadDataState.UseCompatibleTextRendering = True
        '
        'LabelDownloadFilesState
        '
        Me.LabelDownloadFilesState.BackColor = System.Drawing.Color.Transparent
        Me.LabelDownloadFilesState.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelDownloadFilesState.ForeColor = System.Drawing.Color.Black
        Me.LabelDownloadFilesState.Location = New System.Drawing.Point(265, 84)
        Me.LabelDownloadFilesState.Name = "LabelDownloadFilesState"
        Me.LabelDownloadFilesState.Size = New System.Drawing.Size(120, 23)
        Me.LabelDownloadFilesState.TabIndex = 48
        Me.LabelDownloadFilesState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDownloadFilesState.UseCompatibleTextRendering = True
        '
        'CheckBoxDownloadData
        '
        Me.CheckBoxDownloadData.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxDownloadData.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.CheckBoxDownloadData.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxDownloadData.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxDownloadData.Location = New System.Drawing.Point(16, 54)
        Me.CheckBoxDownloadData.Margin = New System.Windows.Forms.Padding(3)
        Me.CheckBoxDownloadData.Name = "CheckBoxDownloadData"
        Me.CheckBoxDownloadData.Size = New System.Drawing.Size(245, 23)
        Me.CheckBoxDownloadData.TabIndex = 2
        Me.CheckBoxDownloadData.Text = "CheckBoxLanguage1"
        Me.CheckBoxDownloadData.TextID = "CheckBoxLanguage1"
        Me.CheckBoxDownloadData.UseCompatibleTextRendering = True
        '
        'ProgressBarDownload
        '
        Me.ProgressBarDownload.BackColor = System.Drawing.Color.FromArgb(108, 111, 112)
        Me.ProgressBarDownload.Location = New System.Drawing.Point(67, 114)
        Me.ProgressBarDownload.Name = "ProgressBarDownload"
        Me.ProgressBarDownload.Size = New System.Drawing.Size(318, 23)
        Me.ProgressBarDownload.TabIndex = 4
        '
        'LabelDownloadPercent
        '
        Me.LabelDownloadPercent.BackColor = System.Drawing.Color.Transparent
        Me.LabelDownloadPercent.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelDownloadPercent.ForeColor = System.Drawing.Color.Black
        Me.LabelDownloadPercent.Location = New System.Drawing.Point(16, 114)
        Me.LabelDownloadPercent.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDownloadPercent.Name = "LabelDownloadPercent"
        Me.LabelDownloadPercent.Size = New System.Drawing.Size(44, 23)
        Me.LabelDownloadPercent.TabIndex = 52
        Me.LabelDownloadPercent.Text = "Label"
        Me.LabelDownloadPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDownloadPercent.UseCompatibleTextRendering = True
        '
        'RichTextBoxLog
        '
        Me.RichTextBoxLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxLog.BackColor = System.Drawing.Color.White
        Me.RichTextBoxLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxLog.ForeColor = System.Drawing.Color.FromArgb(108, 111, 112)
        Me.RichTextBoxLog.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBoxLog.Name = "RichTextBoxLog"
        Me.RichTextBoxLog.ReadOnly = True
        Me.RichTextBoxLog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBoxLog.Size = New System.Drawing.Size(394, 152)
        Me.RichTextBoxLog.TabIndex = 53
        Me.RichTextBoxLog.Text = ""
        '
        'LabelStates
        '
        Me.LabelStates.BackColor = System.Drawing.Color.FromArgb(245, 245, 245)
        Me.LabelStates.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelStates.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelStates.ForeColor = System.Drawing.Color.Black
        Me.LabelStates.Location = New System.Drawing.Point(16, 323)
        Me.LabelStates.Name = "LabelStates"
        Me.LabelStates.Size = New System.Drawing.Size(219, 23)
        Me.LabelStates.TabIndex = 1
        Me.LabelStates.Text = "Label"
        Me.LabelStates.TextID = "Label"
        Me.LabelStates.TextLineBreak = True
        Me.LabelStates.UseCompatibleTextRendering = True
        '
        'LabelUploadPercent
        '
        Me.LabelUploadPercent.BackColor = System.Drawing.Color.Transparent
        Me.LabelUploadPercent.Enabled = False
        Me.LabelUploadPercent.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelUploadPercent.ForeColor = System.Drawing.Color.Black
        Me.LabelUploadPercent.Location = New System.Drawing.Point(16, 84)
        Me.LabelUploadPercent.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelUploadPercent.Name = "LabelUploadPercent"
        Me.LabelUploadPercent.Size = New System.Drawing.Size(44, 23)
        Me.LabelUploadPercent.TabIndex = 57
        Me.LabelUploadPercent.Text = "Label"
        Me.LabelUploadPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelUploadPercent.UseCompatibleTextRendering = True
        '
        'ProgressBarUpload
        '
        Me.ProgressBarUpload.BackColor = System.Drawing.Color.FromArgb(108, 111, 112)
        Me.ProgressBarUpload.Enabled = False
        Me.ProgressBarUpload.Location = New System.Drawing.Point(70, 84)
        Me.ProgressBarUpload.Name = "ProgressBarUpload"
        Me.ProgressBarUpload.Size = New System.Drawing.Size(315, 23)
        Me.ProgressBarUpload.TabIndex = 3
        '
        'GroupBoxDownload
        '
        Me.GroupBoxDownload.Controls.Add(Me.LabelDownload)
        Me.GroupBoxDownload.Controls.Add(Me.LabelDownloadDataState)
        Me.GroupBoxDownload.Controls.Add(Me.LabelDownloadFilesState)
        Me.GroupBoxDownload.Controls.Add(Me.LabelDownloadPercent)
        Me.GroupBoxDownload.Controls.Add(Me.ProgressBarDownload)
        Me.GroupBoxDownload.Controls.Add(Me.CheckBoxDownloadFiles)
        Me.GroupBoxDownload.Controls.Add(Me.CheckBoxDownloadData)
        Me.GroupBoxDownload.Location = New System.Drawing.Point(16, 38)
        Me.GroupBoxDownload.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBoxDownload.Name = "GroupBoxDownload"
        Me.GroupBoxDownload.Size = New System.Drawing.Size(400, 144)
        Me.GroupBoxDownload.TabIndex = 58
        Me.GroupBoxDownload.TabStop = False
        Me.GroupBoxDownload.Text = "GroupBox1"
        '
        'LabelDownload
        '
        Me.LabelDownload.BackColor = System.Drawing.Color.FromArgb(245, 245, 245)
        Me.LabelDownload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelDownload.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelDownload.ForeColor = System.Drawing.Color.Black
        Me.LabelDownload.Location = New System.Drawing.Point(16, 24)
        Me.LabelDownload.Name = "LabelDownload"
        Me.LabelDownload.Size = New System.Drawing.Size(365, 23)
        Me.LabelDownload.TabIndex = 0
        Me.LabelDownload.Text = "LabelLanguage1"
        Me.LabelDownload.TextID = "LabelLanguage1"
        Me.LabelDownload.TextLineBreak = True
        Me.LabelDownload.UseCompatibleTextRendering = True
        '
        'GroupBoxUpload
        '
        Me.GroupBoxUpload.Controls.Add(Me.LabelUploadState)
        Me.GroupBoxUpload.Controls.Add(Me.CheckBoxUpload)
        Me.GroupBoxUpload.Controls.Add(Me.LabelUploadPercent)
        Me.GroupBoxUpload.Controls.Add(Me.ProgressBarUpload)
        Me.GroupBoxUpload.Controls.Add(Me.LabelUpload)
        Me.GroupBoxUpload.Location = New System.Drawing.Point(432, 38)
        Me.GroupBoxUpload.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBoxUpload.Name = "GroupBoxUpload"
        Me.GroupBoxUpload.Size = New System.Drawing.Size(400, 114)
        Me.GroupBoxUpload.TabIndex = 59
        Me.GroupBoxUpload.TabStop = False
        Me.GroupBoxUpload.Text = "GroupBox2"
        '
        'LabelUploadState
        '
        Me.LabelUploadState.BackColor = System.Drawing.Color.Transparent
        Me.LabelUploadState.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelUploadState.ForeColor = System.Drawing.Color.Black
        Me.LabelUploadState.Location = New System.Drawing.Point(265, 54)
        Me.LabelUploadState.Name = "LabelUploadState"
        Me.LabelUploadState.Size = New System.Drawing.Size(120, 23)
        Me.LabelUploadState.TabIndex = 59
        Me.LabelUploadState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelUploadState.UseCompatibleTextRendering = True
        '
        'CheckBoxUpload
        '
        Me.CheckBoxUpload.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxUpload.Enabled = False
        Me.CheckBoxUpload.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.CheckBoxUpload.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxUpload.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxUpload.Location = New System.Drawing.Point(16, 54)
        Me.CheckBoxUpload.Margin = New System.Windows.Forms.Padding(3)
        Me.CheckBoxUpload.Name = "CheckBoxUpload"
        Me.CheckBoxUpload.Size = New System.Drawing.Size(239, 23)
        Me.CheckBoxUpload.TabIndex = 58
        Me.CheckBoxUpload.Text = "CheckBoxLanguage3"
        Me.CheckBoxUpload.TextID = "CheckBoxLanguage3"
        Me.CheckBoxUpload.UseCompatibleTextRendering = True
        '
        'LabelUpload
        '
        Me.LabelUpload.BackColor = System.Drawing.Color.FromArgb(245, 245, 245)
        Me.LabelUpload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelUpload.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelUpload.ForeColor = System.Drawing.Color.Black
        Me.LabelUpload.Location = New System.Drawing.Point(16, 24)
        Me.LabelUpload.Name = "LabelUpload"
        Me.LabelUpload.Size = New System.Drawing.Size(365, 23)
        Me.LabelUpload.TabIndex = 0
        Me.LabelUpload.Text = "LabelLanguage2"
        Me.LabelUpload.TextID = "LabelLanguage2"
        Me.LabelUpload.TextLineBreak = True
        Me.LabelUpload.UseCompatibleTextRendering = True
        '
        'CheckBoxAutoClose
        '
        Me.CheckBoxAutoClose.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAutoClose.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.CheckBoxAutoClose.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.CheckBoxAutoClose.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxAutoClose.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxAutoClose.Location = New System.Drawing.Point(31, 353)
        Me.CheckBoxAutoClose.Margin = New System.Windows.Forms.Padding(3)
        Me.CheckBoxAutoClose.Name = "CheckBoxAutoClose"
        Me.CheckBoxAutoClose.Size = New System.Drawing.Size(200, 23)
        Me.CheckBoxAutoClose.TabIndex = 2
        Me.CheckBoxAutoClose.Text = "LabelLanguage5"
        Me.CheckBoxAutoClose.TextID = "LabelLanguage5"
        Me.CheckBoxAutoClose.UseCompatibleTextRendering = True
        Me.CheckBoxAutoClose.Visible = False
        '
        'GroupBoxLog
        '
        Me.GroupBoxLog.Controls.Add(Me.RichTextBoxLog)
        Me.GroupBoxLog.Location = New System.Drawing.Point(432, 168)
        Me.GroupBoxLog.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBoxLog.Name = "GroupBoxLog"
        Me.GroupBoxLog.Size = New System.Drawing.Size(400, 178)
        Me.GroupBoxLog.TabIndex = 60
        Me.GroupBoxLog.TabStop = False
        Me.GroupBoxLog.Text = "GroupBox4"
        '
        'ButtonSettings
        '
        Me.ButtonSettings.AutoSize = True
        Me.ButtonSettings.BackColor = System.Drawing.Color.FromArgb(204, 204, 204)
        Me.ButtonSettings.BackgroundImage = CType(resources.GetObject("ButtonSettings.BackgroundImage"), System.Drawing.Image)
        Me.ButtonSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonSettings.Enabled = False
        Me.ButtonSettings.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ButtonSettings.Location = New System.Drawing.Point(241, 323)
        Me.ButtonSettings.Name = "ButtonSettings"
        Me.ButtonSettings.PictureDown = Nothing
        Me.ButtonSettings.PictureHover = Nothing
        Me.ButtonSettings.PictureNormal = Nothing
        Me.ButtonSettings.Size = New System.Drawing.Size(175, 23)
        Me.ButtonSettings.TabIndex = 58
        Me.ButtonSettings.Text = "ButtonLanguage1"
        '
        'GroupBoxSynchronisation
        '
        Me.GroupBoxSynchronisation.Controls.Add(Me.LabelSynchronisationPercent)
        Me.GroupBoxSynchronisation.Controls.Add(Me.CheckBoxSynchronisation)
        Me.GroupBoxSynchronisation.Controls.Add(Me.ProgressBarSynchronisation)
        Me.GroupBoxSynchronisation.Controls.Add(Me.LabelSynchronisationState)
        Me.GroupBoxSynchronisation.Controls.Add(Me.LabelSynchronisation)
        Me.GroupBoxSynchronisation.Location = New System.Drawing.Point(16, 198)
        Me.GroupBoxSynchronisation.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBoxSynchronisation.Name = "GroupBoxSynchronisation"
        Me.GroupBoxSynchronisation.Size = New System.Drawing.Size(400, 114)
        Me.GroupBoxSynchronisation.TabIndex = 61
        Me.GroupBoxSynchronisation.TabStop = False
        Me.GroupBoxSynchronisation.Text = "GroupBox3"
        '
        'LabelSynchronisationPercent
        '
        Me.LabelSynchronisationPercent.BackColor = System.Drawing.Color.Transparent
        Me.LabelSynchronisationPercent.Enabled = False
        Me.LabelSynchronisationPercent.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelSynchronisationPercent.ForeColor = System.Drawing.Color.Black
        Me.LabelSynchronisationPercent.Location = New System.Drawing.Point(16, 84)
        Me.LabelSynchronisationPercent.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelSynchronisationPercent.Name = "LabelSynchronisationPercent"
        Me.LabelSynchronisationPercent.Size = New System.Drawing.Size(44, 23)
        Me.LabelSynchronisationPercent.TabIndex = 57
        Me.LabelSynchronisationPercent.Text = "Label"
        Me.LabelSynchronisationPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSynchronisationPercent.UseCompatibleTextRendering = True
        '
        'CheckBoxSynchronisation
        '
        Me.CheckBoxSynchronisation.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSynchronisation.Enabled = False
        Me.CheckBoxSynchronisation.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.CheckBoxSynchronisation.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxSynchronisation.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxSynchronisation.Location = New System.Drawing.Point(16, 54)
        Me.CheckBoxSynchronisation.Margin = New System.Windows.Forms.Padding(3)
        Me.CheckBoxSynchronisation.Name = "CheckBoxSynchronisation"
        Me.CheckBoxSynchronisation.Size = New System.Drawing.Size(239, 23)
        Me.CheckBoxSynchronisation.TabIndex = 2
        Me.CheckBoxSynchronisation.Text = "CheckBoxLanguage4"
        Me.CheckBoxSynchronisation.TextID = "CheckBoxLanguage4"
        Me.CheckBoxSynchronisation.UseCompatibleTextRendering = True
        '
        'ProgressBarSynchronisation
        '
        Me.ProgressBarSynchronisation.BackColor = System.Drawing.Color.FromArgb(108, 111, 112)
        Me.ProgressBarSynchronisation.Enabled = False
        Me.ProgressBarSynchronisation.Location = New System.Drawing.Point(67, 84)
        Me.ProgressBarSynchronisation.Name = "ProgressBarSynchronisation"
        Me.ProgressBarSynchronisation.Size = New System.Drawing.Size(318, 23)
        Me.ProgressBarSynchronisation.TabIndex = 3
        '
        'LabelSynchronisationState
        '
        Me.LabelSynchronisationState.BackColor = System.Drawing.Color.Transparent
        Me.LabelSynchronisationState.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelSynchronisationState.ForeColor = System.Drawing.Color.Black
        Me.LabelSynchronisationState.Location = New System.Drawing.Point(265, 54)
        Me.LabelSynchronisationState.Name = "LabelSynchronisationState"
        Me.LabelSynchronisationState.Size = New System.Drawing.Size(120, 23)
        Me.LabelSynchronisationState.TabIndex = 54
        Me.LabelSynchronisationState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSynchronisationState.UseCompatibleTextRendering = True
        '
        'LabelSynchronisation
        '
        Me.LabelSynchronisation.BackColor = System.Drawing.Color.FromArgb(245, 245, 245)
        Me.LabelSynchronisation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSynchronisation.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelSynchronisation.ForeColor = System.Drawing.Color.Black
        Me.LabelSynchronisation.Location = New System.Drawing.Point(16, 24)
        Me.LabelSynchronisation.Name = "LabelSynchronisation"
        Me.LabelSynchronisation.Size = New System.Drawing.Size(365, 23)
        Me.LabelSynchronisation.TabIndex = 0
        Me.LabelSynchronisation.Text = "LabelLanguage3"
        Me.LabelSynchronisation.TextID = "LabelLanguage3"
        Me.LabelSynchronisation.TextLineBreak = True
        Me.LabelSynchronisation.UseCompatibleTextRendering = True
        '
        'LabelTitle
        '
        Me.LabelTitle.Enabled = True
        Me.LabelTitle.Visible = True
        '
        'LabelExplanation
        '
        Me.LabelExplanation.Enabled = True
        Me.LabelExplanation.Visible = True
        '
        'LabelAutoClose
        '
        Me.LabelAutoClose.BackColor = System.Drawing.Color.FromArgb(245, 245, 245)
        Me.LabelAutoClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAutoClose.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LabelAutoClose.ForeColor = System.Drawing.Color.Black
        Me.LabelAutoClose.Location = New System.Drawing.Point(16, 353)
        Me.LabelAutoClose.Name = "LabelAutoClose"
        Me.LabelAutoClose.Size = New System.Drawing.Size(230, 23)
        Me.LabelAutoClose.TabIndex = 1
        Me.LabelAutoClose.Text = "LabelLanguage5"
        Me.LabelAutoClose.TextID = "LabelLanguage5"
        Me.LabelAutoClose.TextLineBreak = True
        Me.LabelAutoClose.UseCompatibleTextRendering = True
        Me.LabelAutoClose.Visible = False
        '
        'FrmInternetUpdate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(844, 388)
        Me.Controls.Add(Me.GroupBoxUpload)
        Me.Controls.Add(Me.ButtonSettings)
        Me.Controls.Add(Me.GroupBoxSynchronisation)
        Me.Controls.Add(Me.GroupBoxDownload)
        Me.Controls.Add(Me.CheckBoxAutoClose)
        Me.Controls.Add(Me.LabelAutoClose)
        Me.Controls.Add(Me.LabelStates)
        Me.Controls.Add(Me.GroupBoxLog)
        Me.Name = "FrmInternetUpdate"
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.ButtonOpenHelp, 0)
        Me.Controls.SetChildIndex(Me.ButtonOk, 0)
        Me.Controls.SetChildIndex(Me.ButtonCancel, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxLog, 0)
        Me.Controls.SetChildIndex(Me.LabelStates, 0)
        Me.Controls.SetChildIndex(Me.LabelAutoClose, 0)
        Me.Controls.SetChildIndex(Me.CheckBoxAutoClose, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxDownload, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxSynchronisation, 0)
        Me.Controls.SetChildIndex(Me.ButtonSettings, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxUpload, 0)
        Me.GroupBoxDownload.ResumeLayout(False)
        Me.GroupBoxUpload.ResumeLayout(False)
        Me.GroupBoxLog.ResumeLayout(False)
        Me.GroupBoxSynchronisation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents BackgroundWorkerDownload As System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorkerDownloadFiles As System.ComponentModel.BackgroundWorker
    Private WithEvents LabelDownload As Galnelio.Controls.LabelLanguage
    Private WithEvents LabelDownloadDataState As Galnelio.Controls.Label
    Private WithEvents LabelDownloadFilesState As Galnelio.Controls.Label
    Private WithEvents LabelUpload As Galnelio.Controls.LabelLanguage
    Private WithEvents ProgressBarDownload As System.Windows.Forms.ProgressBar
    Private WithEvents LabelDownloadPercent As Galnelio.Controls.Label
    Private WithEvents RichTextBoxLog As System.Windows.Forms.RichTextBox
    Private WithEvents CheckBoxDownloadData As Galnelio.Controls.CheckBoxLanguage
    Private WithEvents LabelUploadState As Galnelio.Controls.Label
    Private WithEvents ProgressBarUpload As System.Windows.Forms.ProgressBar
    Private WithEvents GroupBoxDownload As System.Windows.Forms.GroupBox
    Private WithEvents CheckBoxDownloadFiles As Galnelio.Controls.CheckBoxLanguage
    Private WithEvents GroupBoxUpload As System.Windows.Forms.GroupBox
    Private WithEvents LabelUploadPercent As Galnelio.Controls.Label
    Private WithEvents LabelSynchronisation As Galnelio.Controls.LabelLanguage
    Private WithEvents CheckBoxUpload As Galnelio.Controls.CheckBoxLanguage
    Private WithEvents LabelStates As Galnelio.Controls.LabelLanguage
    Private WithEvents GroupBoxSynchronisation As System.Windows.Forms.GroupBox
    Private WithEvents ButtonSettings As Galnelio.Controls.ButtonLanguage
    Private WithEvents GroupBoxLog As System.Windows.Forms.GroupBox
    Private WithEvents LabelSynchronisationState As Galnelio.Controls.Label
    Private WithEvents LabelAutoClose As Galnelio.Controls.LabelLanguage
    Private WithEvents ProgressBarSynchronisation As System.Windows.Forms.ProgressBar
    Private WithEvents LabelSynchronisationPercent As Galnelio.Controls.Label
    Private WithEvents CheckBoxSynchronisation As Galnelio.Controls.CheckBoxLanguage
    Private WithEvents BackgroundWorkerUpload As System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorkerSynchronisation As System.ComponentModel.BackgroundWorker
    Private WithEvents CheckBoxAutoClose As Galnelio.Controls.CheckBoxLanguage
End Class
