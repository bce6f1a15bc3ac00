Namespace Galnelio.Forms
Partial Class FrmAnwenderdaten
    Inherits Galnelio.Forms.FrmBase

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAnwenderdaten))
        Me.txtPostleitzahlOrt = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtTelefon1 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtTelefon2 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtTelefon3 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtAngabe1 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtEmail = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtAngabe2 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtAngabe3 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtAngabe4 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtAngabe5 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtAngabe6 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtAngabe7 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtDetail1 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtDetail2 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtDetail3 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtDetail4 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.pbLogo = New Galnelio.Controls.PictureBox()
        Me.txtDetail5 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.btnLogoLaden = New Galnelio.Controls.ButtonLanguage()
        Me.txtDetail6 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.btnLogoLoeschen = New Galnelio.Controls.ButtonLanguage()
        Me.grpOptionen = New Galnelio.Controls.GroupBoxLanguage()
        Me.pnlDetails = New Galnelio.Controls.Panel()
        Me.rbOption1 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.rbOption2 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.rbOption3 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.lblOptionen = New Galnelio.Controls.LabelLanguage()
        Me.lblAuswahl1 = New Galnelio.Controls.LabelLanguage()
        Me.cbxAuswahl1 = New Galnelio.Controls.ComboBoxLanguage()
        Me.txtDetail7 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtDetail8 = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtLogo = New Galnelio.Controls.TextboxDescValueUnit()
        Me.txtWert1 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtWert2 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtWert3 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtWert4 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtWert5 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.lblAuswahl2 = New Galnelio.Controls.LabelLanguage()
        Me.cbxAuswahl2 = New Galnelio.Controls.ComboBoxLanguage()
        Me.txtWert6 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetails.SuspendLayout()
        Me.grpOptionen.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.BackgroundImage = CType(resources.GetObject("btnOk.BackgroundImage"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(437, 522)
        Me.btnOk.TabIndex = 20
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.BackgroundImage = CType(resources.GetObject("btnAbbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btnAbbrechen.Location = New System.Drawing.Point(548, 522)
        Me.btnAbbrechen.TabIndex = 21
        '
        'btnZurueck
        '
        Me.btnZurueck.Location = New System.Drawing.Point(323, 522)
        '
        'txtTelefon3
        '
        Me.txtTelefon3.Abstand = 0
        Me.txtTelefon3.ControlHeight = 23
        Me.txtTelefon3.ShowMenu = True
        Me.txtTelefon3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtTelefon3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtTelefon3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtTelefon3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtTelefon3.Location = New System.Drawing.Point(333, 208)
        Me.txtTelefon3.MaxLength = 20
        Me.txtTelefon3.Name = "txtTelefon3"
        Me.txtTelefon3.isLabelEnabled = True
        Me.txtTelefon3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTelefon3.Size = New System.Drawing.Size(300, 23)
        Me.txtTelefon3.TabIndex = 11
        Me.txtTelefon3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTelefon3.Text = Nothing
        Me.txtTelefon3.TextDesc = ""
        Me.txtTelefon3.TextUnit = ""
        Me.txtTelefon3.TextValue = ""
        Me.txtTelefon3.EingabeMaske = Galnelio.Globals.Enums.Maske.KommunikationsNummer
        Me.txtTelefon3.WidthDesc = 150
        Me.txtTelefon3.WidthUnit = 0
        Me.txtTelefon3.WidthValue = 150
        '
        'txtEmail
        '
        Me.txtEmail.Abstand = 0
        Me.txtEmail.ControlHeight = 23
        Me.txtEmail.ShowMenu = True
        Me.txtEmail.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtEmail.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtEmail.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtEmail.Location = New System.Drawing.Point(10, 236)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.isLabelEnabled = True
        Me.txtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmail.Size = New System.Drawing.Size(300, 23)
        Me.txtEmail.TabIndex = 12
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtEmail.Text = Nothing
        Me.txtEmail.TextDesc = ""
        Me.txtEmail.TextUnit = ""
        Me.txtEmail.TextValue = ""
        Me.txtEmail.EingabeMaske = Galnelio.Globals.Enums.Maske.EmailAdresse
        Me.txtEmail.WidthDesc = 150
        Me.txtEmail.WidthUnit = 0
        Me.txtEmail.WidthValue = 150
        '
        'txtTelefon1
        '
        Me.txtTelefon1.Abstand = 0
        Me.txtTelefon1.ControlHeight = 23
        Me.txtTelefon1.ShowMenu = True
        Me.txtTelefon1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtTelefon1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtTelefon1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtTelefon1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtTelefon1.Location = New System.Drawing.Point(333, 180)
        Me.txtTelefon1.MaxLength = 20
        Me.txtTelefon1.Name = "txtTelefon1"
        Me.txtTelefon1.isLabelEnabled = True
        Me.txtTelefon1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTelefon1.Size = New System.Drawing.Size(300, 23)
        Me.txtTelefon1.TabIndex = 9
        Me.txtTelefon1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTelefon1.Text = Nothing
        Me.txtTelefon1.TextDesc = ""
        Me.txtTelefon1.TextUnit = ""
        Me.txtTelefon1.TextValue = ""
        Me.txtTelefon1.EingabeMaske = Galnelio.Globals.Enums.Maske.KommunikationsNummer
        Me.txtTelefon1.WidthDesc = 150
        Me.txtTelefon1.WidthUnit = 0
        Me.txtTelefon1.WidthValue = 150
        '
        'txtTelefon2
        '
        Me.txtTelefon2.Abstand = 0
        Me.txtTelefon2.ControlHeight = 23
        Me.txtTelefon2.ShowMenu = True
        Me.txtTelefon2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtTelefon2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtTelefon2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtTelefon2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtTelefon2.Location = New System.Drawing.Point(10, 208)
        Me.txtTelefon2.Margin = New System.Windows.Forms.Padding(20, 10, 10, 10)
        Me.txtTelefon2.MaxLength = 20
        Me.txtTelefon2.Name = "txtTelefon2"
        Me.txtTelefon2.isLabelEnabled = True
        Me.txtTelefon2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTelefon2.Size = New System.Drawing.Size(300, 23)
        Me.txtTelefon2.TabIndex = 10
        Me.txtTelefon2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTelefon2.Text = Nothing
        Me.txtTelefon2.TextDesc = ""
        Me.txtTelefon2.TextUnit = ""
        Me.txtTelefon2.TextValue = ""
        Me.txtTelefon2.EingabeMaske = Galnelio.Globals.Enums.Maske.KommunikationsNummer
        Me.txtTelefon2.WidthDesc = 150
        Me.txtTelefon2.WidthUnit = 0
        Me.txtTelefon2.WidthValue = 150
        '
        'txtAngabe1
        '
        Me.txtAngabe1.Abstand = 0
        Me.txtAngabe1.ShowMenu = True
        Me.txtAngabe1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtAngabe1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtAngabe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtAngabe1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtAngabe1.Location = New System.Drawing.Point(10, 40)
        Me.txtAngabe1.MaxLength = 30
        Me.txtAngabe1.Name = "txtAngabe1"
        Me.txtAngabe1.Size = New System.Drawing.Size(300, 23)
        Me.txtAngabe1.TabIndex = 0
        Me.txtAngabe1.isLabelEnabled = True
        Me.txtAngabe1.Text = Nothing
        Me.txtAngabe1.TextDesc = ""
        Me.txtAngabe1.TextUnit = ""
        Me.txtAngabe1.TextValue = ""
        Me.txtAngabe1.WidthDesc = 150
        Me.txtAngabe1.WidthUnit = 0
        Me.txtAngabe1.WidthValue = 150
        '
        'txtPostleitzahlOrt
        '
        Me.txtPostleitzahlOrt.Abstand = 0
        Me.txtPostleitzahlOrt.ControlHeight = 23
        Me.txtPostleitzahlOrt.ShowMenu = True
        Me.txtPostleitzahlOrt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtPostleitzahlOrt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtPostleitzahlOrt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtPostleitzahlOrt.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtPostleitzahlOrt.ShowSecondValue = True
        Me.txtPostleitzahlOrt.Location = New System.Drawing.Point(10, 124)
        Me.txtPostleitzahlOrt.Margin = New System.Windows.Forms.Padding(10, 5, 0, 0)
        Me.txtPostleitzahlOrt.MaxLength = 20
        Me.txtPostleitzahlOrt.Name = "txtPostleitzahlOrt"
        Me.txtPostleitzahlOrt.isLabelEnabled = True
        Me.txtPostleitzahlOrt.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPostleitzahlOrt.Size = New System.Drawing.Size(300, 23)
        Me.txtPostleitzahlOrt.TabIndex = 3
        Me.txtPostleitzahlOrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPostleitzahlOrt.Text = Nothing
        Me.txtPostleitzahlOrt.TextDesc = ""
        Me.txtPostleitzahlOrt.TextUnit = ""
        Me.txtPostleitzahlOrt.TextValue = ""
        Me.txtPostleitzahlOrt.EingabeMaske = Galnelio.Globals.Enums.Maske.Postleitzahl
        Me.txtPostleitzahlOrt.WidthDesc = 150
        Me.txtPostleitzahlOrt.WidthUnit = 0
        Me.txtPostleitzahlOrt.WidthValue = 150
        '
        'txtAngabe3
        '
        Me.txtAngabe3.Abstand = 0
        Me.txtAngabe3.ShowMenu = True
        Me.txtAngabe3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtAngabe3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtAngabe3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtAngabe3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtAngabe3.Location = New System.Drawing.Point(10, 96)
        Me.txtAngabe3.MaxLength = 30
        Me.txtAngabe3.Name = "txtAngabe3"
        Me.txtAngabe3.Size = New System.Drawing.Size(300, 23)
        Me.txtAngabe3.TabIndex = 2
        Me.txtAngabe3.isLabelEnabled = True
        Me.txtAngabe3.Text = Nothing
        Me.txtAngabe3.TextDesc = ""
        Me.txtAngabe3.TextUnit = ""
        Me.txtAngabe3.TextValue = ""
        Me.txtAngabe3.WidthDesc = 150
        Me.txtAngabe3.WidthUnit = 0
        Me.txtAngabe3.WidthValue = 150
        '
        'txtAngabe4
        '
        Me.txtAngabe4.Abstand = 0
        Me.txtAngabe4.ShowMenu = True
        Me.txtAngabe4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtAngabe4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtAngabe4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtAngabe4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtAngabe4.Location = New System.Drawing.Point(10, 152)
        Me.txtAngabe4.MaxLength = 30
        Me.txtAngabe4.Name = "txtAngabe4"
        Me.txtAngabe4.Size = New System.Drawing.Size(300, 23)
        Me.txtAngabe4.TabIndex = 4
        Me.txtAngabe4.isLabelEnabled = True
        Me.txtAngabe4.Text = Nothing
        Me.txtAngabe4.TextDesc = ""
        Me.txtAngabe4.TextUnit = ""
        Me.txtAngabe4.TextValue = ""
        Me.txtAngabe4.WidthDesc = 150
        Me.txtAngabe4.WidthUnit = 0
        Me.txtAngabe4.WidthValue = 150
        '
        'txtAngabe6
        '
        Me.txtAngabe6.Abstand = 0
        Me.txtAngabe6.ShowMenu = True
        Me.txtAngabe6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtAngabe6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtAngabe6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtAngabe6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtAngabe6.Location = New System.Drawing.Point(333, 236)
        Me.txtAngabe6.MaxLength = 30
        Me.txtAngabe6.Name = "txtAngabe6"
        Me.txtAngabe6.Size = New System.Drawing.Size(300, 23)
        Me.txtAngabe6.TabIndex = 13
        Me.txtAngabe6.isLabelEnabled = True
        Me.txtAngabe6.Text = Nothing
        Me.txtAngabe6.TextDesc = ""
        Me.txtAngabe6.TextUnit = ""
        Me.txtAngabe6.TextValue = ""
        Me.txtAngabe6.WidthDesc = 150
        Me.txtAngabe6.WidthUnit = 0
        Me.txtAngabe6.WidthValue = 150
        '
        'txtAngabe5
        '
        Me.txtAngabe5.Abstand = 0
        Me.txtAngabe5.ShowMenu = True
        Me.txtAngabe5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtAngabe5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtAngabe5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtAngabe5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtAngabe5.Location = New System.Drawing.Point(10, 180)
        Me.txtAngabe5.MaxLength = 40
        Me.txtAngabe5.Name = "txtAngabe5"
        Me.txtAngabe5.Size = New System.Drawing.Size(300, 23)
        Me.txtAngabe5.TabIndex = 5
        Me.txtAngabe5.isLabelEnabled = True
        Me.txtAngabe5.Text = Nothing
        Me.txtAngabe5.TextDesc = ""
        Me.txtAngabe5.TextUnit = ""
        Me.txtAngabe5.TextValue = ""
        Me.txtAngabe5.WidthDesc = 150
        Me.txtAngabe5.WidthUnit = 0
        Me.txtAngabe5.WidthValue = 150
        '
        'txtAngabe7
        '
        Me.txtAngabe7.Abstand = 0
        Me.txtAngabe7.ShowMenu = True
        Me.txtAngabe7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtAngabe7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtAngabe7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtAngabe7.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtAngabe7.Location = New System.Drawing.Point(10, 264)
        Me.txtAngabe7.MaxLength = 30
        Me.txtAngabe7.Name = "txtAngabe7"
        Me.txtAngabe7.Size = New System.Drawing.Size(300, 23)
        Me.txtAngabe7.TabIndex = 14
        Me.txtAngabe7.isLabelEnabled = True
        Me.txtAngabe7.Text = Nothing
        Me.txtAngabe7.TextDesc = ""
        Me.txtAngabe7.TextUnit = ""
        Me.txtAngabe7.TextValue = ""
        Me.txtAngabe7.WidthDesc = 150
        Me.txtAngabe7.WidthUnit = 0
        Me.txtAngabe7.WidthValue = 150
        '
        'txtDetail1
        '
        Me.txtDetail1.Abstand = 0
        Me.txtDetail1.ShowMenu = True
        Me.txtDetail1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail1.Location = New System.Drawing.Point(332, 233)
        Me.txtDetail1.MaxLength = 30
        Me.txtDetail1.Name = "txtDetail1"
        Me.txtDetail1.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail1.TabIndex = 15
        Me.txtDetail1.isLabelEnabled = True
        Me.txtDetail1.Text = Nothing
        Me.txtDetail1.TextDesc = ""
        Me.txtDetail1.TextUnit = ""
        Me.txtDetail1.TextValue = ""
        Me.txtDetail1.WidthDesc = 150
        Me.txtDetail1.WidthUnit = 0
        Me.txtDetail1.WidthValue = 150
        '
        'txtDetail3
        '
        Me.txtDetail3.Abstand = 0
        Me.txtDetail3.ShowMenu = True
        Me.txtDetail3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail3.Location = New System.Drawing.Point(333, 260)
        Me.txtDetail3.MaxLength = 30
        Me.txtDetail3.Name = "txtDetail3"
        Me.txtDetail3.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail3.TabIndex = 17
        Me.txtDetail3.isLabelEnabled = True
        Me.txtDetail3.Text = Nothing
        Me.txtDetail3.TextDesc = ""
        Me.txtDetail3.TextUnit = ""
        Me.txtDetail3.TextValue = ""
        Me.txtDetail3.WidthDesc = 150
        Me.txtDetail3.WidthUnit = 0
        Me.txtDetail3.WidthValue = 150
        '
        'txtDetail5
        '
        Me.txtDetail5.Abstand = 0
        Me.txtDetail5.ShowMenu = True
        Me.txtDetail5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail5.Location = New System.Drawing.Point(333, 288)
        Me.txtDetail5.MaxLength = 30
        Me.txtDetail5.Name = "txtDetail5"
        Me.txtDetail5.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail5.TabIndex = 19
        Me.txtDetail5.isLabelEnabled = True
        Me.txtDetail5.Text = Nothing
        Me.txtDetail5.TextDesc = ""
        Me.txtDetail5.TextUnit = ""
        Me.txtDetail5.TextValue = ""
        Me.txtDetail5.WidthDesc = 150
        Me.txtDetail5.WidthUnit = 0
        Me.txtDetail5.WidthValue = 150
        '
        'txtDetail6
        '
        Me.txtDetail6.Abstand = 0
        Me.txtDetail6.ShowMenu = True
        Me.txtDetail6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail6.Location = New System.Drawing.Point(10, 317)
        Me.txtDetail6.MaxLength = 30
        Me.txtDetail6.Name = "txtDetail6"
        Me.txtDetail6.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail6.TabIndex = 20
        Me.txtDetail6.isLabelEnabled = True
        Me.txtDetail6.Text = Nothing
        Me.txtDetail6.TextDesc = ""
        Me.txtDetail6.TextUnit = ""
        Me.txtDetail6.TextValue = ""
        Me.txtDetail6.WidthDesc = 150
        Me.txtDetail6.WidthUnit = 0
        Me.txtDetail6.WidthValue = 150
        '
        'txtLogo
        '
        Me.txtLogo.Abstand = 0
        Me.txtLogo.ShowMenu = True
        Me.txtLogo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLogo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtLogo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtLogo.Location = New System.Drawing.Point(330, 40)
        Me.txtLogo.MaxLength = 30
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(150, 23)
        Me.txtLogo.TabIndex = 6
        Me.txtLogo.isLabelEnabled = True
        Me.txtLogo.Text = Nothing
        Me.txtLogo.TextDesc = ""
        Me.txtLogo.TextUnit = ""
        Me.txtLogo.TextValue = ""
        Me.txtLogo.WidthDesc = 150
        Me.txtLogo.WidthUnit = 0
        Me.txtLogo.WidthValue = 0
        '
        'pbLogo
        '
        Me.pbLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbLogo.Location = New System.Drawing.Point(482, 40)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(150, 127)
        Me.pbLogo.TabIndex = 55
        Me.pbLogo.TabStop = False
        '
        'txtDetail4
        '
        Me.txtDetail4.Abstand = 0
        Me.txtDetail4.ShowMenu = True
        Me.txtDetail4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail4.Location = New System.Drawing.Point(10, 288)
        Me.txtDetail4.MaxLength = 30
        Me.txtDetail4.Name = "txtDetail4"
        Me.txtDetail4.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail4.TabIndex = 18
        Me.txtDetail4.isLabelEnabled = True
        Me.txtDetail4.Text = Nothing
        Me.txtDetail4.TextDesc = ""
        Me.txtDetail4.TextUnit = ""
        Me.txtDetail4.TextValue = ""
        Me.txtDetail4.WidthDesc = 150
        Me.txtDetail4.WidthUnit = 0
        Me.txtDetail4.WidthValue = 150
        '
        'btnLogoLaden
        '
        Me.btnLogoLaden.ShowMenu = True
        Me.btnLogoLaden.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.btnLogoLaden.BackgroundImage = CType(resources.GetObject("btnLogoLaden.BackgroundImage"), System.Drawing.Image)
        Me.btnLogoLaden.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLogoLaden.DrawBorder = False
        Me.btnLogoLaden.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.btnLogoLaden.Location = New System.Drawing.Point(333, 69)
        Me.btnLogoLaden.Name = "btnLogoLaden"
        Me.btnLogoLaden.OverImage = Nothing
        Me.btnLogoLaden.PressedImage = Nothing
        Me.btnLogoLaden.SelectedImage = Nothing
        Me.btnLogoLaden.Size = New System.Drawing.Size(105, 23)
        Me.btnLogoLaden.TabIndex = 7
        Me.btnLogoLaden.Text = ""
        '
        'txtAngabe2
        '
        Me.txtAngabe2.Abstand = 0
        Me.txtAngabe2.ShowMenu = True
        Me.txtAngabe2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtAngabe2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtAngabe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtAngabe2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtAngabe2.Location = New System.Drawing.Point(10, 69)
        Me.txtAngabe2.MaxLength = 30
        Me.txtAngabe2.Name = "txtAngabe2"
        Me.txtAngabe2.Size = New System.Drawing.Size(300, 23)
        Me.txtAngabe2.TabIndex = 1
        Me.txtAngabe2.isLabelEnabled = True
        Me.txtAngabe2.Text = Nothing
        Me.txtAngabe2.TextDesc = ""
        Me.txtAngabe2.TextUnit = ""
        Me.txtAngabe2.TextValue = ""
        Me.txtAngabe2.WidthDesc = 150
        Me.txtAngabe2.WidthUnit = 0
        Me.txtAngabe2.WidthValue = 150
        '
        'btnLogoLoeschen
        '
        Me.btnLogoLoeschen.ShowMenu = True
        Me.btnLogoLoeschen.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.btnLogoLoeschen.BackgroundImage = CType(resources.GetObject("btnLogoLoeschen.BackgroundImage"), System.Drawing.Image)
        Me.btnLogoLoeschen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLogoLoeschen.DrawBorder = False
        Me.btnLogoLoeschen.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.btnLogoLoeschen.Location = New System.Drawing.Point(333, 98)
        Me.btnLogoLoeschen.Name = "btnLogoLoeschen"
        Me.btnLogoLoeschen.OverImage = Nothing
        Me.btnLogoLoeschen.PressedImage = Nothing
        Me.btnLogoLoeschen.SelectedImage = Nothing
        Me.btnLogoLoeschen.Size = New System.Drawing.Size(105, 23)
        Me.btnLogoLoeschen.TabIndex = 8
        Me.btnLogoLoeschen.Text = ""
        '
        'pnlDetails
        '
        Me.pnlDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.pnlDetails.Controls.Add(Me.txtWert6)
        Me.pnlDetails.Controls.Add(Me.txtWert5)
        Me.pnlDetails.Controls.Add(Me.txtWert4)
        Me.pnlDetails.Controls.Add(Me.txtWert3)
        Me.pnlDetails.Controls.Add(Me.txtWert2)
        Me.pnlDetails.Controls.Add(Me.txtWert1)
        Me.pnlDetails.Controls.Add(Me.txtDetail8)
        Me.pnlDetails.Controls.Add(Me.txtDetail3)
        Me.pnlDetails.Controls.Add(Me.txtDetail5)
        Me.pnlDetails.Controls.Add(Me.txtDetail6)
        Me.pnlDetails.Controls.Add(Me.txtDetail1)
        Me.pnlDetails.Controls.Add(Me.txtDetail2)
        Me.pnlDetails.Controls.Add(Me.txtDetail4)
        Me.pnlDetails.Controls.Add(Me.txtDetail7)
        Me.pnlDetails.Controls.Add(Me.cbxAuswahl1)
        Me.pnlDetails.Controls.Add(Me.lblAuswahl1)
        Me.pnlDetails.Controls.Add(Me.grpOptionen)
        Me.pnlDetails.DoubleBuffered = True
        Me.pnlDetails.Location = New System.Drawing.Point(0, 32)
        Me.pnlDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.pnlDetails.Size = New System.Drawing.Size(673, 487)
        Me.pnlDetails.TabIndex = 56
        Me.pnlDetails.Text = Nothing
        '
        'grpOptionen
        '
        Me.grpOptionen.BackColor = System.Drawing.Color.Transparent
        Me.grpOptionen.BackColor = System.Drawing.Color.Transparent
        Me.grpOptionen.Controls.Add(Me.rbOption2)
        Me.grpOptionen.Controls.Add(Me.rbOption3)
        Me.grpOptionen.Controls.Add(Me.rbOption1)
        Me.grpOptionen.Controls.Add(Me.lblOptionen)
        Me.grpOptionen.Location = New System.Drawing.Point(7, 465)
        Me.grpOptionen.Name = "grpOptionen"
        Me.grpOptionen.Size = New System.Drawing.Size(374, 28)
        Me.grpOptionen.TabIndex = 28
        Me.grpOptionen.Visible = False
        '
        'rbOption2
        '
        Me.rbOption2.AutoSize = True
        Me.rbOption2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.rbOption2.ForeColor = System.Drawing.Color.Black
        Me.rbOption2.Location = New System.Drawing.Point(237, 4)
        Me.rbOption2.Name = "rbOption2"
        Me.rbOption2.Size = New System.Drawing.Size(69, 21)
        Me.rbOption2.TabIndex = 26
        Me.rbOption2.TabStop = True
        Me.rbOption2.Text = ""
        Me.rbOption2.ImportName = ""
        Me.rbOption2.UseVisualStyleBackColor = True
        '
        'rbOption3
        '
        Me.rbOption3.AutoSize = True
        Me.rbOption3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.rbOption3.ForeColor = System.Drawing.Color.Black
        Me.rbOption3.Location = New System.Drawing.Point(293, 4)
        Me.rbOption3.Name = "rbOption3"
        Me.rbOption3.Size = New System.Drawing.Size(70, 21)
        Me.rbOption3.TabIndex = 27
        Me.rbOption3.TabStop = True
        Me.rbOption3.Text = ""
        Me.rbOption3.ImportName = ""
        Me.rbOption3.UseVisualStyleBackColor = True
        '
        'rbOption1
        '
        Me.rbOption1.AutoSize = True
        Me.rbOption1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.rbOption1.ForeColor = System.Drawing.Color.Black
        Me.rbOption1.Location = New System.Drawing.Point(176, 4)
        Me.rbOption1.Name = "rbOption1"
        Me.rbOption1.Size = New System.Drawing.Size(14, 13)
        Me.rbOption1.TabIndex = 25
        Me.rbOption1.TabStop = True
        Me.rbOption1.ImportName = Nothing
        Me.rbOption1.UseVisualStyleBackColor = True
        '
        'lblOptionen
        '
        Me.lblOptionen.BackColor = System.Drawing.Color.Transparent
        Me.lblOptionen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.lblOptionen.ForeColor = System.Drawing.Color.Black
        Me.lblOptionen.ForeColor = System.Drawing.Color.Black
        Me.lblOptionen.Location = New System.Drawing.Point(3, 2)
        Me.lblOptionen.Name = "lblOptionen"
        Me.lblOptionen.Size = New System.Drawing.Size(172, 23)
        Me.lblOptionen.TabIndex = 24
        Me.lblOptionen.Text = ""
        Me.lblOptionen.ImportName = ""
        Me.lblOptionen.UseLanguage = True
        '
        'lblAuswahl1
        '
        Me.lblAuswahl1.AutoSize = True
        Me.lblAuswahl1.BackColor = System.Drawing.Color.Transparent
        Me.lblAuswahl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.lblAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.lblAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.lblAuswahl1.Location = New System.Drawing.Point(333, 346)
        Me.lblAuswahl1.Name = "lblAuswahl1"
        Me.lblAuswahl1.Size = New System.Drawing.Size(0, 20)
        Me.lblAuswahl1.TabIndex = 23
        Me.lblAuswahl1.ImportName = Nothing
        Me.lblAuswahl1.UseLanguage = True
        Me.lblAuswahl1.Visible = False
        '
        'cbxAuswahl1
        '
        Me.cbxAuswahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxAuswahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxAuswahl1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAuswahl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.1!)
        Me.cbxAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.cbxAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.cbxAuswahl1.FormattingEnabled = True
        Me.cbxAuswahl1.Location = New System.Drawing.Point(482, 456)
        Me.cbxAuswahl1.Name = "cbxAuswahl1"
        Me.cbxAuswahl1.Size = New System.Drawing.Size(150, 23)
        Me.cbxAuswahl1.TabIndex = 22
        Me.cbxAuswahl1.Visible = False
        '
        'txtDetail7
        '
        Me.txtDetail7.Abstand = 0
        Me.txtDetail7.ShowMenu = True
        Me.txtDetail7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail7.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail7.Location = New System.Drawing.Point(333, 317)
        Me.txtDetail7.MaxLength = 30
        Me.txtDetail7.Name = "txtDetail7"
        Me.txtDetail7.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail7.TabIndex = 21
        Me.txtDetail7.isLabelEnabled = True
        Me.txtDetail7.Text = Nothing
        Me.txtDetail7.TextDesc = ""
        Me.txtDetail7.TextUnit = ""
        Me.txtDetail7.TextValue = ""
        Me.txtDetail7.WidthDesc = 150
        Me.txtDetail7.WidthUnit = 0
        Me.txtDetail7.WidthValue = 150
        '
        'txtDetail2
        '
        Me.txtDetail2.Abstand = 0
        Me.txtDetail2.ShowMenu = True
        Me.txtDetail2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail2.Location = New System.Drawing.Point(10, 260)
        Me.txtDetail2.MaxLength = 30
        Me.txtDetail2.Name = "txtDetail2"
        Me.txtDetail2.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail2.TabIndex = 16
        Me.txtDetail2.isLabelEnabled = True
        Me.txtDetail2.Text = Nothing
        Me.txtDetail2.TextDesc = ""
        Me.txtDetail2.TextUnit = ""
        Me.txtDetail2.TextValue = ""
        Me.txtDetail2.WidthDesc = 150
        Me.txtDetail2.WidthUnit = 0
        Me.txtDetail2.WidthValue = 150
        '
        'txtDetail8
        '
        Me.txtDetail8.Abstand = 0
        Me.txtDetail8.ShowMenu = True
        Me.txtDetail8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDetail8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDetail8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtDetail8.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtDetail8.Location = New System.Drawing.Point(10, 346)
        Me.txtDetail8.MaxLength = 30
        Me.txtDetail8.Name = "txtDetail8"
        Me.txtDetail8.Size = New System.Drawing.Size(300, 23)
        Me.txtDetail8.TabIndex = 29
        Me.txtDetail8.isLabelEnabled = True
        Me.txtDetail8.Text = Nothing
        Me.txtDetail8.TextDesc = ""
        Me.txtDetail8.TextUnit = ""
        Me.txtDetail8.TextValue = ""
        Me.txtDetail8.WidthDesc = 150
        Me.txtDetail8.WidthUnit = 0
        Me.txtDetail8.WidthValue = 150
        '
        'txtWert1
        '
        Me.txtWert1.Abstand = 0
        Me.txtWert1.ControlHeight = 23
        Me.txtWert1.ShowMenu = True
        Me.txtWert1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtWert1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtWert1.Location = New System.Drawing.Point(10, 375)
        Me.txtWert1.MaxLength = 30
        Me.txtWert1.Name = "txtWert1"
        Me.txtWert1.isLabelEnabled = True
        Me.txtWert1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtWert1.Size = New System.Drawing.Size(320, 23)
        Me.txtWert1.TabIndex = 30
        Me.txtWert1.Text = Nothing
        Me.txtWert1.TextDesc = ""
        Me.txtWert1.TextUnit = ""
        Me.txtWert1.TextValue = ""
        Me.txtWert1.EingabeMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtWert1.WidthDesc = 150
        Me.txtWert1.WidthUnit = 20
        Me.txtWert1.WidthValue = 150
        '
        'txtWert2
        '
        Me.txtWert2.Abstand = 0
        Me.txtWert2.ControlHeight = 23
        Me.txtWert2.ShowMenu = True
        Me.txtWert2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtWert2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtWert2.Location = New System.Drawing.Point(10, 404)
        Me.txtWert2.MaxLength = 30
        Me.txtWert2.Name = "txtWert2"
        Me.txtWert2.isLabelEnabled = True
        Me.txtWert2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtWert2.Size = New System.Drawing.Size(320, 23)
        Me.txtWert2.TabIndex = 31
        Me.txtWert2.Text = Nothing
        Me.txtWert2.TextDesc = ""
        Me.txtWert2.TextUnit = ""
        Me.txtWert2.TextValue = ""
        Me.txtWert2.EingabeMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtWert2.WidthDesc = 150
        Me.txtWert2.WidthUnit = 20
        Me.txtWert2.WidthValue = 150
        '
        'txtWert3
        '
        Me.txtWert3.Abstand = 0
        Me.txtWert3.ControlHeight = 23
        Me.txtWert3.ShowMenu = True
        Me.txtWert3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtWert3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtWert3.Location = New System.Drawing.Point(10, 433)
        Me.txtWert3.MaxLength = 30
        Me.txtWert3.Name = "txtWert3"
        Me.txtWert3.isLabelEnabled = True
        Me.txtWert3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtWert3.Size = New System.Drawing.Size(320, 23)
        Me.txtWert3.TabIndex = 32
        Me.txtWert3.Text = Nothing
        Me.txtWert3.TextDesc = ""
        Me.txtWert3.TextUnit = ""
        Me.txtWert3.TextValue = ""
        Me.txtWert3.EingabeMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtWert3.WidthDesc = 150
        Me.txtWert3.WidthUnit = 20
        Me.txtWert3.WidthValue = 150
        '
        'txtWert4
        '
        Me.txtWert4.Abstand = 0
        Me.txtWert4.ControlHeight = 23
        Me.txtWert4.ShowMenu = True
        Me.txtWert4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtWert4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtWert4.Location = New System.Drawing.Point(333, 375)
        Me.txtWert4.MaxLength = 30
        Me.txtWert4.Name = "txtWert4"
        Me.txtWert4.isLabelEnabled = True
        Me.txtWert4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtWert4.Size = New System.Drawing.Size(320, 23)
        Me.txtWert4.TabIndex = 33
        Me.txtWert4.Text = Nothing
        Me.txtWert4.TextDesc = ""
        Me.txtWert4.TextUnit = ""
        Me.txtWert4.TextValue = ""
        Me.txtWert4.EingabeMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtWert4.WidthDesc = 150
        Me.txtWert4.WidthUnit = 20
        Me.txtWert4.WidthValue = 150
        '
        'txtWert5
        '
        Me.txtWert5.Abstand = 0
        Me.txtWert5.ControlHeight = 23
        Me.txtWert5.ShowMenu = True
        Me.txtWert5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtWert5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtWert5.Location = New System.Drawing.Point(333, 404)
        Me.txtWert5.MaxLength = 30
        Me.txtWert5.Name = "txtWert5"
        Me.txtWert5.isLabelEnabled = True
        Me.txtWert5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtWert5.Size = New System.Drawing.Size(320, 23)
        Me.txtWert5.TabIndex = 34
        Me.txtWert5.Text = Nothing
        Me.txtWert5.TextDesc = ""
        Me.txtWert5.TextUnit = ""
        Me.txtWert5.TextValue = ""
        Me.txtWert5.EingabeMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtWert5.WidthDesc = 150
        Me.txtWert5.WidthUnit = 20
        Me.txtWert5.WidthValue = 150
        '
        'lblAuswahl2
        '
        Me.lblAuswahl2.AutoSize = True
        Me.lblAuswahl2.BackColor = System.Drawing.Color.Transparent
        Me.lblAuswahl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.lblAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.lblAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.lblAuswahl2.Location = New System.Drawing.Point(333, 486)
        Me.lblAuswahl2.Name = "lblAuswahl2"
        Me.lblAuswahl2.Size = New System.Drawing.Size(114, 22)
        Me.lblAuswahl2.TabIndex = 23
        Me.lblAuswahl2.Text = ""
        Me.lblAuswahl2.ImportName = ""
        Me.lblAuswahl2.UseLanguage = True
        Me.lblAuswahl2.Visible = False
        '
        'cbxAuswahl2
        '
        Me.cbxAuswahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxAuswahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxAuswahl2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAuswahl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.1!)
        Me.cbxAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.cbxAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.cbxAuswahl2.FormattingEnabled = True
        Me.cbxAuswahl2.Location = New System.Drawing.Point(482, 486)
        Me.cbxAuswahl2.Name = "cbxAuswahl2"
        Me.cbxAuswahl2.Size = New System.Drawing.Size(150, 23)
        Me.cbxAuswahl2.TabIndex = 22
        Me.cbxAuswahl2.Visible = False
        '
        'txtWert6
        '
        Me.txtWert6.Abstand = 0
        Me.txtWert6.ControlHeight = 23
        Me.txtWert6.ShowMenu = True
        Me.txtWert6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.txtWert6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.txtWert6.Location = New System.Drawing.Point(333, 433)
        Me.txtWert6.MaxLength = 30
        Me.txtWert6.Name = "txtWert6"
        Me.txtWert6.isLabelEnabled = True
        Me.txtWert6.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtWert6.Size = New System.Drawing.Size(320, 23)
        Me.txtWert6.TabIndex = 35
        Me.txtWert6.Text = Nothing
        Me.txtWert6.TextDesc = ""
        Me.txtWert6.TextUnit = ""
        Me.txtWert6.TextValue = ""
        Me.txtWert6.EingabeMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtWert6.WidthDesc = 150
        Me.txtWert6.WidthUnit = 20
        Me.txtWert6.WidthValue = 150
        '
        'FrmAnwenderdaten
        '
        Me.ClientSize = New System.Drawing.Size(663, 555)
        Me.Controls.Add(Me.btnLogoLoeschen)
        Me.Controls.Add(Me.txtAngabe2)
        Me.Controls.Add(Me.btnLogoLaden)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.txtLogo)
        Me.Controls.Add(Me.txtAngabe7)
        Me.Controls.Add(Me.txtAngabe5)
        Me.Controls.Add(Me.txtAngabe6)
        Me.Controls.Add(Me.txtAngabe4)
        Me.Controls.Add(Me.txtAngabe3)
        Me.Controls.Add(Me.txtPostleitzahlOrt)
        Me.Controls.Add(Me.txtAngabe1)
        Me.Controls.Add(Me.txtTelefon2)
        Me.Controls.Add(Me.txtTelefon1)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtTelefon3)
        Me.Controls.Add(Me.lblAuswahl2)
        Me.Controls.Add(Me.cbxAuswahl2)
        Me.Controls.Add(Me.pnlDetails)
        Me.Name = "FrmAnwenderdaten"
        Me.UseLanguage = True
        Me.Controls.SetChildIndex(Me.pnlDetails, 0)
        Me.Controls.SetChildIndex(Me.btnZurueck, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.cbxAuswahl2, 0)
        Me.Controls.SetChildIndex(Me.lblAuswahl2, 0)
        Me.Controls.SetChildIndex(Me.btnAbbrechen, 0)
        Me.Controls.SetChildIndex(Me.txtTelefon3, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.txtTelefon1, 0)
        Me.Controls.SetChildIndex(Me.txtTelefon2, 0)
        Me.Controls.SetChildIndex(Me.txtAngabe1, 0)
        Me.Controls.SetChildIndex(Me.txtPostleitzahlOrt, 0)
        Me.Controls.SetChildIndex(Me.txtAngabe3, 0)
        Me.Controls.SetChildIndex(Me.txtAngabe4, 0)
        Me.Controls.SetChildIndex(Me.txtAngabe6, 0)
        Me.Controls.SetChildIndex(Me.txtAngabe5, 0)
        Me.Controls.SetChildIndex(Me.txtAngabe7, 0)
        Me.Controls.SetChildIndex(Me.txtLogo, 0)
        Me.Controls.SetChildIndex(Me.pbLogo, 0)
        Me.Controls.SetChildIndex(Me.btnLogoLaden, 0)
        Me.Controls.SetChildIndex(Me.txtAngabe2, 0)
        Me.Controls.SetChildIndex(Me.btnLogoLoeschen, 0)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetails.ResumeLayout(False)
        Me.pnlDetails.PerformLayout()
        Me.grpOptionen.ResumeLayout(False)
        Me.grpOptionen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtPostleitzahlOrt As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtTelefon1 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtTelefon2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtTelefon3 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtAngabe1 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtEmail As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtAngabe2 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtAngabe3 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtAngabe4 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtAngabe5 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtAngabe6 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtAngabe7 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtDetail1 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtDetail2 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtDetail3 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtDetail4 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents pbLogo As Galnelio.Controls.PictureBox
    Private WithEvents txtDetail5 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents btnLogoLaden As Galnelio.Controls.ButtonLanguage
    Private WithEvents txtDetail6 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents btnLogoLoeschen As Galnelio.Controls.ButtonLanguage
    Private WithEvents grpOptionen As Galnelio.Controls.GroupBoxLanguage
    Private WithEvents pnlDetails As Galnelio.Controls.Panel
    Private WithEvents rbOption1 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Private WithEvents rbOption2 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Private WithEvents rbOption3 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Private WithEvents lblOptionen As Galnelio.Controls.LabelLanguage
    Private WithEvents lblAuswahl1 As Galnelio.Controls.LabelLanguage
    Private WithEvents cbxAuswahl1 As Galnelio.Controls.ComboBoxLanguage
    Private WithEvents txtDetail7 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtDetail8 As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtLogo As Galnelio.Controls.TextboxDescValueUnit
    Private WithEvents txtWert1 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtWert2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtWert3 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtWert4 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents txtWert5 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Private WithEvents lblAuswahl2 As Galnelio.Controls.LabelLanguage
    Private WithEvents cbxAuswahl2 As Galnelio.Controls.ComboBoxLanguage
    Private WithEvents txtWert6 As Galnelio.Controls.TextBoxDescValueUnitLanguage
End Class
End Namespace
