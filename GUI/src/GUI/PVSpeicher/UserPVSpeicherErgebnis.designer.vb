Namespace GUI.PVSpeicher
Partial Class UserPVSpeicherErgebnis
    Inherits Galnelio.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserPVSpeicherErgebnis))
        Me.panelSize = New Galnelio.Controls.GroupBoxLanguage()
        Me.panelSensitivist = New Galnelio.Controls.Panel()
        Me.LabelDescriptionValueUnitLanguage1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.Panel2 = New Galnelio.Controls.Panel()
        Me.LabelDescriptionValueUnitLanguage10 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonLanguage4 = New Galnelio.Controls.ButtonLanguage()
        Me.lblExport = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.lblAreaLaengeNaord = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonLanguage5 = New Galnelio.Controls.ButtonLanguage()
        Me.ButtonLanguage3 = New Galnelio.Controls.ButtonLanguage()
        Me.lblAreaBreiteNaord = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage5 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonLanguage1 = New Galnelio.Controls.ButtonLanguage()
        Me.LabelDescriptionValueUnitLanguage6 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.panelNaordYD = New Galnelio.Controls.Panel()
        Me.LabelLanguage7 = New Galnelio.Controls.LabelLanguage()
        Me.panelBrandschneisen = New Galnelio.Controls.Panel()
        Me.lblBezeichner = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage9 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage8 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage3 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage4 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.txtAnzahlModuleAdaptiert = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage7 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.txtKWPLeistung = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonLanguage2 = New Galnelio.Controls.ButtonLanguage()
        Me.panelSize.SuspendLayout()
        Me.panelSensitivist.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panelNaordYD.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelSize
        '
        Me.panelSize.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelSize.AutoScroll = True
        Me.panelSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.panelSize.Controls.Add(Me.txtKWPLeistung)
        Me.panelSize.Controls.Add(Me.LabelDescriptionValueUnitLanguage7)
        Me.panelSize.Controls.Add(Me.txtAnzahlModuleAdaptiert)
        Me.panelSize.Controls.Add(Me.LabelDescriptionValueUnitLanguage4)
        Me.panelSize.Controls.Add(Me.LabelDescriptionValueUnitLanguage3)
        Me.panelSize.Controls.Add(Me.LabelDescriptionValueUnitLanguage8)
        Me.panelSize.Controls.Add(Me.LabelDescriptionValueUnitLanguage9)
        Me.panelSize.Controls.Add(Me.lblBezeichner)
        Me.panelSize.Controls.Add(Me.panelNaordYD)
        Me.panelSize.Controls.Add(Me.LabelDescriptionValueUnitLanguage6)
        Me.panelSize.Controls.Add(Me.ButtonLanguage2)
        Me.panelSize.Controls.Add(Me.ButtonLanguage1)
        Me.panelSize.Controls.Add(Me.LabelDescriptionValueUnitLanguage5)
        Me.panelSize.Controls.Add(Me.panelSensitivist)
        Me.panelSize.Gradient = False
        Me.panelSize.Location = New System.Drawing.Point(0, 0)
        Me.panelSize.Margin = New System.Windows.Forms.Padding(0)
        Me.panelSize.MinimumSize = New System.Drawing.Size(600, 0)
        Me.panelSize.Name = "panelSize"
        Me.panelSize.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.panelSize.Size = New System.Drawing.Size(866, 456)
        Me.panelSize.TabIndex = 2
        Me.panelSize.Text = "Brandschneisen"
        Me.panelSize.TitleImage = Nothing
        '
        'panelSensitivist
        '
        Me.panelSensitivist.BackColor = System.Drawing.Color.Transparent
        Me.panelSensitivist.BackColor = System.Drawing.Color.Transparent
        Me.panelSensitivist.Controls.Add(Me.LabelDescriptionValueUnitLanguage1)
        Me.panelSensitivist.Controls.Add(Me.LabelDescriptionValueUnitLanguage2)
        Me.panelSensitivist.Controls.Add(Me.Panel2)
        Me.panelSensitivist.Location = New System.Drawing.Point(20, 124)
        Me.panelSensitivist.Name = "panelSensitivist"
        Me.panelSensitivist.Size = New System.Drawing.Size(840, 120)
        Me.panelSensitivist.TabIndex = 2
        '
        'LabelDescriptionValueUnitLanguage1
        '
        Me.LabelDescriptionValueUnitLanguage1.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage1.Location = New System.Drawing.Point(0, 0)
        Me.LabelDescriptionValueUnitLanguage1.Name = "LabelDescriptionValueUnitLanguage1"
        Me.LabelDescriptionValueUnitLanguage1.Size = New System.Drawing.Size(703, 23)
        Me.LabelDescriptionValueUnitLanguage1.TabIndex = 37
        Me.LabelDescriptionValueUnitLanguage1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDescriptionValueUnitLanguage1.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage1.Language_id = ""
        Me.LabelDescriptionValueUnitLanguage1.Unit = Nothing
        Me.LabelDescriptionValueUnitLanguage1.Value = ""
        Me.LabelDescriptionValueUnitLanguage1.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage1.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage1.DescriptionWidth = 292
        Me.LabelDescriptionValueUnitLanguage1.UnitWidth = 0
        Me.LabelDescriptionValueUnitLanguage1.ValueWidth = 407
        '
        'LabelDescriptionValueUnitLanguage2
        '
        Me.LabelDescriptionValueUnitLanguage2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage2.Location = New System.Drawing.Point(0, 21)
        Me.LabelDescriptionValueUnitLanguage2.Name = "LabelDescriptionValueUnitLanguage2"
        Me.LabelDescriptionValueUnitLanguage2.Size = New System.Drawing.Size(703, 23)
        Me.LabelDescriptionValueUnitLanguage2.TabIndex = 38
        Me.LabelDescriptionValueUnitLanguage2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDescriptionValueUnitLanguage2.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage2.Language_id = ""
        Me.LabelDescriptionValueUnitLanguage2.Unit = Nothing
        Me.LabelDescriptionValueUnitLanguage2.Value = ""
        Me.LabelDescriptionValueUnitLanguage2.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage2.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage2.DescriptionWidth = 292
        Me.LabelDescriptionValueUnitLanguage2.UnitWidth = 0
        Me.LabelDescriptionValueUnitLanguage2.ValueWidth = 407
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LabelDescriptionValueUnitLanguage10)
        Me.Panel2.Controls.Add(Me.ButtonLanguage4)
        Me.Panel2.Controls.Add(Me.lblExport)
        Me.Panel2.Controls.Add(Me.lblAreaLaengeNaord)
        Me.Panel2.Controls.Add(Me.ButtonLanguage5)
        Me.Panel2.Controls.Add(Me.ButtonLanguage3)
        Me.Panel2.Controls.Add(Me.lblAreaBreiteNaord)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(705, 120)
        Me.Panel2.TabIndex = 43
        '
        'LabelDescriptionValueUnitLanguage10
        '
        Me.LabelDescriptionValueUnitLanguage10.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage10.Location = New System.Drawing.Point(0, 63)
        Me.LabelDescriptionValueUnitLanguage10.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage10.Name = "LabelDescriptionValueUnitLanguage10"
        Me.LabelDescriptionValueUnitLanguage10.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage10.TabIndex = 39
        Me.LabelDescriptionValueUnitLanguage10.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage10.Language_id = ""
        Me.LabelDescriptionValueUnitLanguage10.Unit = "kWh"
        Me.LabelDescriptionValueUnitLanguage10.Value = ""
        Me.LabelDescriptionValueUnitLanguage10.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage10.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage10.DescriptionWidth = 155
        Me.LabelDescriptionValueUnitLanguage10.UnitWidth = 35
        Me.LabelDescriptionValueUnitLanguage10.ValueWidth = 80
        '
        'ButtonLanguage4
        '
        Me.ButtonLanguage4.AutoSize = True
        Me.ButtonLanguage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage4.BackgroundImage = CType(resources.GetObject("ButtonLanguage4.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage4.Enabled = False
        Me.ButtonLanguage4.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage4.Location = New System.Drawing.Point(190, 94)
        Me.ButtonLanguage4.Name = "ButtonLanguage4"
        Me.ButtonLanguage4.Picture_Hover = Nothing
        Me.ButtonLanguage4.Picture_Pressed = Nothing
        Me.ButtonLanguage4.Picture_Standard = Nothing
        Me.ButtonLanguage4.Size = New System.Drawing.Size(150, 23)
        Me.ButtonLanguage4.TabIndex = 0
        Me.ButtonLanguage4.Text = ""
        '
        'lblExport
        '
        Me.lblExport.AutoSize = True
        Me.lblExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblExport.Location = New System.Drawing.Point(0, 42)
        Me.lblExport.Name = "lblExport"
        Me.lblExport.Size = New System.Drawing.Size(259, 23)
        Me.lblExport.TabIndex = 41
        Me.lblExport.Text = Nothing
        Me.lblExport.Language_id = "T0019622"
        Me.lblExport.Unit = ""
        Me.lblExport.Value = ""
        Me.lblExport.Value_Default = ""
        Me.lblExport.Value_bordertop = False
        Me.lblExport.DescriptionWidth = 155
        Me.lblExport.UnitWidth = 20
        Me.lblExport.ValueWidth = 80
        '
        'lblAreaLaengeNaord
        '
        Me.lblAreaLaengeNaord.AutoSize = True
        Me.lblAreaLaengeNaord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblAreaLaengeNaord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblAreaLaengeNaord.Location = New System.Drawing.Point(295, 63)
        Me.lblAreaLaengeNaord.Name = "lblAreaLaengeNaord"
        Me.lblAreaLaengeNaord.Size = New System.Drawing.Size(299, 23)
        Me.lblAreaLaengeNaord.TabIndex = 42
        Me.lblAreaLaengeNaord.Text = Nothing
        Me.lblAreaLaengeNaord.Language_id = "T0017867"
        Me.lblAreaLaengeNaord.Unit = Nothing
        Me.lblAreaLaengeNaord.Value = ""
        Me.lblAreaLaengeNaord.Value_Default = ""
        Me.lblAreaLaengeNaord.Value_bordertop = False
        Me.lblAreaLaengeNaord.DescriptionWidth = 185
        Me.lblAreaLaengeNaord.ValueWidth = 60
        '
        'ButtonLanguage5
        '
        Me.ButtonLanguage5.AutoSize = True
        Me.ButtonLanguage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage5.BackgroundImage = CType(resources.GetObject("ButtonLanguage5.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage5.Enabled = False
        Me.ButtonLanguage5.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage5.Location = New System.Drawing.Point(33, 94)
        Me.ButtonLanguage5.Name = "ButtonLanguage5"
        Me.ButtonLanguage5.Picture_Hover = Nothing
        Me.ButtonLanguage5.Picture_Pressed = Nothing
        Me.ButtonLanguage5.Picture_Standard = Nothing
        Me.ButtonLanguage5.Size = New System.Drawing.Size(150, 23)
        Me.ButtonLanguage5.TabIndex = 1
        Me.ButtonLanguage5.Text = ""
        '
        'ButtonLanguage3
        '
        Me.ButtonLanguage3.AutoSize = True
        Me.ButtonLanguage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage3.BackgroundImage = CType(resources.GetObject("ButtonLanguage3.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage3.Enabled = True
        Me.ButtonLanguage3.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage3.Location = New System.Drawing.Point(0, 94)
        Me.ButtonLanguage3.Name = "ButtonLanguage3"
        Me.ButtonLanguage3.Picture_Hover = My.Resources.SymbolA_Hover
        Me.ButtonLanguage3.Picture_Pressed = My.Resources.SymbolA_Hover
        Me.ButtonLanguage3.Picture_Standard = My.Resources.SymbolA
        Me.ButtonLanguage3.Size = New System.Drawing.Size(27, 23)
        Me.ButtonLanguage3.TabIndex = 43
        Me.ButtonLanguage3.Text = ""
        '
        'lblAreaBreiteNaord
        '
        Me.lblAreaBreiteNaord.AutoSize = True
        Me.lblAreaBreiteNaord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblAreaBreiteNaord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblAreaBreiteNaord.Location = New System.Drawing.Point(295, 42)
        Me.lblAreaBreiteNaord.Name = "lblAreaBreiteNaord"
        Me.lblAreaBreiteNaord.Size = New System.Drawing.Size(259, 23)
        Me.lblAreaBreiteNaord.TabIndex = 40
        Me.lblAreaBreiteNaord.Text = Nothing
        Me.lblAreaBreiteNaord.Language_id = "T0017724"
        Me.lblAreaBreiteNaord.Unit = ""
        Me.lblAreaBreiteNaord.Value = ""
        Me.lblAreaBreiteNaord.Value_Default = ""
        Me.lblAreaBreiteNaord.Value_bordertop = False
        Me.lblAreaBreiteNaord.DescriptionWidth = 155
        Me.lblAreaBreiteNaord.UnitWidth = 20
        Me.lblAreaBreiteNaord.ValueWidth = 80
        '
        'LabelDescriptionValueUnitLanguage5
        '
        Me.LabelDescriptionValueUnitLanguage5.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage5.Location = New System.Drawing.Point(315, 68)
        Me.LabelDescriptionValueUnitLanguage5.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage5.Name = "LabelDescriptionValueUnitLanguage5"
        Me.LabelDescriptionValueUnitLanguage5.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage5.TabIndex = 35
        Me.LabelDescriptionValueUnitLanguage5.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage5.Language_id = ""
        Me.LabelDescriptionValueUnitLanguage5.Unit = ""
        Me.LabelDescriptionValueUnitLanguage5.Value = ""
        Me.LabelDescriptionValueUnitLanguage5.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage5.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage5.Value_underline = False
        Me.LabelDescriptionValueUnitLanguage5.DescriptionWidth = 155
        Me.LabelDescriptionValueUnitLanguage5.UnitWidth = 35
        Me.LabelDescriptionValueUnitLanguage5.ValueWidth = 80
        '
        'ButtonLanguage1
        '
        Me.ButtonLanguage1.AutoSize = True
        Me.ButtonLanguage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage1.BackgroundImage = CType(resources.GetObject("ButtonLanguage1.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage1.Enabled = False
        Me.ButtonLanguage1.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage1.Location = New System.Drawing.Point(630, 3)
        Me.ButtonLanguage1.Name = "ButtonLanguage1"
        Me.ButtonLanguage1.Picture_Hover = Nothing
        Me.ButtonLanguage1.Picture_Pressed = Nothing
        Me.ButtonLanguage1.Picture_Standard = Nothing
        Me.ButtonLanguage1.Size = New System.Drawing.Size(27, 22)
        Me.ButtonLanguage1.TabIndex = 43
        Me.ButtonLanguage1.Text = ""
        '
        'LabelDescriptionValueUnitLanguage6
        '
        Me.LabelDescriptionValueUnitLanguage6.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage6.Location = New System.Drawing.Point(315, 25)
        Me.LabelDescriptionValueUnitLanguage6.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage6.Name = "LabelDescriptionValueUnitLanguage6"
        Me.LabelDescriptionValueUnitLanguage6.Size = New System.Drawing.Size(314, 23)
        Me.LabelDescriptionValueUnitLanguage6.TabIndex = 38
        Me.LabelDescriptionValueUnitLanguage6.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage6.Language_id = ""
        Me.LabelDescriptionValueUnitLanguage6.Unit = ""
        Me.LabelDescriptionValueUnitLanguage6.Value = ""
        Me.LabelDescriptionValueUnitLanguage6.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage6.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage6.Value_underline = False
        Me.LabelDescriptionValueUnitLanguage6.DescriptionWidth = 155
        Me.LabelDescriptionValueUnitLanguage6.UnitWidth = 75
        Me.LabelDescriptionValueUnitLanguage6.ValueWidth = 80
        '
        'panelNaordYD
        '
        Me.panelNaordYD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelNaordYD.AutoScroll = True
        Me.panelNaordYD.BackColor = System.Drawing.Color.Transparent
        Me.panelNaordYD.BackColor = System.Drawing.Color.Transparent
        Me.panelNaordYD.Controls.Add(Me.LabelLanguage7)
        Me.panelNaordYD.Controls.Add(Me.panelBrandschneisen)
        Me.panelNaordYD.Location = New System.Drawing.Point(20, 244)
        Me.panelNaordYD.Name = "panelNaordYD"
        Me.panelNaordYD.Size = New System.Drawing.Size(974, 252)
        Me.panelNaordYD.TabIndex = 3
        '
        'LabelLanguage7
        '
        Me.LabelLanguage7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLanguage7.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelLanguage7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelLanguage7.Location = New System.Drawing.Point(109, 35)
        Me.LabelLanguage7.Name = "LabelLanguage7"
        Me.LabelLanguage7.Size = New System.Drawing.Size(159, 25)
        Me.LabelLanguage7.TabIndex = 1
        Me.LabelLanguage7.Text = "_Nennleistung [kWp]"
        Me.LabelLanguage7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelLanguage7.ToolTipText = "_Nennleistung [kWp]"
        Me.LabelLanguage7.UseCompatibleTextRendering = True
        Me.LabelLanguage7.UseMnemonic = False
        '
        'panelBrandschneisen
        '
        Me.panelBrandschneisen.BackColor = System.Drawing.Color.Transparent
        Me.panelBrandschneisen.BackColor = System.Drawing.Color.Transparent
        Me.panelBrandschneisen.Location = New System.Drawing.Point(0, 3)
        Me.panelBrandschneisen.Name = "panelBrandschneisen"
        Me.panelBrandschneisen.Size = New System.Drawing.Size(843, 202)
        Me.panelBrandschneisen.TabIndex = 39
        '
        'lblBezeichner
        '
        Me.lblBezeichner.AutoSize = True
        Me.lblBezeichner.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblBezeichner.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.lblBezeichner.Location = New System.Drawing.Point(315, 5)
        Me.lblBezeichner.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.lblBezeichner.Name = "lblBezeichner"
        Me.lblBezeichner.Size = New System.Drawing.Size(274, 23)
        Me.lblBezeichner.TabIndex = 37
        Me.lblBezeichner.Text = Nothing
        Me.lblBezeichner.Language_id = "T0017833"
        Me.lblBezeichner.Unit = ""
        Me.lblBezeichner.Value = ""
        Me.lblBezeichner.Value_Default = ""
        Me.lblBezeichner.Value_bordertop = False
        Me.lblBezeichner.Value_underline = False
        Me.lblBezeichner.DescriptionWidth = 155
        Me.lblBezeichner.UnitWidth = 35
        Me.lblBezeichner.ValueWidth = 80
        '
        'LabelDescriptionValueUnitLanguage9
        '
        Me.LabelDescriptionValueUnitLanguage9.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage9.Location = New System.Drawing.Point(20, 5)
        Me.LabelDescriptionValueUnitLanguage9.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage9.Name = "LabelDescriptionValueUnitLanguage9"
        Me.LabelDescriptionValueUnitLanguage9.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage9.TabIndex = 36
        Me.LabelDescriptionValueUnitLanguage9.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage9.Language_id = "T0017753"
        Me.LabelDescriptionValueUnitLanguage9.Unit = ""
        Me.LabelDescriptionValueUnitLanguage9.Value = ""
        Me.LabelDescriptionValueUnitLanguage9.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage9.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage9.Value_underline = False
        Me.LabelDescriptionValueUnitLanguage9.DescriptionWidth = 155
        Me.LabelDescriptionValueUnitLanguage9.UnitWidth = 35
        Me.LabelDescriptionValueUnitLanguage9.ValueWidth = 80
        '
        'LabelDescriptionValueUnitLanguage8
        '
        Me.LabelDescriptionValueUnitLanguage8.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage8.Location = New System.Drawing.Point(20, 26)
        Me.LabelDescriptionValueUnitLanguage8.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage8.Name = "LabelDescriptionValueUnitLanguage8"
        Me.LabelDescriptionValueUnitLanguage8.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage8.TabIndex = 35
        Me.LabelDescriptionValueUnitLanguage8.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage8.Language_id = ""
        Me.LabelDescriptionValueUnitLanguage8.Unit = ""
        Me.LabelDescriptionValueUnitLanguage8.Value = ""
        Me.LabelDescriptionValueUnitLanguage8.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage8.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage8.Value_underline = False
        Me.LabelDescriptionValueUnitLanguage8.DescriptionWidth = 155
        Me.LabelDescriptionValueUnitLanguage8.UnitWidth = 35
        Me.LabelDescriptionValueUnitLanguage8.ValueWidth = 80
        '
        'LabelDescriptionValueUnitLanguage3
        '
        Me.LabelDescriptionValueUnitLanguage3.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage3.Location = New System.Drawing.Point(20, 89)
        Me.LabelDescriptionValueUnitLanguage3.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage3.Name = "LabelDescriptionValueUnitLanguage3"
        Me.LabelDescriptionValueUnitLanguage3.Size = New System.Drawing.Size(279, 23)
        Me.LabelDescriptionValueUnitLanguage3.TabIndex = 39
        Me.LabelDescriptionValueUnitLanguage3.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage3.Language_id = "T0017697"
        Me.LabelDescriptionValueUnitLanguage3.Unit = ""
        Me.LabelDescriptionValueUnitLanguage3.Value = ""
        Me.LabelDescriptionValueUnitLanguage3.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage3.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage3.Value_underline = False
        Me.LabelDescriptionValueUnitLanguage3.DescriptionWidth = 155
        Me.LabelDescriptionValueUnitLanguage3.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage3.ValueWidth = 80
        '
        'LabelDescriptionValueUnitLanguage4
        '
        Me.LabelDescriptionValueUnitLanguage4.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage4.Location = New System.Drawing.Point(315, 89)
        Me.LabelDescriptionValueUnitLanguage4.Name = "LabelDescriptionValueUnitLanguage4"
        Me.LabelDescriptionValueUnitLanguage4.Size = New System.Drawing.Size(259, 23)
        Me.LabelDescriptionValueUnitLanguage4.TabIndex = 40
        Me.LabelDescriptionValueUnitLanguage4.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage4.Language_id = "T0017841"
        Me.LabelDescriptionValueUnitLanguage4.Unit = ""
        Me.LabelDescriptionValueUnitLanguage4.Value = ""
        Me.LabelDescriptionValueUnitLanguage4.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage4.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage4.DescriptionWidth = 145
        Me.LabelDescriptionValueUnitLanguage4.UnitWidth = 20
        Me.LabelDescriptionValueUnitLanguage4.ValueWidth = 90
        '
        'txtAnzahlModuleAdaptiert
        '
        Me.txtAnzahlModuleAdaptiert.AutoSize = True
        Me.txtAnzahlModuleAdaptiert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtAnzahlModuleAdaptiert.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.txtAnzahlModuleAdaptiert.Location = New System.Drawing.Point(315, 47)
        Me.txtAnzahlModuleAdaptiert.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen
        Me.txtAnzahlModuleAdaptiert.Name = "txtAnzahlModuleAdaptiert"
        Me.txtAnzahlModuleAdaptiert.Size = New System.Drawing.Size(319, 23)
        Me.txtAnzahlModuleAdaptiert.TabIndex = 44
        Me.txtAnzahlModuleAdaptiert.Text = Nothing
        Me.txtAnzahlModuleAdaptiert.Language_id = ""
        Me.txtAnzahlModuleAdaptiert.Unit = ""
        Me.txtAnzahlModuleAdaptiert.Value = ""
        Me.txtAnzahlModuleAdaptiert.Value_Default = ""
        Me.txtAnzahlModuleAdaptiert.Value_bordertop = False
        Me.txtAnzahlModuleAdaptiert.Value_underline = False
        Me.txtAnzahlModuleAdaptiert.DescriptionWidth = 155
        Me.txtAnzahlModuleAdaptiert.UnitWidth = 80
        Me.txtAnzahlModuleAdaptiert.ValueWidth = 80
        '
        'LabelDescriptionValueUnitLanguage7
        '
        Me.LabelDescriptionValueUnitLanguage7.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescriptionValueUnitLanguage7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage7.Location = New System.Drawing.Point(20, 68)
        Me.LabelDescriptionValueUnitLanguage7.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage7.Name = "LabelDescriptionValueUnitLanguage7"
        Me.LabelDescriptionValueUnitLanguage7.Size = New System.Drawing.Size(275, 23)
        Me.LabelDescriptionValueUnitLanguage7.TabIndex = 42
        Me.LabelDescriptionValueUnitLanguage7.Text = Nothing
        Me.LabelDescriptionValueUnitLanguage7.Language_id = ""
        Me.LabelDescriptionValueUnitLanguage7.Unit = ""
        Me.LabelDescriptionValueUnitLanguage7.Value = ""
        Me.LabelDescriptionValueUnitLanguage7.Value_Default = ""
        Me.LabelDescriptionValueUnitLanguage7.Value_bordertop = False
        Me.LabelDescriptionValueUnitLanguage7.DescriptionWidth = 185
        Me.LabelDescriptionValueUnitLanguage7.UnitWidth = 35
        Me.LabelDescriptionValueUnitLanguage7.ValueWidth = 51
        '
        'txtKWPLeistung
        '
        Me.txtKWPLeistung.AutoSize = True
        Me.txtKWPLeistung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtKWPLeistung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.txtKWPLeistung.Location = New System.Drawing.Point(20, 47)
        Me.txtKWPLeistung.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen
        Me.txtKWPLeistung.Name = "txtKWPLeistung"
        Me.txtKWPLeistung.Size = New System.Drawing.Size(269, 23)
        Me.txtKWPLeistung.TabIndex = 46
        Me.txtKWPLeistung.Text = Nothing
        Me.txtKWPLeistung.Language_id = ""
        Me.txtKWPLeistung.Unit = ""
        Me.txtKWPLeistung.Value = ""
        Me.txtKWPLeistung.Value_Default = ""
        Me.txtKWPLeistung.Value_bordertop = False
        Me.txtKWPLeistung.DescriptionWidth = 155
        Me.txtKWPLeistung.UnitWidth = 30
        Me.txtKWPLeistung.ValueWidth = 80
        '
        'ButtonLanguage2
        '
        Me.ButtonLanguage2.AutoSize = True
        Me.ButtonLanguage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage2.BackgroundImage = CType(resources.GetObject("ButtonLanguage2.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage2.Enabled = True
        Me.ButtonLanguage2.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage2.Location = New System.Drawing.Point(630, 26)
        Me.ButtonLanguage2.Name = "ButtonLanguage2"
        Me.ButtonLanguage2.Picture_Hover = My.Resources.SymbolB_Hover
        Me.ButtonLanguage2.Picture_Pressed = My.Resources.SymbolB_Hover
        Me.ButtonLanguage2.Picture_Standard = My.Resources.SymbolB
        Me.ButtonLanguage2.Size = New System.Drawing.Size(27, 22)
        Me.ButtonLanguage2.TabIndex = 43
        Me.ButtonLanguage2.Text = ""
        '
        'UserPVSpeicherErgebnis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.panelSize)
        Me.Name = "UserPVSpeicherErgebnis"
        Me.Size = New System.Drawing.Size(866, 412)
        Me.Text = ""
        Me.panelSize.ResumeLayout(False)
        Me.panelSensitivist.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.panelNaordYD.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents panelSize As Galnelio.Controls.GroupBoxLanguage
    Private WithEvents panelSensitivist As Galnelio.Controls.Panel
    Private WithEvents LabelDescriptionValueUnitLanguage1 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents Panel2 As Galnelio.Controls.Panel
    Private WithEvents LabelDescriptionValueUnitLanguage10 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents ButtonLanguage4 As Galnelio.Controls.ButtonLanguage
    Private WithEvents lblExport As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents lblAreaLaengeNaord As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents ButtonLanguage5 As Galnelio.Controls.ButtonLanguage
    Private WithEvents ButtonLanguage3 As Galnelio.Controls.ButtonLanguage
    Private WithEvents lblAreaBreiteNaord As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage5 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents ButtonLanguage1 As Galnelio.Controls.ButtonLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage6 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents panelNaordYD As Galnelio.Controls.Panel
    Private WithEvents LabelLanguage7 As Galnelio.Controls.LabelLanguage
    Private WithEvents panelBrandschneisen As Galnelio.Controls.Panel
    Private WithEvents lblBezeichner As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage9 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage8 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage3 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage4 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents txtAnzahlModuleAdaptiert As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents LabelDescriptionValueUnitLanguage7 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents txtKWPLeistung As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Private WithEvents ButtonLanguage2 As Galnelio.Controls.ButtonLanguage
End Class
End Namespace
