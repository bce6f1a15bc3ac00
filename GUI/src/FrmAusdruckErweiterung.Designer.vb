Partial Class FrmAusdruckErweiterung
    Inherits FrmBase

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAusdruckErweiterung))
        Me.tlpHaupt = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBilder2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBild9 = New Galnelio.Controls.TextBox()
        Me.txtBild16 = New Galnelio.Controls.TextBox()
        Me.txtBild15 = New Galnelio.Controls.TextBox()
        Me.txtBild14 = New Galnelio.Controls.TextBox()
        Me.txtBild13 = New Galnelio.Controls.TextBox()
        Me.txtBild12 = New Galnelio.Controls.TextBox()
        Me.txtBild11 = New Galnelio.Controls.TextBox()
        Me.btnBild9 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild16 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild15 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild14 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild13 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild12 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild11 = New Galnelio.Controls.ButtonLanguage()
        Me.picBild9 = New Galnelio.Controls.PictureBox()
        Me.picBild16 = New Galnelio.Controls.PictureBox()
        Me.picBild15 = New Galnelio.Controls.PictureBox()
        Me.picBild14 = New Galnelio.Controls.PictureBox()
        Me.picBild13 = New Galnelio.Controls.PictureBox()
        Me.picBild12 = New Galnelio.Controls.PictureBox()
        Me.picBild11 = New Galnelio.Controls.PictureBox()
        Me.picBild10 = New Galnelio.Controls.PictureBox()
        Me.txtBild10 = New Galnelio.Controls.TextBox()
        Me.btnBild10 = New Galnelio.Controls.ButtonLanguage()
        Me.tlpText = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTextLeeren = New Galnelio.Controls.ButtonLanguage()
        Me.txtText = New Galnelio.Controls.TextBox()
        Me.lblText = New Galnelio.Controls.LabelLanguage()
        Me.tlpBilder1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBild1 = New Galnelio.Controls.TextBox()
        Me.txtBild8 = New Galnelio.Controls.TextBox()
        Me.txtBild7 = New Galnelio.Controls.TextBox()
        Me.txtBild6 = New Galnelio.Controls.TextBox()
        Me.txtBild5 = New Galnelio.Controls.TextBox()
        Me.txtBild4 = New Galnelio.Controls.TextBox()
        Me.txtBild3 = New Galnelio.Controls.TextBox()
        Me.btnBild1 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild8 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild7 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild6 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild5 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild4 = New Galnelio.Controls.ButtonLanguage()
        Me.btnBild3 = New Galnelio.Controls.ButtonLanguage()
        Me.lblBilder = New Galnelio.Controls.LabelLanguage()
        Me.picBild1 = New Galnelio.Controls.PictureBox()
        Me.picBild8 = New Galnelio.Controls.PictureBox()
        Me.picBild7 = New Galnelio.Controls.PictureBox()
        Me.picBild6 = New Galnelio.Controls.PictureBox()
        Me.picBild5 = New Galnelio.Controls.PictureBox()
        Me.picBild4 = New Galnelio.Controls.PictureBox()
        Me.picBild3 = New Galnelio.Controls.PictureBox()
        Me.picBild2 = New Galnelio.Controls.PictureBox()
        Me.txtBild2 = New Galnelio.Controls.TextBox()
        Me.btnBild2 = New Galnelio.Controls.ButtonLanguage()
        Me.btnStandard = New Galnelio.Controls.ButtonLanguage()
        Me.tlpHaupt.SuspendLayout()
        Me.tlpBilder2.SuspendLayout()
        CType(Me.picBild9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpText.SuspendLayout()
        Me.tlpBilder1.SuspendLayout()
        CType(Me.picBild1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBild2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAnwenden
        '
        Me.btnAnwenden.BackgroundImage = CType(resources.GetObject("btnAnwenden.BackgroundImage"), System.Drawing.Image)
        Me.btnAnwenden.Location = New System.Drawing.Point(478, 647)
        Me.btnAnwenden.TabIndex = 1
        Me.btnAnwenden.Text = "Standard"
        '
        'btnOK
        '
        Me.btnOK.BackgroundImage = CType(resources.GetObject("btnOK.BackgroundImage"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(589, 647)
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.BackgroundImage = CType(resources.GetObject("btnAbbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btnAbbrechen.Location = New System.Drawing.Point(367, 647)
        '
        'tlpHaupt
        '
        Me.tlpHaupt.ColumnCount = 1
        Me.tlpHaupt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHaupt.Controls.Add(Me.tlpBilder2, 0, 3)
        Me.tlpHaupt.Controls.Add(Me.tlpText, 0, 0)
        Me.tlpHaupt.Controls.Add(Me.tlpBilder1, 0, 1)
        Me.tlpHaupt.Location = New System.Drawing.Point(12, 36)
        Me.tlpHaupt.Name = "tlpHaupt"
        Me.tlpHaupt.RowCount = 4
        Me.tlpHaupt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHaupt.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHaupt.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHaupt.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHaupt.Size = New System.Drawing.Size(680, 601)
        Me.tlpHaupt.TabIndex = 0
        '
        'tlpBilder2
        '
        Me.tlpBilder2.ColumnCount = 8
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder2.Controls.Add(Me.txtBild16, 7, 2)
        Me.tlpBilder2.Controls.Add(Me.txtBild15, 6, 2)
        Me.tlpBilder2.Controls.Add(Me.txtBild14, 5, 2)
        Me.tlpBilder2.Controls.Add(Me.txtBild13, 4, 2)
        Me.tlpBilder2.Controls.Add(Me.txtBild12, 3, 2)
        Me.tlpBilder2.Controls.Add(Me.txtBild11, 2, 2)
        Me.tlpBilder2.Controls.Add(Me.txtBild10, 1, 2)
        Me.tlpBilder2.Controls.Add(Me.btnBild16, 7, 1)
        Me.tlpBilder2.Controls.Add(Me.btnBild15, 6, 1)
        Me.tlpBilder2.Controls.Add(Me.btnBild14, 5, 1)
        Me.tlpBilder2.Controls.Add(Me.btnBild13, 4, 1)
        Me.tlpBilder2.Controls.Add(Me.btnBild12, 3, 1)
        Me.tlpBilder2.Controls.Add(Me.btnBild11, 2, 1)
        Me.tlpBilder2.Controls.Add(Me.btnBild10, 1, 1)
        Me.tlpBilder2.Controls.Add(Me.picBild9, 0, 0)
        Me.tlpBilder2.Controls.Add(Me.picBild16, 7, 0)
        Me.tlpBilder2.Controls.Add(Me.picBild15, 6, 0)
        Me.tlpBilder2.Controls.Add(Me.picBild14, 5, 0)
        Me.tlpBilder2.Controls.Add(Me.picBild13, 4, 0)
        Me.tlpBilder2.Controls.Add(Me.picBild12, 3, 0)
        Me.tlpBilder2.Controls.Add(Me.picBild11, 2, 0)
        Me.tlpBilder2.Controls.Add(Me.picBild10, 1, 0)
        Me.tlpBilder2.Controls.Add(Me.txtBild9, 0, 2)
        Me.tlpBilder2.Controls.Add(Me.btnBild9, 0, 1)
        Me.tlpBilder2.Location = New System.Drawing.Point(3, 468)
        Me.tlpBilder2.Name = "tlpBilder2"
        Me.tlpBilder2.RowCount = 3
        Me.tlpBilder2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBilder2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBilder2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBilder2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBilder2.Size = New System.Drawing.Size(674, 130)
        Me.tlpBilder2.TabIndex = 2
        '
        'txtBild16
        '
        Me.txtBild16.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild16.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild16.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild16.ForeColor = System.Drawing.Color.White
        Me.txtBild16.Location = New System.Drawing.Point(591, 106)
        Me.txtBild16.Name = "txtBild16"
        Me.txtBild16.Size = New System.Drawing.Size(80, 21)
        Me.txtBild16.TabIndex = 16
        '
        'txtBild15
        '
        Me.txtBild15.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild15.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild15.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild15.ForeColor = System.Drawing.Color.White
        Me.txtBild15.Location = New System.Drawing.Point(507, 106)
        Me.txtBild15.Name = "txtBild15"
        Me.txtBild15.Size = New System.Drawing.Size(78, 21)
        Me.txtBild15.TabIndex = 14
        '
        'txtBild14
        '
        Me.txtBild14.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild14.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild14.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild14.ForeColor = System.Drawing.Color.White
        Me.txtBild14.Location = New System.Drawing.Point(423, 106)
        Me.txtBild14.Name = "txtBild14"
        Me.txtBild14.Size = New System.Drawing.Size(78, 21)
        Me.txtBild14.TabIndex = 12
        '
        'txtBild13
        '
        Me.txtBild13.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild13.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild13.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild13.ForeColor = System.Drawing.Color.White
        Me.txtBild13.Location = New System.Drawing.Point(339, 106)
        Me.txtBild13.Name = "txtBild13"
        Me.txtBild13.Size = New System.Drawing.Size(78, 21)
        Me.txtBild13.TabIndex = 10
        '
        'txtBild12
        '
        Me.txtBild12.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild12.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild12.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild12.ForeColor = System.Drawing.Color.White
        Me.txtBild12.Location = New System.Drawing.Point(255, 106)
        Me.txtBild12.Name = "txtBild12"
        Me.txtBild12.Size = New System.Drawing.Size(78, 21)
        Me.txtBild12.TabIndex = 8
        '
        'txtBild11
        '
        Me.txtBild11.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild11.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild11.ForeColor = System.Drawing.Color.White
        Me.txtBild11.Location = New System.Drawing.Point(171, 106)
        Me.txtBild11.Name = "txtBild11"
        Me.txtBild11.Size = New System.Drawing.Size(78, 21)
        Me.txtBild11.TabIndex = 6
        '
        'txtBild10
        '
        Me.txtBild10.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild10.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild10.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild10.ForeColor = System.Drawing.Color.White
        Me.txtBild10.Location = New System.Drawing.Point(87, 106)
        Me.txtBild10.Name = "txtBild10"
        Me.txtBild10.Size = New System.Drawing.Size(78, 21)
        Me.txtBild10.TabIndex = 4
        '
        'btnBild16
        '
        Me.btnBild16.AutoEllipsis = True
        Me.btnBild16.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild16.BackgroundImage = CType(resources.GetObject("btnBild16.BackgroundImage"), System.Drawing.Image)
        Me.btnBild16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild16.FocusVisible = False
        Me.btnBild16.ForeColor = System.Drawing.Color.White
        Me.btnBild16.Location = New System.Drawing.Point(591, 77)
        Me.btnBild16.Name = "btnBild16"
        Me.btnBild16.PressedImage = Nothing
        Me.btnBild16.RolloverImage = Nothing
        Me.btnBild16.SelectedImage = Nothing
        Me.btnBild16.Size = New System.Drawing.Size(80, 23)
        Me.btnBild16.TabIndex = 15
        Me.btnBild16.Text = "Auswählen"
        '
        'btnBild15
        '
        Me.btnBild15.AutoEllipsis = True
        Me.btnBild15.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild15.BackgroundImage = CType(resources.GetObject("btnBild15.BackgroundImage"), System.Drawing.Image)
        Me.btnBild15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild15.FocusVisible = False
        Me.btnBild15.ForeColor = System.Drawing.Color.White
        Me.btnBild15.Location = New System.Drawing.Point(507, 77)
        Me.btnBild15.Name = "btnBild15"
        Me.btnBild15.PressedImage = Nothing
        Me.btnBild15.RolloverImage = Nothing
        Me.btnBild15.SelectedImage = Nothing
        Me.btnBild15.Size = New System.Drawing.Size(78, 23)
        Me.btnBild15.TabIndex = 13
        Me.btnBild15.Text = "Auswählen"
        '
        'btnBild14
        '
        Me.btnBild14.AutoEllipsis = True
        Me.btnBild14.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild14.BackgroundImage = CType(resources.GetObject("btnBild14.BackgroundImage"), System.Drawing.Image)
        Me.btnBild14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild14.FocusVisible = False
        Me.btnBild14.ForeColor = System.Drawing.Color.White
        Me.btnBild14.Location = New System.Drawing.Point(423, 77)
        Me.btnBild14.Name = "btnBild14"
        Me.btnBild14.PressedImage = Nothing
        Me.btnBild14.RolloverImage = Nothing
        Me.btnBild14.SelectedImage = Nothing
        Me.btnBild14.Size = New System.Drawing.Size(78, 23)
        Me.btnBild14.TabIndex = 11
        Me.btnBild14.Text = "Auswählen"
        '
        'btnBild13
        '
        Me.btnBild13.AutoEllipsis = True
        Me.btnBild13.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild13.BackgroundImage = CType(resources.GetObject("btnBild13.BackgroundImage"), System.Drawing.Image)
        Me.btnBild13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild13.FocusVisible = False
        Me.btnBild13.ForeColor = System.Drawing.Color.White
        Me.btnBild13.Location = New System.Drawing.Point(339, 77)
        Me.btnBild13.Name = "btnBild13"
        Me.btnBild13.PressedImage = Nothing
        Me.btnBild13.RolloverImage = Nothing
        Me.btnBild13.SelectedImage = Nothing
        Me.btnBild13.Size = New System.Drawing.Size(78, 23)
        Me.btnBild13.TabIndex = 9
        Me.btnBild13.Text = "Auswählen"
        '
        'btnBild12
        '
        Me.btnBild12.AutoEllipsis = True
        Me.btnBild12.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild12.BackgroundImage = CType(resources.GetObject("btnBild12.BackgroundImage"), System.Drawing.Image)
        Me.btnBild12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild12.FocusVisible = False
        Me.btnBild12.ForeColor = System.Drawing.Color.White
        Me.btnBild12.Location = New System.Drawing.Point(255, 77)
        Me.btnBild12.Name = "btnBild12"
        Me.btnBild12.PressedImage = Nothing
        Me.btnBild12.RolloverImage = Nothing
        Me.btnBild12.SelectedImage = Nothing
        Me.btnBild12.Size = New System.Drawing.Size(78, 23)
        Me.btnBild12.TabIndex = 7
        Me.btnBild12.Text = "Auswählen"
        '
        'btnBild11
        '
        Me.btnBild11.AutoEllipsis = True
        Me.btnBild11.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild11.BackgroundImage = CType(resources.GetObject("btnBild11.BackgroundImage"), System.Drawing.Image)
        Me.btnBild11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild11.FocusVisible = False
        Me.btnBild11.ForeColor = System.Drawing.Color.White
        Me.btnBild11.Location = New System.Drawing.Point(171, 77)
        Me.btnBild11.Name = "btnBild11"
        Me.btnBild11.PressedImage = Nothing
        Me.btnBild11.RolloverImage = Nothing
        Me.btnBild11.SelectedImage = Nothing
        Me.btnBild11.Size = New System.Drawing.Size(78, 23)
        Me.btnBild11.TabIndex = 5
        Me.btnBild11.Text = "Auswählen"
        '
        'btnBild10
        '
        Me.btnBild10.AutoEllipsis = True
        Me.btnBild10.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild10.BackgroundImage = CType(resources.GetObject("btnBild10.BackgroundImage"), System.Drawing.Image)
        Me.btnBild10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild10.FocusVisible = False
        Me.btnBild10.ForeColor = System.Drawing.Color.White
        Me.btnBild10.Location = New System.Drawing.Point(87, 77)
        Me.btnBild10.Name = "btnBild10"
        Me.btnBild10.PressedImage = Nothing
        Me.btnBild10.RolloverImage = Nothing
        Me.btnBild10.SelectedImage = Nothing
        Me.btnBild10.Size = New System.Drawing.Size(78, 23)
        Me.btnBild10.TabIndex = 3
        Me.btnBild10.Text = "Auswählen"
        '
        'picBild9
        '
        Me.picBild9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild9.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild9.Location = New System.Drawing.Point(3, 3)
        Me.picBild9.Name = "picBild9"
        Me.picBild9.Size = New System.Drawing.Size(78, 68)
        Me.picBild9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild9.TabIndex = 0
        Me.picBild9.TabStop = False
        '
        'picBild16
        '
        Me.picBild16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild16.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild16.Location = New System.Drawing.Point(591, 3)
        Me.picBild16.Name = "picBild16"
        Me.picBild16.Size = New System.Drawing.Size(80, 68)
        Me.picBild16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild16.TabIndex = 7
        Me.picBild16.TabStop = False
        '
        'picBild15
        '
        Me.picBild15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild15.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild15.Location = New System.Drawing.Point(507, 3)
        Me.picBild15.Name = "picBild15"
        Me.picBild15.Size = New System.Drawing.Size(78, 68)
        Me.picBild15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild15.TabIndex = 6
        Me.picBild15.TabStop = False
        '
        'picBild14
        '
        Me.picBild14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild14.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild14.Location = New System.Drawing.Point(423, 3)
        Me.picBild14.Name = "picBild14"
        Me.picBild14.Size = New System.Drawing.Size(78, 68)
        Me.picBild14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild14.TabIndex = 5
        Me.picBild14.TabStop = False
        '
        'picBild13
        '
        Me.picBild13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild13.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild13.Location = New System.Drawing.Point(339, 3)
        Me.picBild13.Name = "picBild13"
        Me.picBild13.Size = New System.Drawing.Size(78, 68)
        Me.picBild13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild13.TabIndex = 4
        Me.picBild13.TabStop = False
        '
        'picBild12
        '
        Me.picBild12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild12.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild12.Location = New System.Drawing.Point(255, 3)
        Me.picBild12.Name = "picBild12"
        Me.picBild12.Size = New System.Drawing.Size(78, 68)
        Me.picBild12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild12.TabIndex = 3
        Me.picBild12.TabStop = False
        '
        'picBild11
        '
        Me.picBild11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild11.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild11.Location = New System.Drawing.Point(171, 3)
        Me.picBild11.Name = "picBild11"
        Me.picBild11.Size = New System.Drawing.Size(78, 68)
        Me.picBild11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild11.TabIndex = 2
        Me.picBild11.TabStop = False
        '
        'picBild10
        '
        Me.picBild10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild10.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild10.Location = New System.Drawing.Point(87, 3)
        Me.picBild10.Name = "picBild10"
        Me.picBild10.Size = New System.Drawing.Size(78, 68)
        Me.picBild10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild10.TabIndex = 1
        Me.picBild10.TabStop = False
        '
        'txtBild9
        '
        Me.txtBild9.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild9.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild9.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild9.ForeColor = System.Drawing.Color.White
        Me.txtBild9.Location = New System.Drawing.Point(3, 106)
        Me.txtBild9.Name = "txtBild9"
        Me.txtBild9.Size = New System.Drawing.Size(78, 21)
        Me.txtBild9.TabIndex = 2
        '
        'btnBild9
        '
        Me.btnBild9.AutoEllipsis = True
        Me.btnBild9.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild9.BackgroundImage = CType(resources.GetObject("btnBild9.BackgroundImage"), System.Drawing.Image)
        Me.btnBild9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild9.FocusVisible = False
        Me.btnBild9.ForeColor = System.Drawing.Color.White
        Me.btnBild9.Location = New System.Drawing.Point(3, 77)
        Me.btnBild9.Name = "btnBild9"
        Me.btnBild9.PressedImage = Nothing
        Me.btnBild9.RolloverImage = Nothing
        Me.btnBild9.SelectedImage = Nothing
        Me.btnBild9.Size = New System.Drawing.Size(78, 23)
        Me.btnBild9.TabIndex = 1
        Me.btnBild9.Text = "Auswählen"
        '
        'tlpText
        '
        Me.tlpText.ColumnCount = 2
        Me.tlpText.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpText.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpText.Controls.Add(Me.btnTextLeeren, 1, 0)
        Me.tlpText.Controls.Add(Me.txtText, 0, 1)
        Me.tlpText.Controls.Add(Me.lblText, 0, 0)
        Me.tlpText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpText.Location = New System.Drawing.Point(3, 3)
        Me.tlpText.Name = "tlpText"
        Me.tlpText.RowCount = 2
        Me.tlpText.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpText.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpText.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpText.Size = New System.Drawing.Size(674, 308)
        Me.tlpText.TabIndex = 0
        '
        'btnTextLeeren
        '
        Me.btnTextLeeren.AutoEllipsis = True
        Me.btnTextLeeren.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnTextLeeren.BackgroundImage = CType(resources.GetObject("btnTextLeeren.BackgroundImage"), System.Drawing.Image)
        Me.btnTextLeeren.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTextLeeren.FocusVisible = False
        Me.btnTextLeeren.ForeColor = System.Drawing.Color.White
        Me.btnTextLeeren.Location = New System.Drawing.Point(644, 3)
        Me.btnTextLeeren.Name = "btnTextLeeren"
        Me.btnTextLeeren.PressedImage = Nothing
        Me.btnTextLeeren.RolloverImage = Nothing
        Me.btnTextLeeren.SelectedImage = Nothing
        Me.btnTextLeeren.Size = New System.Drawing.Size(27, 22)
        Me.btnTextLeeren.TabIndex = 1
        Me.btnTextLeeren.Text = "Leeren"
        '
        'txtText
        '
        Me.txtText.AcceptsReturn = True
        Me.txtText.AcceptsTab = True
        Me.txtText.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtText.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.tlpText.SetColumnSpan(Me.txtText, 2)
        Me.txtText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtText.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtText.ForeColor = System.Drawing.Color.White
        Me.txtText.Location = New System.Drawing.Point(3, 31)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtText.Size = New System.Drawing.Size(668, 274)
        Me.txtText.TabIndex = 2
        Me.txtText.WordWrap = False
        '
        'lblText
        '
        Me.lblText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblText.AutoSize = True
        Me.lblText.BackColor = System.Drawing.Color.Transparent
        Me.lblText.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblText.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblText.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblText.Location = New System.Drawing.Point(3, 14)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(95, 14)
        Me.lblText.TabIndex = 0
        Me.lblText.Text = "Zusatztext:"
        Me.lblText.TextKey = "Zusatztext:"
        '
        'tlpBilder1
        '
        Me.tlpBilder1.ColumnCount = 8
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpBilder1.Controls.Add(Me.txtBild8, 7, 3)
        Me.tlpBilder1.Controls.Add(Me.txtBild7, 6, 3)
        Me.tlpBilder1.Controls.Add(Me.txtBild6, 5, 3)
        Me.tlpBilder1.Controls.Add(Me.txtBild5, 4, 3)
        Me.tlpBilder1.Controls.Add(Me.txtBild4, 3, 3)
        Me.tlpBilder1.Controls.Add(Me.txtBild3, 2, 3)
        Me.tlpBilder1.Controls.Add(Me.txtBild2, 1, 3)
        Me.tlpBilder1.Controls.Add(Me.btnBild8, 7, 2)
        Me.tlpBilder1.Controls.Add(Me.btnBild7, 6, 2)
        Me.tlpBilder1.Controls.Add(Me.btnBild6, 5, 2)
        Me.tlpBilder1.Controls.Add(Me.btnBild5, 4, 2)
        Me.tlpBilder1.Controls.Add(Me.btnBild4, 3, 2)
        Me.tlpBilder1.Controls.Add(Me.btnBild3, 2, 2)
        Me.tlpBilder1.Controls.Add(Me.btnBild2, 1, 2)
        Me.tlpBilder1.Controls.Add(Me.lblBilder, 0, 0)
        Me.tlpBilder1.Controls.Add(Me.picBild1, 0, 1)
        Me.tlpBilder1.Controls.Add(Me.picBild8, 7, 1)
        Me.tlpBilder1.Controls.Add(Me.picBild7, 6, 1)
        Me.tlpBilder1.Controls.Add(Me.picBild6, 5, 1)
        Me.tlpBilder1.Controls.Add(Me.picBild5, 4, 1)
        Me.tlpBilder1.Controls.Add(Me.picBild4, 3, 1)
        Me.tlpBilder1.Controls.Add(Me.picBild3, 2, 1)
        Me.tlpBilder1.Controls.Add(Me.picBild2, 1, 1)
        Me.tlpBilder1.Controls.Add(Me.txtBild1, 0, 3)
        Me.tlpBilder1.Controls.Add(Me.btnBild1, 0, 2)
        Me.tlpBilder1.Location = New System.Drawing.Point(3, 317)
        Me.tlpBilder1.Name = "tlpBilder1"
        Me.tlpBilder1.RowCount = 4
        Me.tlpBilder1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBilder1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBilder1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBilder1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBilder1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBilder1.Size = New System.Drawing.Size(674, 145)
        Me.tlpBilder1.TabIndex = 1
        '
        'txtBild8
        '
        Me.txtBild8.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild8.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild8.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild8.ForeColor = System.Drawing.Color.White
        Me.txtBild8.Location = New System.Drawing.Point(591, 121)
        Me.txtBild8.Name = "txtBild8"
        Me.txtBild8.Size = New System.Drawing.Size(80, 21)
        Me.txtBild8.TabIndex = 16
        '
        'txtBild7
        '
        Me.txtBild7.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild7.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild7.ForeColor = System.Drawing.Color.White
        Me.txtBild7.Location = New System.Drawing.Point(507, 121)
        Me.txtBild7.Name = "txtBild7"
        Me.txtBild7.Size = New System.Drawing.Size(78, 21)
        Me.txtBild7.TabIndex = 14
        '
        'txtBild6
        '
        Me.txtBild6.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild6.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild6.ForeColor = System.Drawing.Color.White
        Me.txtBild6.Location = New System.Drawing.Point(423, 121)
        Me.txtBild6.Name = "txtBild6"
        Me.txtBild6.Size = New System.Drawing.Size(78, 21)
        Me.txtBild6.TabIndex = 12
        '
        'txtBild5
        '
        Me.txtBild5.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild5.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild5.ForeColor = System.Drawing.Color.White
        Me.txtBild5.Location = New System.Drawing.Point(339, 121)
        Me.txtBild5.Name = "txtBild5"
        Me.txtBild5.Size = New System.Drawing.Size(78, 21)
        Me.txtBild5.TabIndex = 10
        '
        'txtBild4
        '
        Me.txtBild4.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild4.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild4.ForeColor = System.Drawing.Color.White
        Me.txtBild4.Location = New System.Drawing.Point(255, 121)
        Me.txtBild4.Name = "txtBild4"
        Me.txtBild4.Size = New System.Drawing.Size(78, 21)
        Me.txtBild4.TabIndex = 8
        '
        'txtBild3
        '
        Me.txtBild3.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild3.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild3.ForeColor = System.Drawing.Color.White
        Me.txtBild3.Location = New System.Drawing.Point(171, 121)
        Me.txtBild3.Name = "txtBild3"
        Me.txtBild3.Size = New System.Drawing.Size(78, 21)
        Me.txtBild3.TabIndex = 6
        '
        'txtBild2
        '
        Me.txtBild2.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild2.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild2.ForeColor = System.Drawing.Color.White
        Me.txtBild2.Location = New System.Drawing.Point(87, 121)
        Me.txtBild2.Name = "txtBild2"
        Me.txtBild2.Size = New System.Drawing.Size(78, 21)
        Me.txtBild2.TabIndex = 4
        '
        'btnBild8
        '
        Me.btnBild8.AutoEllipsis = True
        Me.btnBild8.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild8.BackgroundImage = CType(resources.GetObject("btnBild8.BackgroundImage"), System.Drawing.Image)
        Me.btnBild8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild8.FocusVisible = False
        Me.btnBild8.ForeColor = System.Drawing.Color.White
        Me.btnBild8.Location = New System.Drawing.Point(591, 92)
        Me.btnBild8.Name = "btnBild8"
        Me.btnBild8.PressedImage = Nothing
        Me.btnBild8.RolloverImage = Nothing
        Me.btnBild8.SelectedImage = Nothing
        Me.btnBild8.Size = New System.Drawing.Size(80, 23)
        Me.btnBild8.TabIndex = 15
        Me.btnBild8.Text = "Auswählen"
        '
        'btnBild7
        '
        Me.btnBild7.AutoEllipsis = True
        Me.btnBild7.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild7.BackgroundImage = CType(resources.GetObject("btnBild7.BackgroundImage"), System.Drawing.Image)
        Me.btnBild7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild7.FocusVisible = False
        Me.btnBild7.ForeColor = System.Drawing.Color.White
        Me.btnBild7.Location = New System.Drawing.Point(507, 92)
        Me.btnBild7.Name = "btnBild7"
        Me.btnBild7.PressedImage = Nothing
        Me.btnBild7.RolloverImage = Nothing
        Me.btnBild7.SelectedImage = Nothing
        Me.btnBild7.Size = New System.Drawing.Size(78, 23)
        Me.btnBild7.TabIndex = 13
        Me.btnBild7.Text = "Auswählen"
        '
        'btnBild6
        '
        Me.btnBild6.AutoEllipsis = True
        Me.btnBild6.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild6.BackgroundImage = CType(resources.GetObject("btnBild6.BackgroundImage"), System.Drawing.Image)
        Me.btnBild6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild6.FocusVisible = False
        Me.btnBild6.ForeColor = System.Drawing.Color.White
        Me.btnBild6.Location = New System.Drawing.Point(423, 92)
        Me.btnBild6.Name = "btnBild6"
        Me.btnBild6.PressedImage = Nothing
        Me.btnBild6.RolloverImage = Nothing
        Me.btnBild6.SelectedImage = Nothing
        Me.btnBild6.Size = New System.Drawing.Size(78, 23)
        Me.btnBild6.TabIndex = 11
        Me.btnBild6.Text = "Auswählen"
        '
        'btnBild5
        '
        Me.btnBild5.AutoEllipsis = True
        Me.btnBild5.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild5.BackgroundImage = CType(resources.GetObject("btnBild5.BackgroundImage"), System.Drawing.Image)
        Me.btnBild5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild5.FocusVisible = False
        Me.btnBild5.ForeColor = System.Drawing.Color.White
        Me.btnBild5.Location = New System.Drawing.Point(339, 92)
        Me.btnBild5.Name = "btnBild5"
        Me.btnBild5.PressedImage = Nothing
        Me.btnBild5.RolloverImage = Nothing
        Me.btnBild5.SelectedImage = Nothing
        Me.btnBild5.Size = New System.Drawing.Size(78, 23)
        Me.btnBild5.TabIndex = 9
        Me.btnBild5.Text = "Auswählen"
        '
        'btnBild4
        '
        Me.btnBild4.AutoEllipsis = True
        Me.btnBild4.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild4.BackgroundImage = CType(resources.GetObject("btnBild4.BackgroundImage"), System.Drawing.Image)
        Me.btnBild4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild4.FocusVisible = False
        Me.btnBild4.ForeColor = System.Drawing.Color.White
        Me.btnBild4.Location = New System.Drawing.Point(255, 92)
        Me.btnBild4.Name = "btnBild4"
        Me.btnBild4.PressedImage = Nothing
        Me.btnBild4.RolloverImage = Nothing
        Me.btnBild4.SelectedImage = Nothing
        Me.btnBild4.Size = New System.Drawing.Size(78, 23)
        Me.btnBild4.TabIndex = 7
        Me.btnBild4.Text = "Auswählen"
        '
        'btnBild3
        '
        Me.btnBild3.AutoEllipsis = True
        Me.btnBild3.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild3.BackgroundImage = CType(resources.GetObject("btnBild3.BackgroundImage"), System.Drawing.Image)
        Me.btnBild3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild3.FocusVisible = False
        Me.btnBild3.ForeColor = System.Drawing.Color.White
        Me.btnBild3.Location = New System.Drawing.Point(171, 92)
        Me.btnBild3.Name = "btnBild3"
        Me.btnBild3.PressedImage = Nothing
        Me.btnBild3.RolloverImage = Nothing
        Me.btnBild3.SelectedImage = Nothing
        Me.btnBild3.Size = New System.Drawing.Size(78, 23)
        Me.btnBild3.TabIndex = 5
        Me.btnBild3.Text = "Auswählen"
        '
        'btnBild2
        '
        Me.btnBild2.AutoEllipsis = True
        Me.btnBild2.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild2.BackgroundImage = CType(resources.GetObject("btnBild2.BackgroundImage"), System.Drawing.Image)
        Me.btnBild2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild2.FocusVisible = False
        Me.btnBild2.ForeColor = System.Drawing.Color.White
        Me.btnBild2.Location = New System.Drawing.Point(87, 92)
        Me.btnBild2.Name = "btnBild2"
        Me.btnBild2.PressedImage = Nothing
        Me.btnBild2.RolloverImage = Nothing
        Me.btnBild2.SelectedImage = Nothing
        Me.btnBild2.Size = New System.Drawing.Size(78, 23)
        Me.btnBild2.TabIndex = 3
        Me.btnBild2.Text = "Auswählen"
        '
        'lblBilder
        '
        Me.lblBilder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBilder.AutoSize = True
        Me.lblBilder.BackColor = System.Drawing.Color.Transparent
        Me.tlpBilder1.SetColumnSpan(Me.lblBilder, 8)
        Me.lblBilder.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblBilder.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblBilder.ForeColor = System.Drawing.Color.FromArgb(71, 71, 71)
        Me.lblBilder.Location = New System.Drawing.Point(3, 0)
        Me.lblBilder.Name = "lblBilder"
        Me.lblBilder.Size = New System.Drawing.Size(105, 14)
        Me.lblBilder.TabIndex = 0
        Me.lblBilder.Text = "Zusatzbilder:"
        Me.lblBilder.TextKey = "Zusatzbilder:"
        '
        'picBild1
        '
        Me.picBild1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild1.Location = New System.Drawing.Point(3, 17)
        Me.picBild1.Name = "picBild1"
        Me.picBild1.Size = New System.Drawing.Size(78, 69)
        Me.picBild1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild1.TabIndex = 0
        Me.picBild1.TabStop = False
        '
        'picBild8
        '
        Me.picBild8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild8.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild8.Location = New System.Drawing.Point(591, 17)
        Me.picBild8.Name = "picBild8"
        Me.picBild8.Size = New System.Drawing.Size(80, 69)
        Me.picBild8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild8.TabIndex = 7
        Me.picBild8.TabStop = False
        '
        'picBild7
        '
        Me.picBild7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild7.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild7.Location = New System.Drawing.Point(507, 17)
        Me.picBild7.Name = "picBild7"
        Me.picBild7.Size = New System.Drawing.Size(78, 69)
        Me.picBild7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild7.TabIndex = 6
        Me.picBild7.TabStop = False
        '
        'picBild6
        '
        Me.picBild6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild6.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild6.Location = New System.Drawing.Point(423, 17)
        Me.picBild6.Name = "picBild6"
        Me.picBild6.Size = New System.Drawing.Size(78, 69)
        Me.picBild6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild6.TabIndex = 5
        Me.picBild6.TabStop = False
        '
        'picBild5
        '
        Me.picBild5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild5.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild5.Location = New System.Drawing.Point(339, 17)
        Me.picBild5.Name = "picBild5"
        Me.picBild5.Size = New System.Drawing.Size(78, 69)
        Me.picBild5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild5.TabIndex = 4
        Me.picBild5.TabStop = False
        '
        'picBild4
        '
        Me.picBild4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild4.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild4.Location = New System.Drawing.Point(255, 17)
        Me.picBild4.Name = "picBild4"
        Me.picBild4.Size = New System.Drawing.Size(78, 69)
        Me.picBild4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild4.TabIndex = 3
        Me.picBild4.TabStop = False
        '
        'picBild3
        '
        Me.picBild3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild3.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild3.Location = New System.Drawing.Point(171, 17)
        Me.picBild3.Name = "picBild3"
        Me.picBild3.Size = New System.Drawing.Size(78, 69)
        Me.picBild3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild3.TabIndex = 2
        Me.picBild3.TabStop = False
        '
        'picBild2
        '
        Me.picBild2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBild2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBild2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBild2.Location = New System.Drawing.Point(87, 17)
        Me.picBild2.Name = "picBild2"
        Me.picBild2.Size = New System.Drawing.Size(78, 69)
        Me.picBild2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBild2.TabIndex = 1
        Me.picBild2.TabStop = False
        '
        'txtBild1
        '
        Me.txtBild1.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild1.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.txtBild1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBild1.ForeColor = System.Drawing.Color.White
        Me.txtBild1.Location = New System.Drawing.Point(3, 121)
        Me.txtBild1.Name = "txtBild1"
        Me.txtBild1.Size = New System.Drawing.Size(78, 21)
        Me.txtBild1.TabIndex = 2
        '
        'btnBild1
        '
        Me.btnBild1.AutoEllipsis = True
        Me.btnBild1.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnBild1.BackgroundImage = CType(resources.GetObject("btnBild1.BackgroundImage"), System.Drawing.Image)
        Me.btnBild1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBild1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBild1.FocusVisible = False
        Me.btnBild1.ForeColor = System.Drawing.Color.White
        Me.btnBild1.Location = New System.Drawing.Point(3, 92)
        Me.btnBild1.Name = "btnBild1"
        Me.btnBild1.PressedImage = Nothing
        Me.btnBild1.RolloverImage = Nothing
        Me.btnBild1.SelectedImage = Nothing
        Me.btnBild1.Size = New System.Drawing.Size(78, 23)
        Me.btnBild1.TabIndex = 1
        Me.btnBild1.Text = "Auswählen"
        '
        'btnStandard
        '
        Me.btnStandard.AutoEllipsis = True
        Me.btnStandard.BackColor = System.Drawing.Color.FromArgb(84, 119, 175)
        Me.btnStandard.BackgroundImage = CType(resources.GetObject("btnStandard.BackgroundImage"), System.Drawing.Image)
        Me.btnStandard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStandard.FocusVisible = False
        Me.btnStandard.ForeColor = System.Drawing.Color.White
        Me.btnStandard.Location = New System.Drawing.Point(12, 647)
        Me.btnStandard.Name = "btnStandard"
        Me.btnStandard.PressedImage = Nothing
        Me.btnStandard.RolloverImage = Nothing
        Me.btnStandard.SelectedImage = Nothing
        Me.btnStandard.Size = New System.Drawing.Size(101, 24)
        Me.btnStandard.TabIndex = 6
        Me.btnStandard.Text = "Standard"
        '
        'FrmAusdruckErweiterung
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 687)
        Me.Controls.Add(Me.btnStandard)
        Me.Controls.Add(Me.tlpHaupt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MinimumSize = New System.Drawing.Size(700, 400)
        Me.Name = "FrmAusdruckErweiterung"
        Me.Controls.SetChildIndex(Me.btnAbbrechen, 0)
        Me.Controls.SetChildIndex(Me.btnAnwenden, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.tlpHaupt, 0)
        Me.Controls.SetChildIndex(Me.btnStandard, 0)
        Me.tlpHaupt.ResumeLayout(False)
        Me.tlpBilder2.ResumeLayout(False)
        Me.tlpBilder2.PerformLayout()
        CType(Me.picBild9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpText.ResumeLayout(False)
        Me.tlpText.PerformLayout()
        Me.tlpBilder1.ResumeLayout(False)
        Me.tlpBilder1.PerformLayout()
        CType(Me.picBild1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBild2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
