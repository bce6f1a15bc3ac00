Namespace Zenlalio.GUI
Partial Class UserGestellsystem
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserGestellsystem))
        Me.GrbGestellsystem = New Galnelio.Controls.GroupBoxLanguage()
        Me.PcbGestell = New System.Windows.Forms.PictureBox()
        Me.LblHinweis = New Galnelio.Controls.LabelLanguage()
        Me.LblBeschreibung = New Galnelio.Controls.LabelLanguage()
        Me.PcbLogo = New System.Windows.Forms.PictureBox()
        Me.LblMontagesystem = New Galnelio.Controls.LabelLanguage()
        Me.CmbMontagesystem = New Galnelio.Controls.ComboBoxLanguage()
        Me.pnlManuelleEingaben = New System.Windows.Forms.Panel()
        Me.CmbEingabe3 = New Galnelio.Controls.ComboBox()
        Me.PcbEingabe = New System.Windows.Forms.PictureBox()
        Me.LblEingabe3 = New Galnelio.Controls.LabelLanguage()
        Me.CmbEingabe1 = New Galnelio.Controls.ComboBox()
        Me.LblEingabe1 = New Galnelio.Controls.LabelLanguage()
        Me.CmbEingabe4 = New Galnelio.Controls.ComboBox()
        Me.TxbEingabe = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.LblEingabe4 = New Galnelio.Controls.LabelLanguage()
        Me.LblHinweisEingabe = New Galnelio.Controls.LabelLanguage()
        Me.LblEingabe5 = New Galnelio.Controls.LabelLanguage()
        Me.pnlAuswahl = New System.Windows.Forms.Panel()
        Me.PcbBallasttraeger = New System.Windows.Forms.PictureBox()
        Me.PcbAuswahl3 = New System.Windows.Forms.PictureBox()
        Me.PcbAuswahl2 = New System.Windows.Forms.PictureBox()
        Me.PcbAuswahl1 = New System.Windows.Forms.PictureBox()
        Me.CmbAuswahl4 = New Galnelio.Controls.ComboBox()
        Me.LblAuswahl4 = New Galnelio.Controls.LabelLanguage()
        Me.CmbBallasttrager = New Galnelio.Controls.ComboBox()
        Me.LblBallasttraeger = New Galnelio.Controls.LabelLanguage()
        Me.CmbAuswahl3 = New Galnelio.Controls.ComboBox()
        Me.LblAuswahl3 = New Galnelio.Controls.LabelLanguage()
        Me.CmbAuswahl2 = New Galnelio.Controls.ComboBox()
        Me.LblAuswahl2 = New Galnelio.Controls.LabelLanguage()
        Me.CmbAuswahl1 = New Galnelio.Controls.ComboBoxLanguage()
        Me.LblAuswahl1 = New Galnelio.Controls.LabelLanguage()
        Me.CmbEingabe2 = New Galnelio.Controls.ComboBox()
        Me.LblEingabe2 = New Galnelio.Controls.LabelLanguage()
        Me.GrbGestellsystem.SuspendLayout()
        CType(Me.PcbGestell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlManuelleEingaben.SuspendLayout()
        CType(Me.PcbEingabe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAuswahl.SuspendLayout()
        CType(Me.PcbBallasttraeger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbAuswahl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbAuswahl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcbAuswahl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrbGestellsystem
        '
        Me.GrbGestellsystem.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.GrbGestellsystem.Controls.Add(Me.pnlManuelleEingaben)
        Me.GrbGestellsystem.Controls.Add(Me.pnlAuswahl)
        Me.GrbGestellsystem.Controls.Add(Me.PcbGestell)
        Me.GrbGestellsystem.Controls.Add(Me.LblHinweis)
        Me.GrbGestellsystem.Controls.Add(Me.LblBeschreibung)
        Me.GrbGestellsystem.Controls.Add(Me.PcbLogo)
        Me.GrbGestellsystem.Controls.Add(Me.LblMontagesystem)
        Me.GrbGestellsystem.Controls.Add(Me.CmbMontagesystem)
        Me.GrbGestellsystem.DrawBorder = True
        Me.GrbGestellsystem.Location = New System.Drawing.Point(0, 0)
        Me.GrbGestellsystem.Margin = New System.Windows.Forms.Padding(0)
        Me.GrbGestellsystem.Name = "GrbGestellsystem"
        Me.GrbGestellsystem.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.GrbGestellsystem.Size = New System.Drawing.Size(653, 365)
        Me.GrbGestellsystem.TabIndex = 0
        Me.GrbGestellsystem.Text = "GrbGestellsystem"
        Me.GrbGestellsystem.TextOriginal = ""
        '
        'PcbGestell
        '
        Me.PcbGestell.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PcbGestell.Location = New System.Drawing.Point(437, 15)
        Me.PcbGestell.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.PcbGestell.Name = "PcbGestell"
        Me.PcbGestell.Size = New System.Drawing.Size(80, 80)
        Me.PcbGestell.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PcbGestell.TabIndex = 89
        Me.PcbGestell.TabStop = False
        '
        'LblHinweis
        '
        Me.LblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.LblHinweis.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblHinweis.ForeColor = System.Drawing.Color.Black
        Me.LblHinweis.ForeColor = System.Drawing.Color.Black
        Me.LblHinweis.Location = New System.Drawing.Point(23, 69)
        Me.LblHinweis.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblHinweis.Name = "LblHinweis"
        Me.LblHinweis.Size = New System.Drawing.Size(167, 23)
        Me.LblHinweis.TabIndex = 85
        Me.LblHinweis.Text = ""
        Me.LblHinweis.TextOriginal = ""
        Me.LblHinweis.UseCompatibleTextRendering = True
        '
        'LblBeschreibung
        '
        Me.LblBeschreibung.BackColor = System.Drawing.Color.Transparent
        Me.LblBeschreibung.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblBeschreibung.ForeColor = System.Drawing.Color.Black
        Me.LblBeschreibung.ForeColor = System.Drawing.Color.Black
        Me.LblBeschreibung.Location = New System.Drawing.Point(269, 57)
        Me.LblBeschreibung.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblBeschreibung.Name = "LblBeschreibung"
        Me.LblBeschreibung.Size = New System.Drawing.Size(165, 50)
        Me.LblBeschreibung.TabIndex = 83
        Me.LblBeschreibung.Text = "Beschreibung:"
        Me.LblBeschreibung.TextOriginal = "Beschreibung:"
        Me.LblBeschreibung.UseCompatibleTextRendering = True
        '
        'PcbLogo
        '
        Me.PcbLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PcbLogo.Image = CType(resources.GetObject("PcbLogo.Image"), System.Drawing.Image)
        Me.PcbLogo.Location = New System.Drawing.Point(555, 15)
        Me.PcbLogo.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.PcbLogo.Name = "PcbLogo"
        Me.PcbLogo.Size = New System.Drawing.Size(80, 91)
        Me.PcbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PcbLogo.TabIndex = 84
        Me.PcbLogo.TabStop = False
        '
        'LblMontagesystem
        '
        Me.LblMontagesystem.BackColor = System.Drawing.Color.Transparent
        Me.LblMontagesystem.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblMontagesystem.ForeColor = System.Drawing.Color.Black
        Me.LblMontagesystem.ForeColor = System.Drawing.Color.Black
        Me.LblMontagesystem.Location = New System.Drawing.Point(23, 33)
        Me.LblMontagesystem.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblMontagesystem.Name = "LblMontagesystem"
        Me.LblMontagesystem.Size = New System.Drawing.Size(238, 23)
        Me.LblMontagesystem.TabIndex = 81
        Me.LblMontagesystem.Text = "Montagesystems:"
        Me.LblMontagesystem.TextOriginal = "Montagesystems:"
        Me.LblMontagesystem.UseCompatibleTextRendering = True
        '
        'CmbMontagesystem
        '
        Me.CmbMontagesystem.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbMontagesystem.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbMontagesystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMontagesystem.DropDownWidth = 200
        Me.CmbMontagesystem.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbMontagesystem.ForeColor = System.Drawing.Color.Black
        Me.CmbMontagesystem.ForeColor = System.Drawing.Color.Black
        Me.CmbMontagesystem.Location = New System.Drawing.Point(268, 33)
        Me.CmbMontagesystem.Name = "CmbMontagesystem"
        Me.CmbMontagesystem.Size = New System.Drawing.Size(165, 23)
        Me.CmbMontagesystem.TabIndex = 82
        '
        'pnlManuelleEingaben
        '
        Me.pnlManuelleEingaben.Controls.Add(Me.CmbEingabe2)
        Me.pnlManuelleEingaben.Controls.Add(Me.LblEingabe2)
        Me.pnlManuelleEingaben.Controls.Add(Me.CmbEingabe3)
        Me.pnlManuelleEingaben.Controls.Add(Me.PcbEingabe)
        Me.pnlManuelleEingaben.Controls.Add(Me.LblEingabe3)
        Me.pnlManuelleEingaben.Controls.Add(Me.CmbEingabe1)
        Me.pnlManuelleEingaben.Controls.Add(Me.LblEingabe1)
        Me.pnlManuelleEingaben.Controls.Add(Me.CmbEingabe4)
        Me.pnlManuelleEingaben.Controls.Add(Me.TxbEingabe)
        Me.pnlManuelleEingaben.Controls.Add(Me.LblEingabe4)
        Me.pnlManuelleEingaben.Controls.Add(Me.LblHinweisEingabe)
        Me.pnlManuelleEingaben.Controls.Add(Me.LblEingabe5)
        Me.pnlManuelleEingaben.Location = New System.Drawing.Point(23, 110)
        Me.pnlManuelleEingaben.Name = "pnlManuelleEingaben"
        Me.pnlManuelleEingaben.Size = New System.Drawing.Size(612, 255)
        Me.pnlManuelleEingaben.TabIndex = 64
        '
        'CmbEingabe3
        '
        Me.CmbEingabe3.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe3.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe3.BackColor = System.Drawing.Color.White
        Me.CmbEingabe3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEingabe3.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbEingabe3.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe3.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe3.Location = New System.Drawing.Point(246, 118)
        Me.CmbEingabe3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CmbEingabe3.Name = "CmbEingabe3"
        Me.CmbEingabe3.Size = New System.Drawing.Size(165, 23)
        Me.CmbEingabe3.TabIndex = 84
        '
        'PcbEingabe
        '
        Me.PcbEingabe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PcbEingabe.Location = New System.Drawing.Point(414, 81)
        Me.PcbEingabe.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.PcbEingabe.Name = "PcbEingabe"
        Me.PcbEingabe.Size = New System.Drawing.Size(198, 174)
        Me.PcbEingabe.TabIndex = 77
        Me.PcbEingabe.TabStop = False
        '
        'LblEingabe3
        '
        Me.LblEingabe3.BackColor = System.Drawing.Color.Transparent
        Me.LblEingabe3.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblEingabe3.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe3.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe3.Location = New System.Drawing.Point(0, 118)
        Me.LblEingabe3.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblEingabe3.Name = "LblEingabe3"
        Me.LblEingabe3.Size = New System.Drawing.Size(225, 23)
        Me.LblEingabe3.TabIndex = 83
        Me.LblEingabe3.Text = ""
        Me.LblEingabe3.TextOriginal = ""
        Me.LblEingabe3.UseCompatibleTextRendering = True
        '
        'CmbEingabe1
        '
        Me.CmbEingabe1.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe1.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe1.BackColor = System.Drawing.Color.White
        Me.CmbEingabe1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEingabe1.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbEingabe1.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe1.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe1.Location = New System.Drawing.Point(245, 1)
        Me.CmbEingabe1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CmbEingabe1.Name = "CmbEingabe1"
        Me.CmbEingabe1.Size = New System.Drawing.Size(165, 23)
        Me.CmbEingabe1.TabIndex = 82
        '
        'LblEingabe1
        '
        Me.LblEingabe1.BackColor = System.Drawing.Color.Transparent
        Me.LblEingabe1.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblEingabe1.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe1.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe1.Location = New System.Drawing.Point(0, 1)
        Me.LblEingabe1.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblEingabe1.Name = "LblEingabe1"
        Me.LblEingabe1.Size = New System.Drawing.Size(225, 23)
        Me.LblEingabe1.TabIndex = 81
        Me.LblEingabe1.Text = ""
        Me.LblEingabe1.TextOriginal = ""
        Me.LblEingabe1.UseCompatibleTextRendering = True
        '
        'CmbEingabe4
        '
        Me.CmbEingabe4.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe4.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEingabe4.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbEingabe4.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe4.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe4.FormattingEnabled = True
        Me.CmbEingabe4.Location = New System.Drawing.Point(427, 52)
        Me.CmbEingabe4.Name = "CmbEingabe4"
        Me.CmbEingabe4.Size = New System.Drawing.Size(182, 23)
        Me.CmbEingabe4.Sorted = True
        Me.CmbEingabe4.TabIndex = 86
        '
        'TxbEingabe
        '
        Me.TxbEingabe.AbstandDescValue = 23
        Me.TxbEingabe.AllowNegative = True
        Me.TxbEingabe.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TxbEingabe.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TxbEingabe.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.TxbEingabe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxbEingabe.Location = New System.Drawing.Point(0, 34)
        Me.TxbEingabe.Name = "TxbEingabe"
        Me.TxbEingabe.NurZahlen = True
        Me.TxbEingabe.PasswordChar = ChrW(0)
        Me.TxbEingabe.ShowUnit = True
        Me.TxbEingabe.Size = New System.Drawing.Size(405, 23)
        Me.TxbEingabe.TabIndex = 78
        Me.TxbEingabe.Text = ""
        Me.TxbEingabe.TextOriginal = ""
        Me.TxbEingabe.TextUnit = ""
        Me.TxbEingabe.TextValue = ""
        Me.TxbEingabe.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Unbekannt
        Me.TxbEingabe.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.TxbEingabe.WidthDescription = 315
        Me.TxbEingabe.WidthUnit = 20
        Me.TxbEingabe.WidthValue = 60
        '
        'LblEingabe4
        '
        Me.LblEingabe4.BackColor = System.Drawing.Color.Transparent
        Me.LblEingabe4.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblEingabe4.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe4.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe4.Location = New System.Drawing.Point(427, 23)
        Me.LblEingabe4.Name = "LblEingabe4"
        Me.LblEingabe4.Size = New System.Drawing.Size(182, 23)
        Me.LblEingabe4.TabIndex = 87
        Me.LblEingabe4.Text = ""
        Me.LblEingabe4.TextOriginal = ""
        Me.LblEingabe4.UseCompatibleTextRendering = True
        '
        'LblHinweisEingabe
        '
        Me.LblHinweisEingabe.BackColor = System.Drawing.Color.Transparent
        Me.LblHinweisEingabe.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblHinweisEingabe.ForeColor = System.Drawing.Color.Black
        Me.LblHinweisEingabe.ForeColor = System.Drawing.Color.Black
        Me.LblHinweisEingabe.Location = New System.Drawing.Point(0, 184)
        Me.LblHinweisEingabe.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblHinweisEingabe.Name = "LblHinweisEingabe"
        Me.LblHinweisEingabe.Size = New System.Drawing.Size(411, 71)
        Me.LblHinweisEingabe.TabIndex = 75
        Me.LblHinweisEingabe.Text = ""
        Me.LblHinweisEingabe.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LblHinweisEingabe.TextOriginal = ""
        Me.LblHinweisEingabe.UseCompatibleTextRendering = True
        '
        'LblEingabe5
        '
        Me.LblEingabe5.BackColor = System.Drawing.Color.Transparent
        Me.LblEingabe5.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblEingabe5.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe5.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe5.Location = New System.Drawing.Point(0, 151)
        Me.LblEingabe5.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblEingabe5.Name = "LblEingabe5"
        Me.LblEingabe5.Size = New System.Drawing.Size(270, 23)
        Me.LblEingabe5.TabIndex = 74
        Me.LblEingabe5.Text = ""
        Me.LblEingabe5.TextOriginal = ""
        Me.LblEingabe5.UseCompatibleTextRendering = True
        '
        'pnlAuswahl
        '
        Me.pnlAuswahl.Controls.Add(Me.PcbBallasttraeger)
        Me.pnlAuswahl.Controls.Add(Me.PcbAuswahl3)
        Me.pnlAuswahl.Controls.Add(Me.PcbAuswahl2)
        Me.pnlAuswahl.Controls.Add(Me.PcbAuswahl1)
        Me.pnlAuswahl.Controls.Add(Me.CmbAuswahl4)
        Me.pnlAuswahl.Controls.Add(Me.LblAuswahl4)
        Me.pnlAuswahl.Controls.Add(Me.CmbBallasttrager)
        Me.pnlAuswahl.Controls.Add(Me.LblBallasttraeger)
        Me.pnlAuswahl.Controls.Add(Me.CmbAuswahl3)
        Me.pnlAuswahl.Controls.Add(Me.LblAuswahl3)
        Me.pnlAuswahl.Controls.Add(Me.CmbAuswahl2)
        Me.pnlAuswahl.Controls.Add(Me.LblAuswahl2)
        Me.pnlAuswahl.Controls.Add(Me.CmbAuswahl1)
        Me.pnlAuswahl.Controls.Add(Me.LblAuswahl1)
        Me.pnlAuswahl.Location = New System.Drawing.Point(23, 110)
        Me.pnlAuswahl.Name = "pnlAuswahl"
        Me.pnlAuswahl.Size = New System.Drawing.Size(612, 255)
        Me.pnlAuswahl.TabIndex = 64
        '
        'PcbBallasttraeger
        '
        Me.PcbBallasttraeger.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PcbBallasttraeger.Location = New System.Drawing.Point(415, 200)
        Me.PcbBallasttraeger.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.PcbBallasttraeger.Name = "PcbBallasttraeger"
        Me.PcbBallasttraeger.Size = New System.Drawing.Size(50, 50)
        Me.PcbBallasttraeger.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PcbBallasttraeger.TabIndex = 88
        Me.PcbBallasttraeger.TabStop = False
        '
        'PcbAuswahl3
        '
        Me.PcbAuswahl3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PcbAuswahl3.Location = New System.Drawing.Point(415, 100)
        Me.PcbAuswahl3.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.PcbAuswahl3.Name = "PcbAuswahl3"
        Me.PcbAuswahl3.Size = New System.Drawing.Size(50, 50)
        Me.PcbAuswahl3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PcbAuswahl3.TabIndex = 87
        Me.PcbAuswahl3.TabStop = False
        '
        'PcbAuswahl2
        '
        Me.PcbAuswahl2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PcbAuswahl2.Location = New System.Drawing.Point(415, 50)
        Me.PcbAuswahl2.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.PcbAuswahl2.Name = "PcbAuswahl2"
        Me.PcbAuswahl2.Size = New System.Drawing.Size(50, 50)
        Me.PcbAuswahl2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PcbAuswahl2.TabIndex = 86
        Me.PcbAuswahl2.TabStop = False
        '
        'PcbAuswahl1
        '
        Me.PcbAuswahl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PcbAuswahl1.Location = New System.Drawing.Point(415, 0)
        Me.PcbAuswahl1.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.PcbAuswahl1.Name = "PcbAuswahl1"
        Me.PcbAuswahl1.Size = New System.Drawing.Size(50, 50)
        Me.PcbAuswahl1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PcbAuswahl1.TabIndex = 85
        Me.PcbAuswahl1.TabStop = False
        '
        'CmbAuswahl4
        '
        Me.CmbAuswahl4.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl4.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAuswahl4.DropDownWidth = 200
        Me.CmbAuswahl4.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbAuswahl4.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl4.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl4.Location = New System.Drawing.Point(245, 165)
        Me.CmbAuswahl4.Name = "CmbAuswahl4"
        Me.CmbAuswahl4.Size = New System.Drawing.Size(165, 23)
        Me.CmbAuswahl4.Sorted = True
        Me.CmbAuswahl4.TabIndex = 19
        '
        'LblAuswahl4
        '
        Me.LblAuswahl4.BackColor = System.Drawing.Color.Transparent
        Me.LblAuswahl4.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblAuswahl4.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl4.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl4.Location = New System.Drawing.Point(0, 165)
        Me.LblAuswahl4.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblAuswahl4.Name = "LblAuswahl4"
        Me.LblAuswahl4.Size = New System.Drawing.Size(239, 23)
        Me.LblAuswahl4.TabIndex = 18
        Me.LblAuswahl4.Text = ""
        Me.LblAuswahl4.TextOriginal = ""
        Me.LblAuswahl4.UseCompatibleTextRendering = True
        '
        'CmbBallasttrager
        '
        Me.CmbBallasttrager.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbBallasttrager.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbBallasttrager.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBallasttrager.DropDownWidth = 200
        Me.CmbBallasttrager.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbBallasttrager.ForeColor = System.Drawing.Color.Black
        Me.CmbBallasttrager.ForeColor = System.Drawing.Color.Black
        Me.CmbBallasttrager.Location = New System.Drawing.Point(245, 215)
        Me.CmbBallasttrager.Name = "CmbBallasttrager"
        Me.CmbBallasttrager.Size = New System.Drawing.Size(165, 23)
        Me.CmbBallasttrager.Sorted = True
        Me.CmbBallasttrager.TabIndex = 17
        '
        'LblBallasttraeger
        '
        Me.LblBallasttraeger.BackColor = System.Drawing.Color.Transparent
        Me.LblBallasttraeger.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblBallasttraeger.ForeColor = System.Drawing.Color.Black
        Me.LblBallasttraeger.ForeColor = System.Drawing.Color.Black
        Me.LblBallasttraeger.Location = New System.Drawing.Point(0, 215)
        Me.LblBallasttraeger.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblBallasttraeger.Name = "LblBallasttraeger"
        Me.LblBallasttraeger.Size = New System.Drawing.Size(239, 23)
        Me.LblBallasttraeger.TabIndex = 16
        Me.LblBallasttraeger.Text = "Ballastträger multiple selection:"
        Me.LblBallasttraeger.TextOriginal = "Ballastträger multiple selection:"
        Me.LblBallasttraeger.UseCompatibleTextRendering = True
        '
        'CmbAuswahl3
        '
        Me.CmbAuswahl3.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl3.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAuswahl3.DropDownWidth = 200
        Me.CmbAuswahl3.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbAuswahl3.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl3.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl3.Items.AddRange(New Object() {"", "", "", ""})
        Me.CmbAuswahl3.Location = New System.Drawing.Point(245, 115)
        Me.CmbAuswahl3.Name = "CmbAuswahl3"
        Me.CmbAuswahl3.Size = New System.Drawing.Size(165, 23)
        Me.CmbAuswahl3.Sorted = True
        Me.CmbAuswahl3.TabIndex = 15
        '
        'LblAuswahl3
        '
        Me.LblAuswahl3.BackColor = System.Drawing.Color.Transparent
        Me.LblAuswahl3.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblAuswahl3.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl3.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl3.Location = New System.Drawing.Point(0, 115)
        Me.LblAuswahl3.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblAuswahl3.Name = "LblAuswahl3"
        Me.LblAuswahl3.Size = New System.Drawing.Size(239, 23)
        Me.LblAuswahl3.TabIndex = 14
        Me.LblAuswahl3.Text = ""
        Me.LblAuswahl3.TextOriginal = ""
        Me.LblAuswahl3.UseCompatibleTextRendering = True
        '
        'CmbAuswahl2
        '
        Me.CmbAuswahl2.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl2.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAuswahl2.DropDownWidth = 200
        Me.CmbAuswahl2.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl2.Items.AddRange(New Object() {"", "", "", ""})
        Me.CmbAuswahl2.Location = New System.Drawing.Point(245, 65)
        Me.CmbAuswahl2.Name = "CmbAuswahl2"
        Me.CmbAuswahl2.Size = New System.Drawing.Size(165, 23)
        Me.CmbAuswahl2.Sorted = True
        Me.CmbAuswahl2.TabIndex = 13
        '
        'LblAuswahl2
        '
        Me.LblAuswahl2.BackColor = System.Drawing.Color.Transparent
        Me.LblAuswahl2.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl2.Location = New System.Drawing.Point(0, 65)
        Me.LblAuswahl2.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblAuswahl2.Name = "LblAuswahl2"
        Me.LblAuswahl2.Size = New System.Drawing.Size(239, 23)
        Me.LblAuswahl2.TabIndex = 12
        Me.LblAuswahl2.Text = ""
        Me.LblAuswahl2.TextOriginal = ""
        Me.LblAuswahl2.UseCompatibleTextRendering = True
        '
        'CmbAuswahl1
        '
        Me.CmbAuswahl1.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl1.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbAuswahl1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAuswahl1.DropDownWidth = 400
        Me.CmbAuswahl1.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.CmbAuswahl1.Location = New System.Drawing.Point(245, 15)
        Me.CmbAuswahl1.Name = "CmbAuswahl1"
        Me.CmbAuswahl1.Size = New System.Drawing.Size(165, 23)
        Me.CmbAuswahl1.Sorted = True
        Me.CmbAuswahl1.TabIndex = 9
        '
        'LblAuswahl1
        '
        Me.LblAuswahl1.BackColor = System.Drawing.Color.Transparent
        Me.LblAuswahl1.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl1.Location = New System.Drawing.Point(0, 15)
        Me.LblAuswahl1.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblAuswahl1.Name = "LblAuswahl1"
        Me.LblAuswahl1.Size = New System.Drawing.Size(239, 23)
        Me.LblAuswahl1.TabIndex = 8
        Me.LblAuswahl1.Text = ""
        Me.LblAuswahl1.TextOriginal = ""
        Me.LblAuswahl1.UseCompatibleTextRendering = True
        '
        'CmbEingabe2
        '
        Me.CmbEingabe2.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe2.ActiveBorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbEingabe2.BackColor = System.Drawing.Color.White
        Me.CmbEingabe2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEingabe2.Font = New System.Drawing.Font("Arial", 10.1!)
        Me.CmbEingabe2.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe2.ForeColor = System.Drawing.Color.Black
        Me.CmbEingabe2.Location = New System.Drawing.Point(246, 85)
        Me.CmbEingabe2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CmbEingabe2.Name = "CmbEingabe2"
        Me.CmbEingabe2.Size = New System.Drawing.Size(165, 23)
        Me.CmbEingabe2.TabIndex = 89
        '
        'LblEingabe2
        '
        Me.LblEingabe2.BackColor = System.Drawing.Color.Transparent
        Me.LblEingabe2.Font = New System.Drawing.Font("Arial", 10.2!)
        Me.LblEingabe2.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe2.ForeColor = System.Drawing.Color.Black
        Me.LblEingabe2.Location = New System.Drawing.Point(0, 85)
        Me.LblEingabe2.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LblEingabe2.Name = "LblEingabe2"
        Me.LblEingabe2.Size = New System.Drawing.Size(225, 23)
        Me.LblEingabe2.TabIndex = 88
        Me.LblEingabe2.Text = "Ballastträger multiple selection:"
        Me.LblEingabe2.TextOriginal = "Ballastträger multiple selection:"
        Me.LblEingabe2.UseCompatibleTextRendering = True
        '
        'UserGestellsystem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.GrbGestellsystem)
        Me.Name = "UserGestellsystem"
        Me.Size = New System.Drawing.Size(653, 365)
        Me.Text = "UserGestellsystem"
        Me.GrbGestellsystem.ResumeLayout(False)
        CType(Me.PcbGestell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlManuelleEingaben.ResumeLayout(False)
        CType(Me.PcbEingabe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAuswahl.ResumeLayout(False)
        CType(Me.PcbBallasttraeger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbAuswahl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbAuswahl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcbAuswahl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrbGestellsystem As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents PcbGestell As System.Windows.Forms.PictureBox
    Friend WithEvents LblHinweis As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblBeschreibung As Galnelio.Controls.LabelLanguage
    Friend WithEvents PcbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LblMontagesystem As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbMontagesystem As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents pnlManuelleEingaben As System.Windows.Forms.Panel
    Friend WithEvents CmbEingabe3 As Galnelio.Controls.ComboBox
    Friend WithEvents PcbEingabe As System.Windows.Forms.PictureBox
    Friend WithEvents LblEingabe3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbEingabe1 As Galnelio.Controls.ComboBox
    Friend WithEvents LblEingabe1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbEingabe4 As Galnelio.Controls.ComboBox
    Friend WithEvents TxbEingabe As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents LblEingabe4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblHinweisEingabe As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblEingabe5 As Galnelio.Controls.LabelLanguage
    Friend WithEvents pnlAuswahl As System.Windows.Forms.Panel
    Friend WithEvents PcbBallasttraeger As System.Windows.Forms.PictureBox
    Friend WithEvents PcbAuswahl3 As System.Windows.Forms.PictureBox
    Friend WithEvents PcbAuswahl2 As System.Windows.Forms.PictureBox
    Friend WithEvents PcbAuswahl1 As System.Windows.Forms.PictureBox
    Friend WithEvents CmbAuswahl4 As Galnelio.Controls.ComboBox
    Friend WithEvents LblAuswahl4 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbBallasttrager As Galnelio.Controls.ComboBox
    Friend WithEvents LblBallasttraeger As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbAuswahl3 As Galnelio.Controls.ComboBox
    Friend WithEvents LblAuswahl3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbAuswahl2 As Galnelio.Controls.ComboBox
    Friend WithEvents LblAuswahl2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbAuswahl1 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LblAuswahl1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CmbEingabe2 As Galnelio.Controls.ComboBox
    Friend WithEvents LblEingabe2 As Galnelio.Controls.LabelLanguage
End Class
End Namespace
