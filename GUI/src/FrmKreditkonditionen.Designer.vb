Imports Galnelio
Imports Galnelio.Practices

Partial Class FrmKreditkonditionen
    Inherits Galnelio.Practices.FrmBase

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKreditkonditionen))
        Me.RtbBemerkung = New Galnelio.Controls.RichTextBox()
        Me.ChkTilgungszuschuss = New System.Windows.Forms.CheckBox()
        Me.CmbLaufzeit = New Galnelio.Controls.ComboBox()
        Me.LblBank = New Galnelio.Controls.LabelLanguage()
        Me.LblZinsEinheit = New Galnelio.Controls.LabelLanguage()
        Me.LblLaufzeit = New Galnelio.Controls.LabelLanguage()
        Me.LblTilgungsfrei = New Galnelio.Controls.LabelLanguage()
        Me.CmbTilgungsfrei = New Galnelio.Controls.ComboBox()
        Me.LblTilgungszuschuss = New Galnelio.Controls.LabelLanguage()
        Me.NumTilgungszuschuss = New Galnelio.Controls.NumericUpDown()
        Me.LblTilgungszuschussEinheit = New Galnelio.Controls.LabelLanguage()
        Me.LblBemerkung = New Galnelio.Controls.LabelLanguage()
        Me.PanelKredite = New System.Windows.Forms.Panel()
        Me.LblSpalte5 = New Galnelio.Controls.LabelLanguage()
        Me.LblSpalte4 = New Galnelio.Controls.LabelLanguage()
        Me.LblSpalte3 = New Galnelio.Controls.LabelLanguage()
        Me.LblSpalte2 = New Galnelio.Controls.LabelLanguage()
        Me.LblSpalte1 = New Galnelio.Controls.LabelLanguage()
        Me.LblKredite = New Galnelio.Controls.LabelLanguage()
        Me.LblZinssatz = New Galnelio.Controls.LabelLanguage()
        Me.NumZinssatz = New Galnelio.Controls.NumericUpDown()
        Me.BtnNeu = New Galnelio.Controls.ButtonLanguage()
        Me.BtnBearbeiten = New Galnelio.Controls.ButtonLanguage()
        Me.BtnLoeschen = New Galnelio.Controls.ButtonLanguage()
        Me.CmbBank = New Galnelio.Controls.ComboBox()
        Me.BtnInfo = New Galnelio.Controls.ButtonLanguage()
        Me.TxtInfo = New Galnelio.Controls.TextBoxMaskedLanguage()
        CType(Me.NumTilgungszuschuss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumZinssatz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSpeichern
        '
        Me.BtnSpeichern.BackgroundImage = CType(resources.GetObject("BtnSpeichern.BackgroundImage"), System.Drawing.Image)
        Me.BtnSpeichern.Location = New System.Drawing.Point(461, 496)
        Me.BtnSpeichern.Size = New System.Drawing.Size(96, 20)
        Me.BtnSpeichern.TabIndex = 25
        '
        'BtnUebernehmen
        '
        Me.BtnUebernehmen.BackgroundImage = CType(resources.GetObject("BtnUebernehmen.BackgroundImage"), System.Drawing.Image)
        Me.BtnUebernehmen.Location = New System.Drawing.Point(563, 496)
        Me.BtnUebernehmen.Size = New System.Drawing.Size(105, 20)
        Me.BtnUebernehmen.TabIndex = 26
        Me.BtnUebernehmen.Text = ""
        '
        'BtnAbbrechen
        '
        Me.BtnAbbrechen.BackgroundImage = CType(resources.GetObject("BtnAbbrechen.BackgroundImage"), System.Drawing.Image)
        Me.BtnAbbrechen.Location = New System.Drawing.Point(674, 496)
        Me.BtnAbbrechen.Size = New System.Drawing.Size(93, 20)
        Me.BtnAbbrechen.TabIndex = 27
        '
        'RtbBemerkung
        '
        Me.RtbBemerkung.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RtbBemerkung.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RtbBemerkung.ForeColor = System.Drawing.Color.Black
        Me.RtbBemerkung.Location = New System.Drawing.Point(205, 175)
        Me.RtbBemerkung.Name = "RtbBemerkung"
        Me.RtbBemerkung.Size = New System.Drawing.Size(558, 153)
        Me.RtbBemerkung.TabIndex = 20
        Me.RtbBemerkung.Text = ""
        '
        'ChkTilgungszuschuss
        '
        Me.ChkTilgungszuschuss.AutoSize = True
        Me.ChkTilgungszuschuss.Location = New System.Drawing.Point(8, 148)
        Me.ChkTilgungszuschuss.Name = "ChkTilgungszuschuss"
        Me.ChkTilgungszuschuss.Size = New System.Drawing.Size(15, 14)
        Me.ChkTilgungszuschuss.TabIndex = 14
        Me.ChkTilgungszuschuss.UseVisualStyleBackColor = True
        '
        'CmbLaufzeit
        '
        Me.CmbLaufzeit.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CmbLaufzeit.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CmbLaufzeit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLaufzeit.DropDownWidth = 200
        Me.CmbLaufzeit.ForeColor = System.Drawing.Color.Black
        Me.CmbLaufzeit.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""})
        Me.CmbLaufzeit.Location = New System.Drawing.Point(205, 89)
        Me.CmbLaufzeit.Name = "CmbLaufzeit"
        Me.CmbLaufzeit.Size = New System.Drawing.Size(317, 23)
        Me.CmbLaufzeit.TabIndex = 11
        '
        'LblBank
        '
        Me.LblBank.BackColor = System.Drawing.Color.Transparent
        Me.LblBank.Location = New System.Drawing.Point(5, 31)
        Me.LblBank.Name = "LblBank"
        Me.LblBank.Size = New System.Drawing.Size(190, 23)
        Me.LblBank.TabIndex = 6
        Me.LblBank.Text = ""
        Me.LblBank.TextKey = ""
        '
        'LblZinsEinheit
        '
        Me.LblZinsEinheit.BackColor = System.Drawing.Color.Transparent
        Me.LblZinsEinheit.ForeColor = System.Drawing.Color.Black
        Me.LblZinsEinheit.Location = New System.Drawing.Point(411, 60)
        Me.LblZinsEinheit.Name = "LblZinsEinheit"
        Me.LblZinsEinheit.Size = New System.Drawing.Size(120, 23)
        Me.LblZinsEinheit.TabIndex = 181
        Me.LblZinsEinheit.Text = ""
        Me.LblZinsEinheit.TextKey = ""
        '
        'LblLaufzeit
        '
        Me.LblLaufzeit.BackColor = System.Drawing.Color.Transparent
        Me.LblLaufzeit.ForeColor = System.Drawing.Color.Black
        Me.LblLaufzeit.Location = New System.Drawing.Point(5, 88)
        Me.LblLaufzeit.Name = "LblLaufzeit"
        Me.LblLaufzeit.Size = New System.Drawing.Size(190, 23)
        Me.LblLaufzeit.TabIndex = 10
        Me.LblLaufzeit.Text = ""
        Me.LblLaufzeit.TextKey = ""
        '
        'LblTilgungsfrei
        '
        Me.LblTilgungsfrei.BackColor = System.Drawing.Color.Transparent
        Me.LblTilgungsfrei.ForeColor = System.Drawing.Color.Black
        Me.LblTilgungsfrei.Location = New System.Drawing.Point(5, 117)
        Me.LblTilgungsfrei.Name = "LblTilgungsfrei"
        Me.LblTilgungsfrei.Size = New System.Drawing.Size(190, 23)
        Me.LblTilgungsfrei.TabIndex = 12
        Me.LblTilgungsfrei.Text = ""
        Me.LblTilgungsfrei.TextKey = ""
        '
        'CmbTilgungsfrei
        '
        Me.CmbTilgungsfrei.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CmbTilgungsfrei.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CmbTilgungsfrei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTilgungsfrei.DropDownWidth = 200
        Me.CmbTilgungsfrei.ForeColor = System.Drawing.Color.Black
        Me.CmbTilgungsfrei.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""})
        Me.CmbTilgungsfrei.Location = New System.Drawing.Point(205, 118)
        Me.CmbTilgungsfrei.Name = "CmbTilgungsfrei"
        Me.CmbTilgungsfrei.Size = New System.Drawing.Size(317, 23)
        Me.CmbTilgungsfrei.TabIndex = 13
        '
        'LblTilgungszuschuss
        '
        Me.LblTilgungszuschuss.BackColor = System.Drawing.Color.Transparent
        Me.LblTilgungszuschuss.ForeColor = System.Drawing.Color.Black
        Me.LblTilgungszuschuss.Location = New System.Drawing.Point(29, 143)
        Me.LblTilgungszuschuss.Name = "LblTilgungszuschuss"
        Me.LblTilgungszuschuss.Size = New System.Drawing.Size(170, 23)
        Me.LblTilgungszuschuss.TabIndex = 15
        Me.LblTilgungszuschuss.Text = ""
        Me.LblTilgungszuschuss.TextKey = ""
        '
        'NumTilgungszuschuss
        '
        Me.NumTilgungszuschuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NumTilgungszuschuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NumTilgungszuschuss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumTilgungszuschuss.DecimalPlaces = 2
        Me.NumTilgungszuschuss.Enabled = False
        Me.NumTilgungszuschuss.ForeColor = System.Drawing.Color.Black
        Me.NumTilgungszuschuss.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumTilgungszuschuss.Location = New System.Drawing.Point(205, 146)
        Me.NumTilgungszuschuss.Name = "NumTilgungszuschuss"
        Me.NumTilgungszuschuss.Size = New System.Drawing.Size(199, 21)
        Me.NumTilgungszuschuss.TabIndex = 16
        Me.NumTilgungszuschuss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblTilgungszuschussEinheit
        '
        Me.LblTilgungszuschussEinheit.BackColor = System.Drawing.Color.Transparent
        Me.LblTilgungszuschussEinheit.ForeColor = System.Drawing.Color.Black
        Me.LblTilgungszuschussEinheit.Location = New System.Drawing.Point(412, 145)
        Me.LblTilgungszuschussEinheit.Name = "LblTilgungszuschussEinheit"
        Me.LblTilgungszuschussEinheit.Size = New System.Drawing.Size(91, 23)
        Me.LblTilgungszuschussEinheit.TabIndex = 17
        Me.LblTilgungszuschussEinheit.Text = ""
        Me.LblTilgungszuschussEinheit.TextKey = ""
        '
        'LblBemerkung
        '
        Me.LblBemerkung.BackColor = System.Drawing.Color.Transparent
        Me.LblBemerkung.ForeColor = System.Drawing.Color.Black
        Me.LblBemerkung.Location = New System.Drawing.Point(5, 174)
        Me.LblBemerkung.Name = "LblBemerkung"
        Me.LblBemerkung.Size = New System.Drawing.Size(120, 23)
        Me.LblBemerkung.TabIndex = 188
        Me.LblBemerkung.Text = ""
        Me.LblBemerkung.TextKey = ""
        '
        'PanelKredite
        '
        Me.PanelKredite.AutoScroll = True
        Me.PanelKredite.Location = New System.Drawing.Point(5, 358)
        Me.PanelKredite.Name = "PanelKredite"
        Me.PanelKredite.Size = New System.Drawing.Size(758, 132)
        Me.PanelKredite.TabIndex = 21
        '
        'LblSpalte5
        '
        Me.LblSpalte5.BackColor = System.Drawing.Color.Transparent
        Me.LblSpalte5.ForeColor = System.Drawing.Color.Black
        Me.LblSpalte5.Location = New System.Drawing.Point(545, 333)
        Me.LblSpalte5.Name = "LblSpalte5"
        Me.LblSpalte5.Size = New System.Drawing.Size(104, 23)
        Me.LblSpalte5.TabIndex = 202
        Me.LblSpalte5.Text = ""
        Me.LblSpalte5.TextKey = ""
        '
        'LblSpalte4
        '
        Me.LblSpalte4.BackColor = System.Drawing.Color.Transparent
        Me.LblSpalte4.ForeColor = System.Drawing.Color.Black
        Me.LblSpalte4.Location = New System.Drawing.Point(399, 333)
        Me.LblSpalte4.Name = "LblSpalte4"
        Me.LblSpalte4.Size = New System.Drawing.Size(104, 23)
        Me.LblSpalte4.TabIndex = 199
        Me.LblSpalte4.Text = ""
        Me.LblSpalte4.TextKey = ""
        '
        'LblSpalte3
        '
        Me.LblSpalte3.BackColor = System.Drawing.Color.Transparent
        Me.LblSpalte3.ForeColor = System.Drawing.Color.Black
        Me.LblSpalte3.Location = New System.Drawing.Point(257, 332)
        Me.LblSpalte3.Name = "LblSpalte3"
        Me.LblSpalte3.Size = New System.Drawing.Size(144, 23)
        Me.LblSpalte3.TabIndex = 196
        Me.LblSpalte3.Text = ""
        Me.LblSpalte3.TextKey = ""
        '
        'LblSpalte2
        '
        Me.LblSpalte2.BackColor = System.Drawing.Color.Transparent
        Me.LblSpalte2.ForeColor = System.Drawing.Color.Black
        Me.LblSpalte2.Location = New System.Drawing.Point(120, 334)
        Me.LblSpalte2.Name = "LblSpalte2"
        Me.LblSpalte2.Size = New System.Drawing.Size(75, 23)
        Me.LblSpalte2.TabIndex = 193
        Me.LblSpalte2.Text = ""
        Me.LblSpalte2.TextKey = ""
        '
        'LblSpalte1
        '
        Me.LblSpalte1.BackColor = System.Drawing.Color.Transparent
        Me.LblSpalte1.ForeColor = System.Drawing.Color.Black
        Me.LblSpalte1.Location = New System.Drawing.Point(6, 333)
        Me.LblSpalte1.Name = "LblSpalte1"
        Me.LblSpalte1.Size = New System.Drawing.Size(75, 23)
        Me.LblSpalte1.TabIndex = 191
        Me.LblSpalte1.Text = ""
        Me.LblSpalte1.TextKey = ""
        '
        'LblKredite
        '
        Me.LblKredite.BackColor = System.Drawing.Color.Transparent
        Me.LblKredite.ForeColor = System.Drawing.Color.Black
        Me.LblKredite.Location = New System.Drawing.Point(6, 305)
        Me.LblKredite.Name = "LblKredite"
        Me.LblKredite.Size = New System.Drawing.Size(120, 23)
        Me.LblKredite.TabIndex = 190
        Me.LblKredite.Text = ""
        Me.LblKredite.TextKey = ""
        '
        'LblZinssatz
        '
        Me.LblZinssatz.BackColor = System.Drawing.Color.Transparent
        Me.LblZinssatz.ForeColor = System.Drawing.Color.Black
        Me.LblZinssatz.Location = New System.Drawing.Point(5, 60)
        Me.LblZinssatz.Name = "LblZinssatz"
        Me.LblZinssatz.Size = New System.Drawing.Size(190, 23)
        Me.LblZinssatz.TabIndex = 8
        Me.LblZinssatz.Text = ""
        Me.LblZinssatz.TextKey = ""
        '
        'NumZinssatz
        '
        Me.NumZinssatz.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NumZinssatz.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NumZinssatz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumZinssatz.DecimalPlaces = 2
        Me.NumZinssatz.ForeColor = System.Drawing.Color.Black
        Me.NumZinssatz.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumZinssatz.Location = New System.Drawing.Point(205, 61)
        Me.NumZinssatz.Name = "NumZinssatz"
        Me.NumZinssatz.Size = New System.Drawing.Size(199, 21)
        Me.NumZinssatz.TabIndex = 9
        Me.NumZinssatz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnNeu
        '
        Me.BtnNeu.AllowDrop = True
        Me.BtnNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnNeu.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.BtnNeu.BackgroundImage = CType(resources.GetObject("BtnNeu.BackgroundImage"), System.Drawing.Image)
        Me.BtnNeu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnNeu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnNeu.Location = New System.Drawing.Point(5, 496)
        Me.BtnNeu.Name = "BtnNeu"
        Me.BtnNeu.Size = New System.Drawing.Size(121, 20)
        Me.BtnNeu.TabIndex = 22
        Me.BtnNeu.Text = ""
        Me.BtnNeu.TextKey = Nothing
        '
        'BtnBearbeiten
        '
        Me.BtnBearbeiten.AllowDrop = True
        Me.BtnBearbeiten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnBearbeiten.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.BtnBearbeiten.BackgroundImage = CType(resources.GetObject("BtnBearbeiten.BackgroundImage"), System.Drawing.Image)
        Me.BtnBearbeiten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBearbeiten.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnBearbeiten.Location = New System.Drawing.Point(132, 496)
        Me.BtnBearbeiten.Name = "BtnBearbeiten"
        Me.BtnBearbeiten.Size = New System.Drawing.Size(121, 20)
        Me.BtnBearbeiten.TabIndex = 23
        Me.BtnBearbeiten.Text = ""
        Me.BtnBearbeiten.TextKey = Nothing
        '
        'BtnLoeschen
        '
        Me.BtnLoeschen.AllowDrop = True
        Me.BtnLoeschen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnLoeschen.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.BtnLoeschen.BackgroundImage = CType(resources.GetObject("BtnLoeschen.BackgroundImage"), System.Drawing.Image)
        Me.BtnLoeschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnLoeschen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnLoeschen.Location = New System.Drawing.Point(260, 496)
        Me.BtnLoeschen.Name = "BtnLoeschen"
        Me.BtnLoeschen.Size = New System.Drawing.Size(121, 20)
        Me.BtnLoeschen.TabIndex = 24
        Me.BtnLoeschen.Text = ""
        Me.BtnLoeschen.TextKey = Nothing
        '
        'CmbBank
        '
        Me.CmbBank.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CmbBank.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.CmbBank.DropDownWidth = 200
        Me.CmbBank.ForeColor = System.Drawing.Color.Black
        Me.CmbBank.Items.AddRange(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""})
        Me.CmbBank.Location = New System.Drawing.Point(205, 32)
        Me.CmbBank.Name = "CmbBank"
        Me.CmbBank.Size = New System.Drawing.Size(317, 23)
        Me.CmbBank.TabIndex = 7
        '
        'BtnInfo
        '
        Me.BtnInfo.AllowDrop = True
        Me.BtnInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.BtnInfo.BackgroundImage = CType(resources.GetObject("BtnInfo.BackgroundImage"), System.Drawing.Image)
        Me.BtnInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnInfo.Location = New System.Drawing.Point(501, 146)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.Size = New System.Drawing.Size(21, 23)
        Me.BtnInfo.TabIndex = 18
        Me.BtnInfo.Text = ""
        Me.BtnInfo.TextKey = Nothing
        '
        'TxtInfo
        '
        Me.TxtInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtInfo.ForeColor = System.Drawing.Color.Black
        Me.TxtInfo.FormatProvider = System.Globalization.CultureInfo.CurrentCulture
        Me.TxtInfo.Location = New System.Drawing.Point(528, 33)
        Me.TxtInfo.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtInfo.Multiline = True
        Me.TxtInfo.Name = "TxtInfo"
        Me.TxtInfo.ReadOnly = True
        Me.TxtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtInfo.Size = New System.Drawing.Size(235, 136)
        Me.TxtInfo.TabIndex = 19
        Me.TxtInfo.Text = ""
        Me.TxtInfo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtInfo.WordWrap = False
        '
        'FrmKreditkonditionen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(777, 526)
        Me.Controls.Add(Me.TxtInfo)
        Me.Controls.Add(Me.BtnInfo)
        Me.Controls.Add(Me.LblSpalte1)
        Me.Controls.Add(Me.LblSpalte2)
        Me.Controls.Add(Me.LblSpalte3)
        Me.Controls.Add(Me.LblSpalte5)
        Me.Controls.Add(Me.CmbBank)
        Me.Controls.Add(Me.LblSpalte4)
        Me.Controls.Add(Me.BtnLoeschen)
        Me.Controls.Add(Me.BtnBearbeiten)
        Me.Controls.Add(Me.BtnNeu)
        Me.Controls.Add(Me.NumZinssatz)
        Me.Controls.Add(Me.LblZinssatz)
        Me.Controls.Add(Me.LblKredite)
        Me.Controls.Add(Me.PanelKredite)
        Me.Controls.Add(Me.LblBemerkung)
        Me.Controls.Add(Me.LblTilgungszuschussEinheit)
        Me.Controls.Add(Me.NumTilgungszuschuss)
        Me.Controls.Add(Me.LblTilgungszuschuss)
        Me.Controls.Add(Me.CmbTilgungsfrei)
        Me.Controls.Add(Me.LblTilgungsfrei)
        Me.Controls.Add(Me.LblLaufzeit)
        Me.Controls.Add(Me.LblZinsEinheit)
        Me.Controls.Add(Me.LblBank)
        Me.Controls.Add(Me.CmbLaufzeit)
        Me.Controls.Add(Me.ChkTilgungszuschuss)
        Me.Controls.Add(Me.RtbBemerkung)
        Me.Name = "FrmKreditkonditionen"
        Me.RememberPosition = True
        Me.RememberSize = True
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.BtnAbbrechen, 0)
        Me.Controls.SetChildIndex(Me.BtnSpeichern, 0)
        Me.Controls.SetChildIndex(Me.BtnUebernehmen, 0)
        Me.Controls.SetChildIndex(Me.RtbBemerkung, 0)
        Me.Controls.SetChildIndex(Me.ChkTilgungszuschuss, 0)
        Me.Controls.SetChildIndex(Me.CmbLaufzeit, 0)
        Me.Controls.SetChildIndex(Me.LblBank, 0)
        Me.Controls.SetChildIndex(Me.LblZinsEinheit, 0)
        Me.Controls.SetChildIndex(Me.LblLaufzeit, 0)
        Me.Controls.SetChildIndex(Me.LblTilgungsfrei, 0)
        Me.Controls.SetChildIndex(Me.CmbTilgungsfrei, 0)
        Me.Controls.SetChildIndex(Me.LblTilgungszuschuss, 0)
        Me.Controls.SetChildIndex(Me.NumTilgungszuschuss, 0)
        Me.Controls.SetChildIndex(Me.LblTilgungszuschussEinheit, 0)
        Me.Controls.SetChildIndex(Me.LblBemerkung, 0)
        Me.Controls.SetChildIndex(Me.PanelKredite, 0)
        Me.Controls.SetChildIndex(Me.LblKredite, 0)
        Me.Controls.SetChildIndex(Me.LblZinssatz, 0)
        Me.Controls.SetChildIndex(Me.NumZinssatz, 0)
        Me.Controls.SetChildIndex(Me.BtnNeu, 0)
        Me.Controls.SetChildIndex(Me.BtnBearbeiten, 0)
        Me.Controls.SetChildIndex(Me.BtnLoeschen, 0)
        Me.Controls.SetChildIndex(Me.LblSpalte4, 0)
        Me.Controls.SetChildIndex(Me.CmbBank, 0)
        Me.Controls.SetChildIndex(Me.LblSpalte5, 0)
        Me.Controls.SetChildIndex(Me.LblSpalte3, 0)
        Me.Controls.SetChildIndex(Me.LblSpalte2, 0)
        Me.Controls.SetChildIndex(Me.LblSpalte1, 0)
        Me.Controls.SetChildIndex(Me.BtnInfo, 0)
        Me.Controls.SetChildIndex(Me.TxtInfo, 0)
        CType(Me.NumTilgungszuschuss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumZinssatz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
