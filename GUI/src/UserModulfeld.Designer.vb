Partial Class UserModulfeld
    Inherits Galnelio.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserModulfeld))
        Me.rdoModus1 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.rdoModus2 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.rdoModus3 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.rdoModus4 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.pnlOption = New Galnelio.Controls.Panel()
        Me.rdoOptionA = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.rdoOptionB = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.txtMass1 = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtMass2 = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtMass3 = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtMass4 = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtWert1 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtWert2 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.txtWert3 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.pnlFeld = New Galnelio.Controls.Panel()
        Me.rdoFeldMasse = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.rdoFeldAuswahl = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.cboFeldAuswahl = New Galnelio.Controls.ComboBox()
        Me.txtFeldWert1 = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.txtFeldWert2 = New Galnelio.Controls.TextboxDescValueUnitConverterLanguage()
        Me.btnNav = New Galnelio.Controls.ButtonNavLanguage()
        Me.txtWert1Zusatz = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.pnlOption.SuspendLayout()
        Me.pnlFeld.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdoModus1
        '
        Me.rdoModus1.Location = New System.Drawing.Point(8, 11)
        Me.rdoModus1.Name = "rdoModus1"
        Me.rdoModus1.Size = New System.Drawing.Size(170, 23)
        Me.rdoModus1.TabIndex = 55
        Me.rdoModus1.UseVisualStyleBackColor = True
        Me.rdoModus1.Text = ""
        '
        'rdoModus2
        '
        Me.rdoModus2.Location = New System.Drawing.Point(8, 66)
        Me.rdoModus2.Name = "rdoModus2"
        Me.rdoModus2.Size = New System.Drawing.Size(170, 23)
        Me.rdoModus2.TabIndex = 57
        Me.rdoModus2.UseVisualStyleBackColor = True
        Me.rdoModus2.Text = ""
        '
        'rdoModus3
        '
        Me.rdoModus3.Location = New System.Drawing.Point(8, 94)
        Me.rdoModus3.Name = "rdoModus3"
        Me.rdoModus3.Size = New System.Drawing.Size(170, 23)
        Me.rdoModus3.TabIndex = 59
        Me.rdoModus3.UseVisualStyleBackColor = True
        Me.rdoModus3.Text = ""
        '
        'rdoModus4
        '
        Me.rdoModus4.Checked = True
        Me.rdoModus4.Location = New System.Drawing.Point(8, 122)
        Me.rdoModus4.Name = "rdoModus4"
        Me.rdoModus4.Size = New System.Drawing.Size(170, 23)
        Me.rdoModus4.TabIndex = 61
        Me.rdoModus4.TabStop = True
        Me.rdoModus4.UseVisualStyleBackColor = True
        Me.rdoModus4.Text = ""
        '
        'pnlOption
        '
        Me.pnlOption.BackColor = System.Drawing.Color.Transparent
        Me.pnlOption.BackColor = System.Drawing.Color.Transparent
        Me.pnlOption.Controls.Add(Me.rdoOptionA)
        Me.pnlOption.Controls.Add(Me.rdoOptionB)
        Me.pnlOption.Location = New System.Drawing.Point(0, 254)
        Me.pnlOption.Name = "pnlOption"
        Me.pnlOption.Size = New System.Drawing.Size(342, 61)
        Me.pnlOption.TabIndex = 69
        '
        'rdoOptionA
        '
        Me.rdoOptionA.Checked = True
        Me.rdoOptionA.Location = New System.Drawing.Point(8, 6)
        Me.rdoOptionA.Name = "rdoOptionA"
        Me.rdoOptionA.Size = New System.Drawing.Size(275, 20)
        Me.rdoOptionA.TabIndex = 0
        Me.rdoOptionA.TabStop = True
        Me.rdoOptionA.Tag = ""
        Me.rdoOptionA.Text = ""
        Me.rdoOptionA.UseVisualStyleBackColor = True
        '
        'rdoOptionB
        '
        Me.rdoOptionB.Location = New System.Drawing.Point(8, 32)
        Me.rdoOptionB.Name = "rdoOptionB"
        Me.rdoOptionB.Size = New System.Drawing.Size(275, 20)
        Me.rdoOptionB.TabIndex = 1
        Me.rdoOptionB.TabStop = True
        Me.rdoOptionB.Tag = ""
        Me.rdoOptionB.Text = ""
        Me.rdoOptionB.UseVisualStyleBackColor = True
        '
        'txtMass4
        '
        Me.txtMass4.DescriptionLeft = 0
        Me.txtMass4.ControlHeight = 23
        Me.txtMass4.AutoTranslate = True
        Me.txtMass4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMass4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMass4.Location = New System.Drawing.Point(31, 405)
        Me.txtMass4.LocationOffset = New System.Drawing.Point(0, 0)
        Me.txtMass4.Name = "txtMass4"
        Me.txtMass4.OnlyPositive = True
        Me.txtMass4.PasswordChar = ChrW(0)
        Me.txtMass4.Size = New System.Drawing.Size(290, 23)
        Me.txtMass4.TabIndex = 7
        Me.txtMass4.Text = Nothing
        Me.txtMass4.DescriptionText = ""
        Me.txtMass4.UnitText = ""
        Me.txtMass4.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtMass4.Maske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtMass4.DescriptionWidth = 150
        Me.txtMass4.UnitWidth = 40
        '
        'txtMass3
        '
        Me.txtMass3.DescriptionLeft = 0
        Me.txtMass3.ControlHeight = 23
        Me.txtMass3.AutoTranslate = True
        Me.txtMass3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMass3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMass3.Location = New System.Drawing.Point(31, 377)
        Me.txtMass3.LocationOffset = New System.Drawing.Point(0, 0)
        Me.txtMass3.MaxLength = 6
        Me.txtMass3.Name = "txtMass3"
        Me.txtMass3.OnlyPositive = True
        Me.txtMass3.PasswordChar = ChrW(0)
        Me.txtMass3.Size = New System.Drawing.Size(290, 23)
        Me.txtMass3.TabIndex = 6
        Me.txtMass3.Text = Nothing
        Me.txtMass3.DescriptionText = ""
        Me.txtMass3.UnitText = ""
        Me.txtMass3.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtMass3.Maske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtMass3.DescriptionWidth = 150
        Me.txtMass3.UnitWidth = 40
        '
        'txtMass1
        '
        Me.txtMass1.DescriptionLeft = 0
        Me.txtMass1.ControlHeight = 23
        Me.txtMass1.AutoTranslate = True
        Me.txtMass1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMass1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMass1.Location = New System.Drawing.Point(31, 321)
        Me.txtMass1.LocationOffset = New System.Drawing.Point(0, 0)
        Me.txtMass1.MaxLength = 6
        Me.txtMass1.Name = "txtMass1"
        Me.txtMass1.OnlyPositive = True
        Me.txtMass1.PasswordChar = ChrW(0)
        Me.txtMass1.Size = New System.Drawing.Size(290, 23)
        Me.txtMass1.TabIndex = 4
        Me.txtMass1.Text = Nothing
        Me.txtMass1.DescriptionText = ""
        Me.txtMass1.UnitText = ""
        Me.txtMass1.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtMass1.Maske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtMass1.DescriptionWidth = 150
        Me.txtMass1.UnitWidth = 40
        '
        'txtMass2
        '
        Me.txtMass2.DescriptionLeft = 0
        Me.txtMass2.ControlHeight = 23
        Me.txtMass2.AutoTranslate = True
        Me.txtMass2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMass2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMass2.Location = New System.Drawing.Point(31, 349)
        Me.txtMass2.LocationOffset = New System.Drawing.Point(0, 0)
        Me.txtMass2.MaxLength = 6
        Me.txtMass2.Name = "txtMass2"
        Me.txtMass2.OnlyPositive = True
        Me.txtMass2.PasswordChar = ChrW(0)
        Me.txtMass2.Size = New System.Drawing.Size(290, 23)
        Me.txtMass2.TabIndex = 5
        Me.txtMass2.Text = Nothing
        Me.txtMass2.DescriptionText = ""
        Me.txtMass2.UnitText = ""
        Me.txtMass2.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtMass2.Maske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtMass2.DescriptionWidth = 150
        Me.txtMass2.UnitWidth = 40
        '
        'txtWert1
        '
        Me.txtWert1.DescriptionLeft = 0
        Me.txtWert1.ControlHeight = 23
        Me.txtWert1.AutoTranslate = True
        Me.txtWert1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert1.Location = New System.Drawing.Point(181, 10)
        Me.txtWert1.MaxLength = 4
        Me.txtWert1.Name = "txtWert1"
        Me.txtWert1.PasswordChar = ChrW(0)
        Me.txtWert1.Size = New System.Drawing.Size(140, 23)
        Me.txtWert1.TabIndex = 0
        Me.txtWert1.Text = Nothing
        Me.txtWert1.DescriptionText = ""
        Me.txtWert1.ToolTipText = ""
        Me.txtWert1.UnitText = ""
        Me.txtWert1.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.txtWert1.DescriptionWidth = 0
        Me.txtWert1.UnitWidth = 40
        '
        'txtWert1Zusatz
        '
        Me.txtWert1Zusatz.DescriptionLeft = 0
        Me.txtWert1Zusatz.ControlHeight = 23
        Me.txtWert1Zusatz.AutoTranslate = True
        Me.txtWert1Zusatz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert1Zusatz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert1Zusatz.Location = New System.Drawing.Point(24, 38)
        Me.txtWert1Zusatz.MaxLength = 4
        Me.txtWert1Zusatz.Name = "txtWert1Zusatz"
        Me.txtWert1Zusatz.PasswordChar = ChrW(0)
        Me.txtWert1Zusatz.Size = New System.Drawing.Size(290, 23)
        Me.txtWert1Zusatz.TabIndex = 1
        Me.txtWert1Zusatz.Text = Nothing
        Me.txtWert1Zusatz.DescriptionText = ""
        Me.txtWert1Zusatz.ToolTipText = ""
        Me.txtWert1Zusatz.UnitText = ""
        Me.txtWert1Zusatz.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.txtWert1Zusatz.DescriptionWidth = 157
        Me.txtWert1Zusatz.UnitWidth = 40
        '
        'txtWert2
        '
        Me.txtWert2.DescriptionLeft = 0
        Me.txtWert2.ControlHeight = 23
        Me.txtWert2.AutoTranslate = True
        Me.txtWert2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert2.Location = New System.Drawing.Point(181, 66)
        Me.txtWert2.MaxLength = 7
        Me.txtWert2.Name = "txtWert2"
        Me.txtWert2.PasswordChar = ChrW(0)
        Me.txtWert2.Size = New System.Drawing.Size(140, 23)
        Me.txtWert2.TabIndex = 2
        Me.txtWert2.Text = Nothing
        Me.txtWert2.DescriptionText = ""
        Me.txtWert2.ToolTipText = ""
        Me.txtWert2.UnitText = ""
        Me.txtWert2.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.txtWert2.DescriptionWidth = 0
        Me.txtWert2.UnitWidth = 40
        '
        'txtWert3
        '
        Me.txtWert3.DescriptionLeft = 0
        Me.txtWert3.ControlHeight = 23
        Me.txtWert3.AutoTranslate = True
        Me.txtWert3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWert3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWert3.Location = New System.Drawing.Point(181, 94)
        Me.txtWert3.MaxLength = 10
        Me.txtWert3.Name = "txtWert3"
        Me.txtWert3.PasswordChar = ChrW(0)
        Me.txtWert3.Size = New System.Drawing.Size(140, 23)
        Me.txtWert3.TabIndex = 3
        Me.txtWert3.Text = Nothing
        Me.txtWert3.DescriptionText = ""
        Me.txtWert3.ToolTipText = ""
        Me.txtWert3.UnitText = ""
        Me.txtWert3.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.txtWert3.DescriptionWidth = 0
        Me.txtWert3.UnitWidth = 40
        '
        'pnlFeld
        '
        Me.pnlFeld.BackColor = System.Drawing.Color.Transparent
        Me.pnlFeld.BackColor = System.Drawing.Color.Transparent
        Me.pnlFeld.Controls.Add(Me.rdoFeldAuswahl)
        Me.pnlFeld.Controls.Add(Me.rdoFeldMasse)
        Me.pnlFeld.Controls.Add(Me.cboFeldAuswahl)
        Me.pnlFeld.Controls.Add(Me.txtFeldWert1)
        Me.pnlFeld.Controls.Add(Me.txtFeldWert2)
        Me.pnlFeld.Location = New System.Drawing.Point(0, 150)
        Me.pnlFeld.Name = "pnlFeld"
        Me.pnlFeld.Size = New System.Drawing.Size(342, 98)
        Me.pnlFeld.TabIndex = 70
        '
        'rdoFeldAuswahl
        '
        Me.rdoFeldAuswahl.Location = New System.Drawing.Point(8, 66)
        Me.rdoFeldAuswahl.Name = "rdoFeldAuswahl"
        Me.rdoFeldAuswahl.Size = New System.Drawing.Size(20, 23)
        Me.rdoFeldAuswahl.TabIndex = 67
        Me.rdoFeldAuswahl.UseVisualStyleBackColor = True
        '
        'rdoFeldMasse
        '
        Me.rdoFeldMasse.Checked = True
        Me.rdoFeldMasse.Location = New System.Drawing.Point(8, 11)
        Me.rdoFeldMasse.Name = "rdoFeldMasse"
        Me.rdoFeldMasse.Size = New System.Drawing.Size(170, 23)
        Me.rdoFeldMasse.TabIndex = 66
        Me.rdoFeldMasse.TabStop = True
        Me.rdoFeldMasse.UseVisualStyleBackColor = True
        Me.rdoFeldMasse.Text = ""
        '
        'cboFeldAuswahl
        '
        Me.cboFeldAuswahl.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cboFeldAuswahl.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cboFeldAuswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeldAuswahl.FormattingEnabled = True
        Me.cboFeldAuswahl.Items.AddRange(New Object() {"", "", "", ""})
        Me.cboFeldAuswahl.Location = New System.Drawing.Point(31, 66)
        Me.cboFeldAuswahl.Name = "cboFeldAuswahl"
        Me.cboFeldAuswahl.Size = New System.Drawing.Size(252, 23)
        Me.cboFeldAuswahl.Sorted = True
        Me.cboFeldAuswahl.TabIndex = 2
        '
        'txtFeldWert1
        '
        Me.txtFeldWert1.DescriptionLeft = 0
        Me.txtFeldWert1.ControlHeight = 23
        Me.txtFeldWert1.AutoTranslate = True
        Me.txtFeldWert1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFeldWert1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFeldWert1.Location = New System.Drawing.Point(181, 10)
        Me.txtFeldWert1.MaxLength = 7
        Me.txtFeldWert1.Name = "txtFeldWert1"
        Me.txtFeldWert1.PasswordChar = ChrW(0)
        Me.txtFeldWert1.Size = New System.Drawing.Size(140, 23)
        Me.txtFeldWert1.TabIndex = 0
        Me.txtFeldWert1.Text = Nothing
        Me.txtFeldWert1.DescriptionText = ""
        Me.txtFeldWert1.UnitText = ""
        Me.txtFeldWert1.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtFeldWert1.Maske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtFeldWert1.DescriptionWidth = 0
        Me.txtFeldWert1.UnitWidth = 40
        '
        'txtFeldWert2
        '
        Me.txtFeldWert2.DescriptionLeft = 0
        Me.txtFeldWert2.ControlHeight = 23
        Me.txtFeldWert2.AutoTranslate = True
        Me.txtFeldWert2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFeldWert2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFeldWert2.Location = New System.Drawing.Point(24, 38)
        Me.txtFeldWert2.MaxLength = 7
        Me.txtFeldWert2.Name = "txtFeldWert2"
        Me.txtFeldWert2.PasswordChar = ChrW(0)
        Me.txtFeldWert2.Size = New System.Drawing.Size(290, 23)
        Me.txtFeldWert2.TabIndex = 1
        Me.txtFeldWert2.Text = Nothing
        Me.txtFeldWert2.DescriptionText = ""
        Me.txtFeldWert2.UnitText = ""
        Me.txtFeldWert2.UnitConverter = Galnelio.Controls.UnitConverterCollection.UnitConverterEnum.Laengeneinheiten
        Me.txtFeldWert2.Maske = Galnelio.Globals.Enums.Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
        Me.txtFeldWert2.DescriptionWidth = 157
        Me.txtFeldWert2.UnitWidth = 40
        '
        'btnNav
        '
        Me.btnNav.AutoTranslate = True
        Me.btnNav.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNav.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnNav.BackgroundImage = CType(resources.GetObject("btnNav.BackgroundImage"), System.Drawing.Image)
        Me.btnNav.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNav.Location = New System.Drawing.Point(161, 349)
        Me.btnNav.Name = "btnNav"
        Me.btnNav.Size = New System.Drawing.Size(160, 18)
        Me.btnNav.TabIndex = 72
        Me.btnNav.Text = ""
        Me.btnNav.ToolTipText = Nothing
        Me.btnNav.UseMnemonic = False
        '
        'UserModulfeld
        '
        Me.Controls.Add(Me.rdoModus1)
        Me.Controls.Add(Me.rdoModus2)
        Me.Controls.Add(Me.rdoModus3)
        Me.Controls.Add(Me.rdoModus4)
        Me.Controls.Add(Me.pnlOption)
        Me.Controls.Add(Me.txtMass4)
        Me.Controls.Add(Me.txtMass3)
        Me.Controls.Add(Me.txtMass1)
        Me.Controls.Add(Me.txtMass2)
        Me.Controls.Add(Me.txtWert1)
        Me.Controls.Add(Me.txtWert2)
        Me.Controls.Add(Me.txtWert3)
        Me.Controls.Add(Me.pnlFeld)
        Me.Controls.Add(Me.btnNav)
        Me.Controls.Add(Me.txtWert1Zusatz)
        Me.Name = "UserModulfeld"
        Me.Size = New System.Drawing.Size(345, 437)
        Me.pnlOption.ResumeLayout(False)
        Me.pnlFeld.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdoModus1 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents rdoModus2 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents rdoModus3 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents rdoModus4 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents pnlOption As Galnelio.Controls.Panel
    Friend WithEvents rdoOptionA As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents rdoOptionB As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents txtMass1 As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtMass2 As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtMass3 As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtMass4 As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtWert1 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtWert2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtWert3 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents pnlFeld As Galnelio.Controls.Panel
    Friend WithEvents rdoFeldMasse As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents rdoFeldAuswahl As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents cboFeldAuswahl As Galnelio.Controls.ComboBox
    Friend WithEvents txtFeldWert1 As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents txtFeldWert2 As Galnelio.Controls.TextboxDescValueUnitConverterLanguage
    Friend WithEvents btnNav As Galnelio.Controls.ButtonNavLanguage
    Friend WithEvents txtWert1Zusatz As Galnelio.Controls.TextBoxDescValueUnitLanguage

End Class
