Namespace GUI.PVGenerator
Partial Class UserFilterPVModule
    Inherits Galnelio.UserControl
    Implements Galnelio.Controls.IReloadable, Galnelio.Navigation.IControlUserMainFrame

    'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserFilterPVModule))
        Me.lblErgebnis = New Galnelio.Controls.LabelLanguage()
        Me.lblErgebnisHinweis = New Galnelio.Controls.LabelLanguage()
        Me.cmboZusatz2 = New Galnelio.Controls.ComboBox()
        Me.cmboZusatz1 = New Galnelio.Controls.ComboBox()
        Me.cmboFilterE = New Galnelio.Controls.ComboBox()
        Me.cmboFilterF = New Galnelio.Controls.ComboBox()
        Me.lblFilterE = New Galnelio.Controls.LabelLanguage()
        Me.lblFilterF = New Galnelio.Controls.LabelLanguage()
        Me.lblFilterA = New Galnelio.Controls.LabelLanguage()
        Me.txtFilterABis = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtFilterBBis = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtFilterHBis = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtFilterHVon = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtFilterGBis = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtFilterGVon = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.lblFilterB = New Galnelio.Controls.LabelLanguage()
        Me.txtFilterCBis = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtFilterCVon = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.lblFilterH = New Galnelio.Controls.LabelLanguage()
        Me.txtFilterAVon = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtFilterBVon = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.lblFilterG = New Galnelio.Controls.LabelLanguage()
        Me.lblFilterC = New Galnelio.Controls.LabelLanguage()
        Me.btnFiltern = New Galnelio.Controls.ButtonLanguage()
        Me.btnZuruecksetzen = New Galnelio.Controls.ButtonNavLanguage()
        Me.cbFilterH = New System.Windows.Forms.CheckBox()
        Me.cbFilterG = New System.Windows.Forms.CheckBox()
        Me.cbFilterC = New System.Windows.Forms.CheckBox()
        Me.cbFilterB = New System.Windows.Forms.CheckBox()
        Me.cbFilterA = New System.Windows.Forms.CheckBox()
        Me.cbFilterF = New System.Windows.Forms.CheckBox()
        Me.cbFilterE = New System.Windows.Forms.CheckBox()
        Me.lblZusatz2 = New Galnelio.Controls.LabelLanguage()
        Me.lblZusatz1 = New Galnelio.Controls.LabelLanguage()
        Me.lblmAnzahlErgebnis = New Galnelio.Controls.LabelMaskedLanguage()
        Me.cmboFilterVariante = New Galnelio.Controls.ComboBox()
        Me.lblFilterVariante = New Galnelio.Controls.LabelLanguage()
        Me.lblHinweis = New Galnelio.Controls.LabelLanguage()
        Me.cbFilterDAlternativ = New Galnelio.Controls.CheckBoxLanguage()
        Me.cbFilterD = New Galnelio.Controls.CheckBoxLanguage()
        Me.cmboFilterD = New Galnelio.Controls.ComboBox()
        Me.SuspendLayout()
        '
        'lblZusatz1
        '
        Me.lblZusatz1.BackColor = System.Drawing.Color.Transparent
        Me.lblZusatz1.ForeColor = System.Drawing.Color.Black
        Me.lblZusatz1.Location = New System.Drawing.Point(186, 42)
        Me.lblZusatz1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblZusatz1.Name = "lblZusatz1"
        Me.lblZusatz1.Size = New System.Drawing.Size(10, 23)
        Me.lblZusatz1.TabIndex = 117
        Me.lblZusatz1.Text = ""
        Me.lblZusatz1.TextKey = ""
        Me.lblZusatz1.Visible = False
        '
        'lblZusatz2
        '
        Me.lblZusatz2.BackColor = System.Drawing.Color.Transparent
        Me.lblZusatz2.ForeColor = System.Drawing.Color.Black
        Me.lblZusatz2.Location = New System.Drawing.Point(202, 33)
        Me.lblZusatz2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblZusatz2.Name = "lblZusatz2"
        Me.lblZusatz2.Size = New System.Drawing.Size(10, 23)
        Me.lblZusatz2.TabIndex = 118
        Me.lblZusatz2.Text = ""
        Me.lblZusatz2.TextKey = ""
        Me.lblZusatz2.Visible = False
        '
        'cmboZusatz1
        '
        Me.cmboZusatz1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboZusatz1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboZusatz1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboZusatz1.DropDownWidth = 200
        Me.cmboZusatz1.ForeColor = System.Drawing.Color.Black
        Me.cmboZusatz1.Location = New System.Drawing.Point(169, 31)
        Me.cmboZusatz1.Name = "cmboZusatz1"
        Me.cmboZusatz1.Size = New System.Drawing.Size(46, 23)
        Me.cmboZusatz1.Sorted = True
        Me.cmboZusatz1.TabIndex = 119
        Me.cmboZusatz1.Visible = False
        '
        'cmboZusatz2
        '
        Me.cmboZusatz2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboZusatz2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboZusatz2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboZusatz2.DropDownWidth = 200
        Me.cmboZusatz2.ForeColor = System.Drawing.Color.Black
        Me.cmboZusatz2.Location = New System.Drawing.Point(169, 33)
        Me.cmboZusatz2.Name = "cmboZusatz2"
        Me.cmboZusatz2.Size = New System.Drawing.Size(46, 23)
        Me.cmboZusatz2.Sorted = True
        Me.cmboZusatz2.TabIndex = 120
        Me.cmboZusatz2.Visible = False
        '
        'cmboFilterF
        '
        Me.cmboFilterF.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterF.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboFilterF.DropDownWidth = 150
        Me.cmboFilterF.Enabled = False
        Me.cmboFilterF.ForeColor = System.Drawing.Color.Black
        Me.cmboFilterF.Location = New System.Drawing.Point(135, 224)
        Me.cmboFilterF.Name = "cmboFilterF"
        Me.cmboFilterF.Size = New System.Drawing.Size(120, 23)
        Me.cmboFilterF.Sorted = True
        Me.cmboFilterF.TabIndex = 116
        '
        'cmboFilterE
        '
        Me.cmboFilterE.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterE.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboFilterE.DropDownWidth = 150
        Me.cmboFilterE.Enabled = False
        Me.cmboFilterE.ForeColor = System.Drawing.Color.Black
        Me.cmboFilterE.Location = New System.Drawing.Point(135, 196)
        Me.cmboFilterE.Name = "cmboFilterE"
        Me.cmboFilterE.Size = New System.Drawing.Size(120, 23)
        Me.cmboFilterE.Sorted = True
        Me.cmboFilterE.TabIndex = 115
        '
        'lblFilterC
        '
        Me.lblFilterC.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterC.ForeColor = System.Drawing.Color.Black
        Me.lblFilterC.Location = New System.Drawing.Point(15, 124)
        Me.lblFilterC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblFilterC.Name = "lblFilterC"
        Me.lblFilterC.Size = New System.Drawing.Size(187, 23)
        Me.lblFilterC.TabIndex = 112
        Me.lblFilterC.Text = ""
        Me.lblFilterC.TextKey = ""
        '
        'lblFilterG
        '
        Me.lblFilterG.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterG.ForeColor = System.Drawing.Color.Black
        Me.lblFilterG.Location = New System.Drawing.Point(15, 252)
        Me.lblFilterG.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblFilterG.Name = "lblFilterG"
        Me.lblFilterG.Size = New System.Drawing.Size(50, 23)
        Me.lblFilterG.TabIndex = 112
        Me.lblFilterG.Text = ""
        Me.lblFilterG.TextKey = ""
        '
        'lblFilterH
        '
        Me.lblFilterH.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterH.ForeColor = System.Drawing.Color.Black
        Me.lblFilterH.Location = New System.Drawing.Point(15, 280)
        Me.lblFilterH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblFilterH.Name = "lblFilterH"
        Me.lblFilterH.Size = New System.Drawing.Size(50, 23)
        Me.lblFilterH.TabIndex = 112
        Me.lblFilterH.Text = ""
        Me.lblFilterH.TextKey = ""
        '
        'txtFilterCVon
        '
        Me.txtFilterCVon.Abstand = 0
        Me.txtFilterCVon.AbstandZeile = 23
        Me.txtFilterCVon.Aktiv = True
        Me.txtFilterCVon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterCVon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterCVon.AutoSize = False
        Me.txtFilterCVon.ForeColor = System.Drawing.Color.Black
        Me.txtFilterCVon.Formatieren = True
        Me.txtFilterCVon.Location = New System.Drawing.Point(40, 146)
        Me.txtFilterCVon.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterCVon.MaxLength = 6
        Me.txtFilterCVon.Name = "txtFilterCVon"
        Me.txtFilterCVon.NurZahlen = True
        Me.txtFilterCVon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterCVon.Size = New System.Drawing.Size(100, 23)
        Me.txtFilterCVon.TabIndex = 113
        Me.txtFilterCVon.Tag = Nothing
        Me.txtFilterCVon.TextDesc = ""
        Me.txtFilterCVon.TextFormat = ""
        Me.txtFilterCVon.TextUnit = ""
        Me.txtFilterCVon.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtFilterCVon.WidthDesc = 50
        Me.txtFilterCVon.WidthUnit = 0
        Me.txtFilterCVon.WidthValue = 50
        '
        'txtFilterCBis
        '
        Me.txtFilterCBis.Abstand = 0
        Me.txtFilterCBis.AbstandZeile = 23
        Me.txtFilterCBis.Aktiv = True
        Me.txtFilterCBis.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterCBis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterCBis.AutoSize = False
        Me.txtFilterCBis.ForeColor = System.Drawing.Color.Black
        Me.txtFilterCBis.Formatieren = True
        Me.txtFilterCBis.Location = New System.Drawing.Point(147, 146)
        Me.txtFilterCBis.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterCBis.MaxLength = 6
        Me.txtFilterCBis.Name = "txtFilterCBis"
        Me.txtFilterCBis.NurZahlen = True
        Me.txtFilterCBis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterCBis.Size = New System.Drawing.Size(110, 23)
        Me.txtFilterCBis.TabIndex = 114
        Me.txtFilterCBis.Tag = Nothing
        Me.txtFilterCBis.TextDesc = ""
        Me.txtFilterCBis.TextFormat = ""
        Me.txtFilterCBis.TextUnit = ""
        Me.txtFilterCBis.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtFilterCBis.WidthDesc = 30
        Me.txtFilterCBis.WidthUnit = 30
        Me.txtFilterCBis.WidthValue = 50
        '
        'txtFilterGVon
        '
        Me.txtFilterGVon.Abstand = 0
        Me.txtFilterGVon.AbstandZeile = 23
        Me.txtFilterGVon.Aktiv = True
        Me.txtFilterGVon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterGVon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterGVon.AutoSize = False
        Me.txtFilterGVon.ForeColor = System.Drawing.Color.Black
        Me.txtFilterGVon.Formatieren = True
        Me.txtFilterGVon.Location = New System.Drawing.Point(65, 252)
        Me.txtFilterGVon.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterGVon.MaxLength = 6
        Me.txtFilterGVon.MaxValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterGVon.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterGVon.Name = "txtFilterGVon"
        Me.txtFilterGVon.NurZahlen = True
        Me.txtFilterGVon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterGVon.Size = New System.Drawing.Size(85, 23)
        Me.txtFilterGVon.TabIndex = 113
        Me.txtFilterGVon.Tag = Nothing
        Me.txtFilterGVon.TextDesc = ""
        Me.txtFilterGVon.TextUnit = ""
        Me.txtFilterGVon.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtFilterGVon.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtFilterGVon.WidthDesc = 50
        Me.txtFilterGVon.WidthUnit = 0
        Me.txtFilterGVon.WidthValue = 35
        '
        'txtFilterGBis
        '
        Me.txtFilterGBis.Abstand = 0
        Me.txtFilterGBis.AbstandZeile = 23
        Me.txtFilterGBis.Aktiv = True
        Me.txtFilterGBis.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterGBis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterGBis.AutoSize = False
        Me.txtFilterGBis.ForeColor = System.Drawing.Color.Black
        Me.txtFilterGBis.Formatieren = True
        Me.txtFilterGBis.Location = New System.Drawing.Point(155, 252)
        Me.txtFilterGBis.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterGBis.MaxLength = 6
        Me.txtFilterGBis.MaxValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterGBis.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterGBis.Name = "txtFilterGBis"
        Me.txtFilterGBis.NurZahlen = True
        Me.txtFilterGBis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterGBis.Size = New System.Drawing.Size(95, 23)
        Me.txtFilterGBis.TabIndex = 114
        Me.txtFilterGBis.Tag = Nothing
        Me.txtFilterGBis.TextDesc = ""
        Me.txtFilterGBis.TextUnit = ""
        Me.txtFilterGBis.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtFilterGBis.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtFilterGBis.WidthDesc = 30
        Me.txtFilterGBis.WidthUnit = 30
        Me.txtFilterGBis.WidthValue = 35
        '
        'txtFilterHVon
        '
        Me.txtFilterHVon.Abstand = 0
        Me.txtFilterHVon.AbstandZeile = 23
        Me.txtFilterHVon.Aktiv = True
        Me.txtFilterHVon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterHVon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterHVon.AutoSize = False
        Me.txtFilterHVon.ForeColor = System.Drawing.Color.Black
        Me.txtFilterHVon.Formatieren = True
        Me.txtFilterHVon.Location = New System.Drawing.Point(65, 280)
        Me.txtFilterHVon.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterHVon.MaxLength = 6
        Me.txtFilterHVon.MaxValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterHVon.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterHVon.Name = "txtFilterHVon"
        Me.txtFilterHVon.NurZahlen = True
        Me.txtFilterHVon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterHVon.Size = New System.Drawing.Size(85, 23)
        Me.txtFilterHVon.TabIndex = 113
        Me.txtFilterHVon.Tag = Nothing
        Me.txtFilterHVon.TextDesc = ""
        Me.txtFilterHVon.TextUnit = ""
        Me.txtFilterHVon.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtFilterHVon.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtFilterHVon.WidthDesc = 50
        Me.txtFilterHVon.WidthUnit = 0
        Me.txtFilterHVon.WidthValue = 35
        '
        'txtFilterHBis
        '
        Me.txtFilterHBis.Abstand = 0
        Me.txtFilterHBis.AbstandZeile = 23
        Me.txtFilterHBis.Aktiv = True
        Me.txtFilterHBis.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterHBis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterHBis.AutoSize = False
        Me.txtFilterHBis.ForeColor = System.Drawing.Color.Black
        Me.txtFilterHBis.Formatieren = True
        Me.txtFilterHBis.Location = New System.Drawing.Point(155, 280)
        Me.txtFilterHBis.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterHBis.MaxLength = 6
        Me.txtFilterHBis.MaxValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterHBis.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFilterHBis.Name = "txtFilterHBis"
        Me.txtFilterHBis.NurZahlen = True
        Me.txtFilterHBis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterHBis.Size = New System.Drawing.Size(95, 23)
        Me.txtFilterHBis.TabIndex = 114
        Me.txtFilterHBis.Tag = Nothing
        Me.txtFilterHBis.TextDesc = ""
        Me.txtFilterHBis.TextUnit = ""
        Me.txtFilterHBis.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtFilterHBis.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtFilterHBis.WidthDesc = 30
        Me.txtFilterHBis.WidthUnit = 30
        Me.txtFilterHBis.WidthValue = 35
        '
        'lblFilterB
        '
        Me.lblFilterB.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterB.ForeColor = System.Drawing.Color.Black
        Me.lblFilterB.Location = New System.Drawing.Point(15, 76)
        Me.lblFilterB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblFilterB.Name = "lblFilterB"
        Me.lblFilterB.Size = New System.Drawing.Size(181, 23)
        Me.lblFilterB.TabIndex = 109
        Me.lblFilterB.Text = ""
        Me.lblFilterB.TextKey = ""
        '
        'txtFilterBVon
        '
        Me.txtFilterBVon.Abstand = 0
        Me.txtFilterBVon.AbstandZeile = 23
        Me.txtFilterBVon.Aktiv = True
        Me.txtFilterBVon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterBVon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterBVon.AutoSize = False
        Me.txtFilterBVon.ForeColor = System.Drawing.Color.Black
        Me.txtFilterBVon.Formatieren = True
        Me.txtFilterBVon.Location = New System.Drawing.Point(40, 98)
        Me.txtFilterBVon.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterBVon.MaxLength = 6
        Me.txtFilterBVon.Name = "txtFilterBVon"
        Me.txtFilterBVon.NurZahlen = True
        Me.txtFilterBVon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterBVon.Size = New System.Drawing.Size(100, 23)
        Me.txtFilterBVon.TabIndex = 110
        Me.txtFilterBVon.Tag = Nothing
        Me.txtFilterBVon.TextDesc = ""
        Me.txtFilterBVon.TextFormat = ""
        Me.txtFilterBVon.TextUnit = ""
        Me.txtFilterBVon.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtFilterBVon.WidthDesc = 50
        Me.txtFilterBVon.WidthUnit = 0
        Me.txtFilterBVon.WidthValue = 50
        '
        'txtFilterBBis
        '
        Me.txtFilterBBis.Abstand = 0
        Me.txtFilterBBis.AbstandZeile = 23
        Me.txtFilterBBis.Aktiv = True
        Me.txtFilterBBis.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterBBis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterBBis.AutoSize = False
        Me.txtFilterBBis.ForeColor = System.Drawing.Color.Black
        Me.txtFilterBBis.Formatieren = True
        Me.txtFilterBBis.Location = New System.Drawing.Point(147, 98)
        Me.txtFilterBBis.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterBBis.MaxLength = 6
        Me.txtFilterBBis.Name = "txtFilterBBis"
        Me.txtFilterBBis.NurZahlen = True
        Me.txtFilterBBis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterBBis.Size = New System.Drawing.Size(110, 23)
        Me.txtFilterBBis.TabIndex = 111
        Me.txtFilterBBis.Tag = Nothing
        Me.txtFilterBBis.TextDesc = ""
        Me.txtFilterBBis.TextFormat = ""
        Me.txtFilterBBis.TextUnit = ""
        Me.txtFilterBBis.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtFilterBBis.WidthDesc = 30
        Me.txtFilterBBis.WidthUnit = 30
        Me.txtFilterBBis.WidthValue = 50
        '
        'lblFilterA
        '
        Me.lblFilterA.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterA.ForeColor = System.Drawing.Color.Black
        Me.lblFilterA.Location = New System.Drawing.Point(15, 28)
        Me.lblFilterA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblFilterA.Name = "lblFilterA"
        Me.lblFilterA.Size = New System.Drawing.Size(157, 23)
        Me.lblFilterA.TabIndex = 106
        Me.lblFilterA.Text = ""
        Me.lblFilterA.TextKey = ""
        '
        'txtFilterAVon
        '
        Me.txtFilterAVon.Abstand = 0
        Me.txtFilterAVon.AbstandZeile = 23
        Me.txtFilterAVon.Aktiv = True
        Me.txtFilterAVon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterAVon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterAVon.AutoSize = False
        Me.txtFilterAVon.ForeColor = System.Drawing.Color.Black
        Me.txtFilterAVon.Formatieren = True
        Me.txtFilterAVon.Location = New System.Drawing.Point(40, 50)
        Me.txtFilterAVon.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterAVon.MaxLength = 6
        Me.txtFilterAVon.Name = "txtFilterAVon"
        Me.txtFilterAVon.NurZahlen = True
        Me.txtFilterAVon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterAVon.Size = New System.Drawing.Size(100, 23)
        Me.txtFilterAVon.TabIndex = 107
        Me.txtFilterAVon.Tag = Nothing
        Me.txtFilterAVon.TextDesc = ""
        Me.txtFilterAVon.TextFormat = ""
        Me.txtFilterAVon.TextUnit = ""
        Me.txtFilterAVon.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtFilterAVon.WidthDesc = 50
        Me.txtFilterAVon.WidthUnit = 0
        Me.txtFilterAVon.WidthValue = 50
        '
        'txtFilterABis
        '
        Me.txtFilterABis.Abstand = 0
        Me.txtFilterABis.AbstandZeile = 23
        Me.txtFilterABis.Aktiv = True
        Me.txtFilterABis.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFilterABis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFilterABis.AutoSize = False
        Me.txtFilterABis.ForeColor = System.Drawing.Color.Black
        Me.txtFilterABis.Formatieren = True
        Me.txtFilterABis.Location = New System.Drawing.Point(147, 50)
        Me.txtFilterABis.LocationDesc = New System.Drawing.Point(0, 0)
        Me.txtFilterABis.MaxLength = 6
        Me.txtFilterABis.Name = "txtFilterABis"
        Me.txtFilterABis.NurZahlen = True
        Me.txtFilterABis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFilterABis.Size = New System.Drawing.Size(105, 23)
        Me.txtFilterABis.TabIndex = 108
        Me.txtFilterABis.Tag = Nothing
        Me.txtFilterABis.TextDesc = ""
        Me.txtFilterABis.TextFormat = ""
        Me.txtFilterABis.TextUnit = ""
        Me.txtFilterABis.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtFilterABis.WidthDesc = 25
        Me.txtFilterABis.WidthUnit = 30
        Me.txtFilterABis.WidthValue = 50
        '
        'lblFilterF
        '
        Me.lblFilterF.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterF.ForeColor = System.Drawing.Color.Black
        Me.lblFilterF.Location = New System.Drawing.Point(15, 224)
        Me.lblFilterF.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblFilterF.Name = "lblFilterF"
        Me.lblFilterF.Size = New System.Drawing.Size(63, 23)
        Me.lblFilterF.TabIndex = 105
        Me.lblFilterF.Text = ""
        Me.lblFilterF.TextKey = ""
        '
        'lblFilterE
        '
        Me.lblFilterE.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterE.ForeColor = System.Drawing.Color.Black
        Me.lblFilterE.Location = New System.Drawing.Point(15, 196)
        Me.lblFilterE.Margin = New System.Windows.Forms.Padding(2, 5, 0, 0)
        Me.lblFilterE.Name = "lblFilterE"
        Me.lblFilterE.Size = New System.Drawing.Size(75, 23)
        Me.lblFilterE.TabIndex = 104
        Me.lblFilterE.Text = ""
        Me.lblFilterE.TextKey = ""
        '
        'btnFiltern
        '
        Me.btnFiltern.Aktiv = True
        Me.btnFiltern.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFiltern.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnFiltern.BackgroundImage = CType(resources.GetObject("btnFiltern.BackgroundImage"), System.Drawing.Image)
        Me.btnFiltern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFiltern.FokusAnzeigen = False
        Me.btnFiltern.ForeColor = System.Drawing.Color.Black
        Me.btnFiltern.ForeColorHover = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFiltern.Location = New System.Drawing.Point(243, 49)
        Me.btnFiltern.Name = "btnFiltern"
        Me.btnFiltern.Size = New System.Drawing.Size(120, 43)
        Me.btnFiltern.TabIndex = 101
        Me.btnFiltern.Tag = ""
        Me.btnFiltern.Visible = False
        '
        'btnZuruecksetzen
        '
        Me.btnZuruecksetzen.Aktiv = True
        Me.btnZuruecksetzen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnZuruecksetzen.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnZuruecksetzen.BackgroundImage = CType(resources.GetObject("btnZuruecksetzen.BackgroundImage"), System.Drawing.Image)
        Me.btnZuruecksetzen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZuruecksetzen.ForeColor = System.Drawing.Color.Black
        Me.btnZuruecksetzen.ForeColorHover = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZuruecksetzen.Location = New System.Drawing.Point(366, 322)
        Me.btnZuruecksetzen.Name = "btnZuruecksetzen"
        Me.btnZuruecksetzen.Size = New System.Drawing.Size(105, 23)
        Me.btnZuruecksetzen.TabIndex = 103
        Me.btnZuruecksetzen.Tag = ""
        Me.btnZuruecksetzen.Visible = False
        '
        'cbFilterE
        '
        Me.cbFilterE.ForeColor = System.Drawing.Color.Black
        Me.cbFilterE.Location = New System.Drawing.Point(0, 196)
        Me.cbFilterE.Name = "cbFilterE"
        Me.cbFilterE.Size = New System.Drawing.Size(15, 25)
        Me.cbFilterE.TabIndex = 121
        Me.cbFilterE.UseVisualStyleBackColor = True
        '
        'cbFilterF
        '
        Me.cbFilterF.ForeColor = System.Drawing.Color.Black
        Me.cbFilterF.Location = New System.Drawing.Point(0, 224)
        Me.cbFilterF.Name = "cbFilterF"
        Me.cbFilterF.Size = New System.Drawing.Size(15, 23)
        Me.cbFilterF.TabIndex = 122
        Me.cbFilterF.UseVisualStyleBackColor = True
        '
        'cbFilterA
        '
        Me.cbFilterA.ForeColor = System.Drawing.Color.Black
        Me.cbFilterA.Location = New System.Drawing.Point(0, 28)
        Me.cbFilterA.Name = "cbFilterA"
        Me.cbFilterA.Size = New System.Drawing.Size(15, 23)
        Me.cbFilterA.TabIndex = 123
        Me.cbFilterA.UseVisualStyleBackColor = True
        '
        'cbFilterB
        '
        Me.cbFilterB.ForeColor = System.Drawing.Color.Black
        Me.cbFilterB.Location = New System.Drawing.Point(0, 76)
        Me.cbFilterB.Name = "cbFilterB"
        Me.cbFilterB.Size = New System.Drawing.Size(15, 23)
        Me.cbFilterB.TabIndex = 124
        Me.cbFilterB.UseVisualStyleBackColor = True
        '
        'cbFilterC
        '
        Me.cbFilterC.ForeColor = System.Drawing.Color.Black
        Me.cbFilterC.Location = New System.Drawing.Point(0, 124)
        Me.cbFilterC.Name = "cbFilterC"
        Me.cbFilterC.Size = New System.Drawing.Size(15, 23)
        Me.cbFilterC.TabIndex = 125
        Me.cbFilterC.UseVisualStyleBackColor = True
        '
        'cbFilterG
        '
        Me.cbFilterG.ForeColor = System.Drawing.Color.Black
        Me.cbFilterG.Location = New System.Drawing.Point(0, 252)
        Me.cbFilterG.Name = "cbFilterG"
        Me.cbFilterG.Size = New System.Drawing.Size(15, 23)
        Me.cbFilterG.TabIndex = 125
        Me.cbFilterG.UseVisualStyleBackColor = True
        '
        'cbFilterH
        '
        Me.cbFilterH.ForeColor = System.Drawing.Color.Black
        Me.cbFilterH.Location = New System.Drawing.Point(0, 280)
        Me.cbFilterH.Name = "cbFilterH"
        Me.cbFilterH.Size = New System.Drawing.Size(15, 23)
        Me.cbFilterH.TabIndex = 125
        Me.cbFilterH.UseVisualStyleBackColor = True
        '
        'lblErgebnis
        '
        Me.lblErgebnis.BackColor = System.Drawing.Color.Transparent
        Me.lblErgebnis.ForeColor = System.Drawing.Color.Black
        Me.lblErgebnis.Location = New System.Drawing.Point(0, 308)
        Me.lblErgebnis.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblErgebnis.Name = "lblErgebnis"
        Me.lblErgebnis.Size = New System.Drawing.Size(142, 23)
        Me.lblErgebnis.TabIndex = 126
        Me.lblErgebnis.Text = ""
        Me.lblErgebnis.TextKey = ""
        '
        'lblErgebnisHinweis
        '
        Me.lblErgebnisHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblErgebnisHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblErgebnisHinweis.Location = New System.Drawing.Point(0, 306)
        Me.lblErgebnisHinweis.Name = "lblErgebnisHinweis"
        Me.lblErgebnisHinweis.Size = New System.Drawing.Size(160, 28)
        Me.lblErgebnisHinweis.TabIndex = 127
        Me.lblErgebnisHinweis.Text = ""
        Me.lblErgebnisHinweis.TextKey = ""
        '
        'lblmAnzahlErgebnis
        '
        Me.lblmAnzahlErgebnis.AutoSize = True
        Me.lblmAnzahlErgebnis.BackColor = System.Drawing.Color.Transparent
        Me.lblmAnzahlErgebnis.ForeColor = System.Drawing.Color.Black
        Me.lblmAnzahlErgebnis.Format = Nothing
        Me.lblmAnzahlErgebnis.Location = New System.Drawing.Point(161, 306)
        Me.lblmAnzahlErgebnis.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.lblmAnzahlErgebnis.MinimumSize = New System.Drawing.Size(35, 23)
        Me.lblmAnzahlErgebnis.Name = "lblmAnzahlErgebnis"
        Me.lblmAnzahlErgebnis.Size = New System.Drawing.Size(35, 23)
        Me.lblmAnzahlErgebnis.TabIndex = 128
        Me.lblmAnzahlErgebnis.Text = ""
        Me.lblmAnzahlErgebnis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmAnzahlErgebnis.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cmboFilterVariante
        '
        Me.cmboFilterVariante.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterVariante.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterVariante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboFilterVariante.DropDownWidth = 200
        Me.cmboFilterVariante.ForeColor = System.Drawing.Color.Black
        Me.cmboFilterVariante.Location = New System.Drawing.Point(135, 0)
        Me.cmboFilterVariante.Name = "cmboFilterVariante"
        Me.cmboFilterVariante.Size = New System.Drawing.Size(127, 23)
        Me.cmboFilterVariante.Sorted = True
        Me.cmboFilterVariante.TabIndex = 129
        '
        'lblFilterVariante
        '
        Me.lblFilterVariante.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterVariante.ForeColor = System.Drawing.Color.Black
        Me.lblFilterVariante.Location = New System.Drawing.Point(0, 0)
        Me.lblFilterVariante.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblFilterVariante.Name = "lblFilterVariante"
        Me.lblFilterVariante.Size = New System.Drawing.Size(83, 23)
        Me.lblFilterVariante.TabIndex = 130
        Me.lblFilterVariante.Text = ""
        Me.lblFilterVariante.TextKey = ""
        '
        'lblHinweis
        '
        Me.lblHinweis.AutoSize = True
        Me.lblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblHinweis.Location = New System.Drawing.Point(15, 4)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(0, 15)
        Me.lblHinweis.TabIndex = 131
        Me.lblHinweis.TextKey = Nothing
        '
        'cbFilterD
        '
        Me.cbFilterD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbFilterD.ForeColor = System.Drawing.Color.Black
        Me.cbFilterD.Location = New System.Drawing.Point(0, 170)
        Me.cbFilterD.Name = "cbFilterD"
        Me.cbFilterD.Size = New System.Drawing.Size(94, 23)
        Me.cbFilterD.TabIndex = 132
        Me.cbFilterD.Text = ""
        Me.cbFilterD.TextKey = ""
        Me.cbFilterD.UseVisualStyleBackColor = True
        '
        'cbFilterDAlternativ
        '
        Me.cbFilterDAlternativ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbFilterDAlternativ.ForeColor = System.Drawing.Color.Black
        Me.cbFilterDAlternativ.Location = New System.Drawing.Point(0, 170)
        Me.cbFilterDAlternativ.Name = "cbFilterDAlternativ"
        Me.cbFilterDAlternativ.Size = New System.Drawing.Size(94, 23)
        Me.cbFilterDAlternativ.TabIndex = 132
        Me.cbFilterDAlternativ.Text = ""
        Me.cbFilterDAlternativ.TextKey = ""
        Me.cbFilterDAlternativ.UseVisualStyleBackColor = True
        '
        'cmboFilterD
        '
        Me.cmboFilterD.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterD.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmboFilterD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboFilterD.DropDownWidth = 120
        Me.cmboFilterD.ForeColor = System.Drawing.Color.Black
        Me.cmboFilterD.Location = New System.Drawing.Point(135, 170)
        Me.cmboFilterD.Name = "cmboFilterD"
        Me.cmboFilterD.Size = New System.Drawing.Size(120, 23)
        Me.cmboFilterD.Sorted = True
        Me.cmboFilterD.TabIndex = 133
        '
        'UserFilterPVModule
        '
        Me.BackColor = System.Drawing.Color.White
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.cmboFilterD)
        Me.Controls.Add(Me.cbFilterD)
        Me.Controls.Add(Me.cbFilterDAlternativ)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.lblFilterVariante)
        Me.Controls.Add(Me.cmboFilterVariante)
        Me.Controls.Add(Me.txtFilterBVon)
        Me.Controls.Add(Me.txtFilterAVon)
        Me.Controls.Add(Me.cmboFilterF)
        Me.Controls.Add(Me.lblmAnzahlErgebnis)
        Me.Controls.Add(Me.cmboFilterE)
        Me.Controls.Add(Me.cbFilterE)
        Me.Controls.Add(Me.lblZusatz1)
        Me.Controls.Add(Me.lblZusatz2)
        Me.Controls.Add(Me.cmboZusatz1)
        Me.Controls.Add(Me.cmboZusatz2)
        Me.Controls.Add(Me.lblFilterC)
        Me.Controls.Add(Me.lblFilterG)
        Me.Controls.Add(Me.lblFilterH)
        Me.Controls.Add(Me.txtFilterCVon)
        Me.Controls.Add(Me.txtFilterCBis)
        Me.Controls.Add(Me.txtFilterGVon)
        Me.Controls.Add(Me.txtFilterGBis)
        Me.Controls.Add(Me.txtFilterHVon)
        Me.Controls.Add(Me.txtFilterHBis)
        Me.Controls.Add(Me.lblFilterB)
        Me.Controls.Add(Me.txtFilterBBis)
        Me.Controls.Add(Me.lblFilterA)
        Me.Controls.Add(Me.txtFilterABis)
        Me.Controls.Add(Me.lblFilterF)
        Me.Controls.Add(Me.lblFilterE)
        Me.Controls.Add(Me.btnZuruecksetzen)
        Me.Controls.Add(Me.cbFilterF)
        Me.Controls.Add(Me.cbFilterA)
        Me.Controls.Add(Me.cbFilterB)
        Me.Controls.Add(Me.cbFilterC)
        Me.Controls.Add(Me.cbFilterG)
        Me.Controls.Add(Me.cbFilterH)
        Me.Controls.Add(Me.btnFiltern)
        Me.Controls.Add(Me.lblErgebnisHinweis)
        Me.Controls.Add(Me.lblErgebnis)
        Me.Name = "UserFilterPVModule"
        Me.Size = New System.Drawing.Size(542, 402)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblErgebnis As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblErgebnisHinweis As Galnelio.Controls.LabelLanguage
    Friend WithEvents cmboZusatz2 As Galnelio.Controls.ComboBox
    Friend WithEvents cmboZusatz1 As Galnelio.Controls.ComboBox
    Friend WithEvents cmboFilterE As Galnelio.Controls.ComboBox
    Friend WithEvents cmboFilterF As Galnelio.Controls.ComboBox
    Friend WithEvents lblFilterE As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblFilterF As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblFilterA As Galnelio.Controls.LabelLanguage
    Friend WithEvents txtFilterABis As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtFilterBBis As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtFilterHBis As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtFilterHVon As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtFilterGBis As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtFilterGVon As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents lblFilterB As Galnelio.Controls.LabelLanguage
    Friend WithEvents txtFilterCBis As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtFilterCVon As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblFilterH As Galnelio.Controls.LabelLanguage
    Friend WithEvents txtFilterAVon As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtFilterBVon As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblFilterG As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblFilterC As Galnelio.Controls.LabelLanguage
    Friend WithEvents btnFiltern As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnZuruecksetzen As Galnelio.Controls.ButtonNavLanguage
    Friend WithEvents cbFilterH As System.Windows.Forms.CheckBox
    Friend WithEvents cbFilterG As System.Windows.Forms.CheckBox
    Friend WithEvents cbFilterC As System.Windows.Forms.CheckBox
    Friend WithEvents cbFilterB As System.Windows.Forms.CheckBox
    Friend WithEvents cbFilterA As System.Windows.Forms.CheckBox
    Friend WithEvents cbFilterF As System.Windows.Forms.CheckBox
    Friend WithEvents cbFilterE As System.Windows.Forms.CheckBox
    Friend WithEvents lblZusatz2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblZusatz1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblmAnzahlErgebnis As Galnelio.Controls.LabelMaskedLanguage
    Friend WithEvents cmboFilterVariante As Galnelio.Controls.ComboBox
    Friend WithEvents lblFilterVariante As Galnelio.Controls.LabelLanguage
    Friend WithEvents lblHinweis As Galnelio.Controls.LabelLanguage
    Friend WithEvents cbFilterDAlternativ As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cbFilterD As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents cmboFilterD As Galnelio.Controls.ComboBox
End Class
End Namespace
