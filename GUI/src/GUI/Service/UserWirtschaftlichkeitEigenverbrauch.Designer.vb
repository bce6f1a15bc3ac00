Namespace GUI.Service
Partial Class UserWirtschaftlichkeitEigenverbrauch
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserWirtschaftlichkeitEigenverbrauch))
        Me.lblStromnutzung = New Galnelio.Controls.LabelLanguage()
        Me.lblStromverbrauchsbudget = New Galnelio.Controls.LabelLanguage()
        Me.lblPVLeistungEinheit = New Galnelio.Controls.LabelLanguage()
        Me.lblZaehlerkostenBudget = New Galnelio.Controls.LabelLanguage()
        Me.lblEEGVergutungPrivatEinheit = New Galnelio.Controls.LabelLanguage()
        Me.lblWR_BDAc_kWhEinheit = New Galnelio.Controls.LabelLanguage()
        Me.ppiWR_BDAc_kWh = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.giEEGVergutungPrivat = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.nudZaehlerkosten = New Galnelio.Controls.NumericUpDown()
        Me.nudPVLeistung = New Galnelio.Controls.NumericUpDown()
        Me.giStromverbrauchPrivatBisher = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.lblWR_BDAc_kWh = New Galnelio.Controls.LabelLanguage()
        Me.lblEEGVergutungPrivat = New Galnelio.Controls.LabelLanguage()
        Me.lblZaehlerkosten = New Galnelio.Controls.LabelLanguage()
        Me.lblPVLeistung = New Galnelio.Controls.LabelLanguage()
        Me.lblStromverbrauchPrivatBisher = New Galnelio.Controls.LabelLanguage()
        Me.lblStromtarif = New Galnelio.Controls.LabelLanguage()
        Me.cbStromtarif = New Galnelio.Controls.ComboBoxLanguage()
        Me.ckbBestehendeStromanlage = New Galnelio.Controls.CheckBoxLanguage()
        Me.pbZaehlerkosten = New Galnelio.Controls.ButtonLanguage()
        Me.lblEigenverbrauchsanteilEinheit = New Galnelio.Controls.LabelLanguage()
        Me.giEigenverbrauchsanteil = New Galnelio.Controls.TextBoxMaskedLanguage()
        Me.lblEigenverbrauchsanteil = New Galnelio.Controls.LabelLanguage()
        Me.lblWechselrichter = New Galnelio.Controls.LabelLanguage()
        Me.cbWechselrichter = New Galnelio.Controls.ComboBoxLanguage()
        CType(Me.nudZaehlerkosten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPVLeistung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStromnutzung
        '
        Me.lblStromnutzung.BackColor = System.Drawing.Color.Transparent
        Me.lblStromnutzung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblStromnutzung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromnutzung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromnutzung.Location = New System.Drawing.Point(24, -2)
        Me.lblStromnutzung.Name = "lblStromnutzung"
        Me.lblStromnutzung.Size = New System.Drawing.Size(457, 26)
        Me.lblStromnutzung.TabIndex = 18
        Me.lblStromnutzung.Tag = "77"
        Me.lblStromnutzung.Text = "Stromnutzung"
        '
        'lblStromverbrauchsbudget
        '
        Me.lblStromverbrauchsbudget.BackColor = System.Drawing.Color.Transparent
        Me.lblStromverbrauchsbudget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblStromverbrauchsbudget.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromverbrauchsbudget.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromverbrauchsbudget.Location = New System.Drawing.Point(426, 57)
        Me.lblStromverbrauchsbudget.Name = "lblStromverbrauchsbudget"
        Me.lblStromverbrauchsbudget.Size = New System.Drawing.Size(66, 20)
        Me.lblStromverbrauchsbudget.TabIndex = 17
        Me.lblStromverbrauchsbudget.Tag = "1013"
        Me.lblStromverbrauchsbudget.Text = "[Euro]"
        '
        'lblPVLeistungEinheit
        '
        Me.lblPVLeistungEinheit.BackColor = System.Drawing.Color.Transparent
        Me.lblPVLeistungEinheit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblPVLeistungEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblPVLeistungEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblPVLeistungEinheit.Location = New System.Drawing.Point(426, 84)
        Me.lblPVLeistungEinheit.Name = "lblPVLeistungEinheit"
        Me.lblPVLeistungEinheit.Size = New System.Drawing.Size(66, 20)
        Me.lblPVLeistungEinheit.TabIndex = 16
        Me.lblPVLeistungEinheit.Tag = "[Einheit]"
        Me.lblPVLeistungEinheit.Text = "[Einheit]"
        '
        'lblZaehlerkostenBudget
        '
        Me.lblZaehlerkostenBudget.BackColor = System.Drawing.Color.Transparent
        Me.lblZaehlerkostenBudget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblZaehlerkostenBudget.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblZaehlerkostenBudget.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblZaehlerkostenBudget.Location = New System.Drawing.Point(426, 108)
        Me.lblZaehlerkostenBudget.Name = "lblZaehlerkostenBudget"
        Me.lblZaehlerkostenBudget.Size = New System.Drawing.Size(66, 20)
        Me.lblZaehlerkostenBudget.TabIndex = 15
        Me.lblZaehlerkostenBudget.Tag = "1013"
        Me.lblZaehlerkostenBudget.Text = "[Euro]"
        '
        'lblEEGVergutungPrivatEinheit
        '
        Me.lblEEGVergutungPrivatEinheit.BackColor = System.Drawing.Color.Transparent
        Me.lblEEGVergutungPrivatEinheit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblEEGVergutungPrivatEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEEGVergutungPrivatEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEEGVergutungPrivatEinheit.Location = New System.Drawing.Point(426, 159)
        Me.lblEEGVergutungPrivatEinheit.Name = "lblEEGVergutungPrivatEinheit"
        Me.lblEEGVergutungPrivatEinheit.Size = New System.Drawing.Size(66, 20)
        Me.lblEEGVergutungPrivatEinheit.TabIndex = 14
        Me.lblEEGVergutungPrivatEinheit.Tag = "[Einheit]"
        Me.lblEEGVergutungPrivatEinheit.Text = "[Einheit]"
        '
        'lblWR_BDAc_kWhEinheit
        '
        Me.lblWR_BDAc_kWhEinheit.BackColor = System.Drawing.Color.Transparent
        Me.lblWR_BDAc_kWhEinheit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblWR_BDAc_kWhEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblWR_BDAc_kWhEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblWR_BDAc_kWhEinheit.Location = New System.Drawing.Point(426, 186)
        Me.lblWR_BDAc_kWhEinheit.Name = "lblWR_BDAc_kWhEinheit"
        Me.lblWR_BDAc_kWhEinheit.Size = New System.Drawing.Size(66, 20)
        Me.lblWR_BDAc_kWhEinheit.TabIndex = 13
        Me.lblWR_BDAc_kWhEinheit.Tag = "[Einheit]"
        Me.lblWR_BDAc_kWhEinheit.Text = "[Einheit]"
        '
        'ppiWR_BDAc_kWh
        '
        Me.ppiWR_BDAc_kWh.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ppiWR_BDAc_kWh.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ppiWR_BDAc_kWh.DrawBorder = True
        Me.ppiWR_BDAc_kWh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ppiWR_BDAc_kWh.ForeColor = System.Drawing.Color.Black
        Me.ppiWR_BDAc_kWh.Location = New System.Drawing.Point(320, 188)
        Me.ppiWR_BDAc_kWh.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.ppiWR_BDAc_kWh.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ppiWR_BDAc_kWh.Name = "ppiWR_BDAc_kWh"
        Me.ppiWR_BDAc_kWh.PositiveOnly = True
        Me.ppiWR_BDAc_kWh.Size = New System.Drawing.Size(100, 21)
        Me.ppiWR_BDAc_kWh.TabIndex = 12
        Me.ppiWR_BDAc_kWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ppiWR_BDAc_kWh.Unit = ""
        Me.ppiWR_BDAc_kWh.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'giEEGVergutungPrivat
        '
        Me.giEEGVergutungPrivat.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.giEEGVergutungPrivat.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.giEEGVergutungPrivat.DrawBorder = True
        Me.giEEGVergutungPrivat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.giEEGVergutungPrivat.ForeColor = System.Drawing.Color.Black
        Me.giEEGVergutungPrivat.Location = New System.Drawing.Point(320, 162)
        Me.giEEGVergutungPrivat.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.giEEGVergutungPrivat.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.giEEGVergutungPrivat.Name = "giEEGVergutungPrivat"
        Me.giEEGVergutungPrivat.PositiveOnly = True
        Me.giEEGVergutungPrivat.Size = New System.Drawing.Size(100, 21)
        Me.giEEGVergutungPrivat.TabIndex = 11
        Me.giEEGVergutungPrivat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.giEEGVergutungPrivat.Unit = ""
        Me.giEEGVergutungPrivat.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'nudZaehlerkosten
        '
        Me.nudZaehlerkosten.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.nudZaehlerkosten.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.nudZaehlerkosten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudZaehlerkosten.DecimalPlaces = 2
        Me.nudZaehlerkosten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudZaehlerkosten.ForeColor = System.Drawing.Color.Black
        Me.nudZaehlerkosten.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudZaehlerkosten.Location = New System.Drawing.Point(320, 110)
        Me.nudZaehlerkosten.Name = "nudZaehlerkosten"
        Me.nudZaehlerkosten.Size = New System.Drawing.Size(100, 21)
        Me.nudZaehlerkosten.TabIndex = 10
        Me.nudZaehlerkosten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudPVLeistung
        '
        Me.nudPVLeistung.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.nudPVLeistung.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.nudPVLeistung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudPVLeistung.DecimalPlaces = 2
        Me.nudPVLeistung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudPVLeistung.ForeColor = System.Drawing.Color.Black
        Me.nudPVLeistung.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudPVLeistung.Location = New System.Drawing.Point(320, 84)
        Me.nudPVLeistung.Name = "nudPVLeistung"
        Me.nudPVLeistung.Size = New System.Drawing.Size(100, 21)
        Me.nudPVLeistung.TabIndex = 9
        Me.nudPVLeistung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'giStromverbrauchPrivatBisher
        '
        Me.giStromverbrauchPrivatBisher.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.giStromverbrauchPrivatBisher.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.giStromverbrauchPrivatBisher.DrawBorder = True
        Me.giStromverbrauchPrivatBisher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.giStromverbrauchPrivatBisher.ForeColor = System.Drawing.Color.Black
        Me.giStromverbrauchPrivatBisher.Location = New System.Drawing.Point(320, 58)
        Me.giStromverbrauchPrivatBisher.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.giStromverbrauchPrivatBisher.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.giStromverbrauchPrivatBisher.Name = "giStromverbrauchPrivatBisher"
        Me.giStromverbrauchPrivatBisher.PositiveOnly = True
        Me.giStromverbrauchPrivatBisher.Size = New System.Drawing.Size(100, 21)
        Me.giStromverbrauchPrivatBisher.TabIndex = 8
        Me.giStromverbrauchPrivatBisher.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.giStromverbrauchPrivatBisher.Unit = ""
        Me.giStromverbrauchPrivatBisher.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblWR_BDAc_kWh
        '
        Me.lblWR_BDAc_kWh.BackColor = System.Drawing.Color.Transparent
        Me.lblWR_BDAc_kWh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblWR_BDAc_kWh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblWR_BDAc_kWh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblWR_BDAc_kWh.Location = New System.Drawing.Point(24, 189)
        Me.lblWR_BDAc_kWh.Name = "lblWR_BDAc_kWh"
        Me.lblWR_BDAc_kWh.Size = New System.Drawing.Size(290, 21)
        Me.lblWR_BDAc_kWh.TabIndex = 7
        Me.lblWR_BDAc_kWh.Tag = "206"
        Me.lblWR_BDAc_kWh.Text = "WR_BDAc"
        '
        'lblEEGVergutungPrivat
        '
        Me.lblEEGVergutungPrivat.BackColor = System.Drawing.Color.Transparent
        Me.lblEEGVergutungPrivat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblEEGVergutungPrivat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEEGVergutungPrivat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEEGVergutungPrivat.Location = New System.Drawing.Point(24, 163)
        Me.lblEEGVergutungPrivat.Name = "lblEEGVergutungPrivat"
        Me.lblEEGVergutungPrivat.Size = New System.Drawing.Size(290, 21)
        Me.lblEEGVergutungPrivat.TabIndex = 6
        Me.lblEEGVergutungPrivat.Tag = "325"
        Me.lblEEGVergutungPrivat.Text = "EEG-Vergütung"
        '
        'lblZaehlerkosten
        '
        Me.lblZaehlerkosten.BackColor = System.Drawing.Color.Transparent
        Me.lblZaehlerkosten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblZaehlerkosten.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblZaehlerkosten.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblZaehlerkosten.Location = New System.Drawing.Point(24, 111)
        Me.lblZaehlerkosten.Name = "lblZaehlerkosten"
        Me.lblZaehlerkosten.Size = New System.Drawing.Size(290, 21)
        Me.lblZaehlerkosten.TabIndex = 5
        Me.lblZaehlerkosten.Tag = "53"
        Me.lblZaehlerkosten.Text = "Zählerkosten"
        '
        'lblPVLeistung
        '
        Me.lblPVLeistung.BackColor = System.Drawing.Color.Transparent
        Me.lblPVLeistung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblPVLeistung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblPVLeistung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblPVLeistung.Location = New System.Drawing.Point(24, 85)
        Me.lblPVLeistung.Name = "lblPVLeistung"
        Me.lblPVLeistung.Size = New System.Drawing.Size(290, 21)
        Me.lblPVLeistung.TabIndex = 4
        Me.lblPVLeistung.Tag = "108"
        Me.lblPVLeistung.Text = "Leistung in"
        '
        'lblStromverbrauchPrivatBisher
        '
        Me.lblStromverbrauchPrivatBisher.BackColor = System.Drawing.Color.Transparent
        Me.lblStromverbrauchPrivatBisher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblStromverbrauchPrivatBisher.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromverbrauchPrivatBisher.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromverbrauchPrivatBisher.Location = New System.Drawing.Point(24, 58)
        Me.lblStromverbrauchPrivatBisher.Name = "lblStromverbrauchPrivatBisher"
        Me.lblStromverbrauchPrivatBisher.Size = New System.Drawing.Size(290, 21)
        Me.lblStromverbrauchPrivatBisher.TabIndex = 3
        Me.lblStromverbrauchPrivatBisher.Tag = "72"
        Me.lblStromverbrauchPrivatBisher.Text = "Stromkosten"
        '
        'lblStromtarif
        '
        Me.lblStromtarif.BackColor = System.Drawing.Color.Transparent
        Me.lblStromtarif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblStromtarif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromtarif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblStromtarif.Location = New System.Drawing.Point(24, 32)
        Me.lblStromtarif.Name = "lblStromtarif"
        Me.lblStromtarif.Size = New System.Drawing.Size(290, 21)
        Me.lblStromtarif.TabIndex = 2
        Me.lblStromtarif.Tag = "469"
        Me.lblStromtarif.Text = "Stromtarif"
        '
        'cbStromtarif
        '
        Me.cbStromtarif.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cbStromtarif.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cbStromtarif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStromtarif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cbStromtarif.ForeColor = System.Drawing.Color.Black
        Me.cbStromtarif.FormattingEnabled = True
        Me.cbStromtarif.Location = New System.Drawing.Point(320, 32)
        Me.cbStromtarif.Name = "cbStromtarif"
        Me.cbStromtarif.Size = New System.Drawing.Size(100, 22)
        Me.cbStromtarif.TabIndex = 1
        '
        'ckbBestehendeStromanlage
        '
        Me.ckbBestehendeStromanlage.AutoSize = True
        Me.ckbBestehendeStromanlage.BackColor = System.Drawing.Color.White
        Me.ckbBestehendeStromanlage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ckbBestehendeStromanlage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ckbBestehendeStromanlage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.ckbBestehendeStromanlage.Location = New System.Drawing.Point(3, 5)
        Me.ckbBestehendeStromanlage.Name = "ckbBestehendeStromanlage"
        Me.ckbBestehendeStromanlage.Size = New System.Drawing.Size(15, 14)
        Me.ckbBestehendeStromanlage.TabIndex = 0
        Me.ckbBestehendeStromanlage.Tag = Nothing
        Me.ckbBestehendeStromanlage.UseVisualStyleBackColor = True
        '
        'pbZaehlerkosten
        '
        Me.pbZaehlerkosten.AutoSize = True
        Me.pbZaehlerkosten.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.pbZaehlerkosten.BackgroundImage = CType(resources.GetObject("pbZaehlerkosten.Image"), System.Drawing.Image)
        Me.pbZaehlerkosten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbZaehlerkosten.DrawFocus = False
        Me.pbZaehlerkosten.ForeColor = System.Drawing.Color.Black
        Me.pbZaehlerkosten.Location = New System.Drawing.Point(498, 56)
        Me.pbZaehlerkosten.Name = "pbZaehlerkosten"
        Me.pbZaehlerkosten.PictureDisabled = Nothing
        Me.pbZaehlerkosten.PictureHover = Nothing
        Me.pbZaehlerkosten.PicturePressed = Nothing
        Me.pbZaehlerkosten.Size = New System.Drawing.Size(21, 23)
        Me.pbZaehlerkosten.TabIndex = 19
        Me.pbZaehlerkosten.Tag = "0"
        '
        'lblEigenverbrauchsanteilEinheit
        '
        Me.lblEigenverbrauchsanteilEinheit.BackColor = System.Drawing.Color.Transparent
        Me.lblEigenverbrauchsanteilEinheit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblEigenverbrauchsanteilEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEigenverbrauchsanteilEinheit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEigenverbrauchsanteilEinheit.Location = New System.Drawing.Point(426, 212)
        Me.lblEigenverbrauchsanteilEinheit.Name = "lblEigenverbrauchsanteilEinheit"
        Me.lblEigenverbrauchsanteilEinheit.Size = New System.Drawing.Size(66, 20)
        Me.lblEigenverbrauchsanteilEinheit.TabIndex = 22
        Me.lblEigenverbrauchsanteilEinheit.Tag = "[Einheit]"
        Me.lblEigenverbrauchsanteilEinheit.Text = "[Einheit]"
        '
        'giEigenverbrauchsanteil
        '
        Me.giEigenverbrauchsanteil.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.giEigenverbrauchsanteil.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.giEigenverbrauchsanteil.DrawBorder = True
        Me.giEigenverbrauchsanteil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.giEigenverbrauchsanteil.ForeColor = System.Drawing.Color.Black
        Me.giEigenverbrauchsanteil.Location = New System.Drawing.Point(320, 214)
        Me.giEigenverbrauchsanteil.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen3MitTausendertrennzeichen
        Me.giEigenverbrauchsanteil.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.giEigenverbrauchsanteil.Name = "giEigenverbrauchsanteil"
        Me.giEigenverbrauchsanteil.PositiveOnly = True
        Me.giEigenverbrauchsanteil.Size = New System.Drawing.Size(100, 21)
        Me.giEigenverbrauchsanteil.TabIndex = 21
        Me.giEigenverbrauchsanteil.Tag = "323"
        Me.giEigenverbrauchsanteil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.giEigenverbrauchsanteil.Unit = ""
        Me.giEigenverbrauchsanteil.Value = New Decimal(New Integer() {6170, 0, 0, 196608})
        '
        'lblEigenverbrauchsanteil
        '
        Me.lblEigenverbrauchsanteil.BackColor = System.Drawing.Color.Transparent
        Me.lblEigenverbrauchsanteil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblEigenverbrauchsanteil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEigenverbrauchsanteil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblEigenverbrauchsanteil.Location = New System.Drawing.Point(24, 215)
        Me.lblEigenverbrauchsanteil.Name = "lblEigenverbrauchsanteil"
        Me.lblEigenverbrauchsanteil.Size = New System.Drawing.Size(290, 21)
        Me.lblEigenverbrauchsanteil.TabIndex = 20
        Me.lblEigenverbrauchsanteil.Tag = ""
        Me.lblEigenverbrauchsanteil.Text = "Erwartet. Eigenverbrauchsanteil"
        '
        'lblWechselrichter
        '
        Me.lblWechselrichter.BackColor = System.Drawing.Color.Transparent
        Me.lblWechselrichter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblWechselrichter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblWechselrichter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblWechselrichter.Location = New System.Drawing.Point(24, 136)
        Me.lblWechselrichter.Name = "lblWechselrichter"
        Me.lblWechselrichter.Size = New System.Drawing.Size(290, 21)
        Me.lblWechselrichter.TabIndex = 24
        Me.lblWechselrichter.Tag = "473"
        Me.lblWechselrichter.Text = "Wechselrichter"
        '
        'cbWechselrichter
        '
        Me.cbWechselrichter.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cbWechselrichter.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cbWechselrichter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWechselrichter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cbWechselrichter.ForeColor = System.Drawing.Color.Black
        Me.cbWechselrichter.FormattingEnabled = True
        Me.cbWechselrichter.Location = New System.Drawing.Point(320, 136)
        Me.cbWechselrichter.Name = "cbWechselrichter"
        Me.cbWechselrichter.Size = New System.Drawing.Size(100, 22)
        Me.cbWechselrichter.TabIndex = 23
        '
        'UserWirtschaftlichkeitEigenverbrauch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblWechselrichter)
        Me.Controls.Add(Me.cbWechselrichter)
        Me.Controls.Add(Me.lblEigenverbrauchsanteilEinheit)
        Me.Controls.Add(Me.giEigenverbrauchsanteil)
        Me.Controls.Add(Me.lblEigenverbrauchsanteil)
        Me.Controls.Add(Me.pbZaehlerkosten)
        Me.Controls.Add(Me.lblStromnutzung)
        Me.Controls.Add(Me.lblStromverbrauchsbudget)
        Me.Controls.Add(Me.lblPVLeistungEinheit)
        Me.Controls.Add(Me.lblZaehlerkostenBudget)
        Me.Controls.Add(Me.lblEEGVergutungPrivatEinheit)
        Me.Controls.Add(Me.lblWR_BDAc_kWhEinheit)
        Me.Controls.Add(Me.ppiWR_BDAc_kWh)
        Me.Controls.Add(Me.giEEGVergutungPrivat)
        Me.Controls.Add(Me.nudZaehlerkosten)
        Me.Controls.Add(Me.nudPVLeistung)
        Me.Controls.Add(Me.giStromverbrauchPrivatBisher)
        Me.Controls.Add(Me.lblWR_BDAc_kWh)
        Me.Controls.Add(Me.lblEEGVergutungPrivat)
        Me.Controls.Add(Me.lblZaehlerkosten)
        Me.Controls.Add(Me.lblPVLeistung)
        Me.Controls.Add(Me.lblStromverbrauchPrivatBisher)
        Me.Controls.Add(Me.lblStromtarif)
        Me.Controls.Add(Me.cbStromtarif)
        Me.Controls.Add(Me.ckbBestehendeStromanlage)
        Me.Name = "UserWirtschaftlichkeitEigenverbrauch"
        Me.Size = New System.Drawing.Size(699, 241)
        CType(Me.nudZaehlerkosten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPVLeistung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
