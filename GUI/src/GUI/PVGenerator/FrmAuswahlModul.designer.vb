Namespace GUI.PVGenerator
Partial Class FrmAuswahlModul
    Inherits FrmBase

    'Wichtig für den Designer von Windows Forms.
    'Kann mit dem Windows Form-Designer geändert werden.  
    'Der Code kann mit dem Code-Editor nicht geändert werden.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAuswahlModul))
        Me.Label1 = New Galnelio.Controls.Label()
        Me.LabelLanguage1 = New Galnelio.Controls.LabelLanguage()
        Me.LabelDescriptionValueUnitLanguage1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage3 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage4 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage5 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage6 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage7 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage8 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage9 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ComboBox1 = New Galnelio.Controls.ComboBox()
        Me.LabelLanguage2 = New Galnelio.Controls.LabelLanguage()
        Me.ComboBox2 = New Galnelio.Controls.ComboBox()
        Me.LabelLanguage3 = New Galnelio.Controls.LabelLanguage()
        Me.UserFilterPVModule1 = New GUI.PVGenerator.UserFilterPVModule()
        Me.ButtonLanguage1 = New Galnelio.Controls.ButtonLanguage()
        Me.ButtonLanguage2 = New Galnelio.Controls.ButtonLanguage()
        Me.PictureBoxLanguage1 = New Galnelio.Controls.PictureBoxLanguage()
        Me.ButtonLanguage3 = New Galnelio.Controls.ButtonLanguage()
        Me.LabelDescriptionValueUnitLanguage10 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage11 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonHelp1 = New Galnelio.Controls.ButtonHelp()
        Me.ButtonHelp2 = New Galnelio.Controls.ButtonHelp()
        Me.ButtonHelp3 = New Galnelio.Controls.ButtonHelp()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(537, 381)
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ButtonCancel.Location = New System.Drawing.Point(648, 381)
        '
        'LabelInfo
        '
        Me.LabelInfo.Location = New System.Drawing.Point(254, 509)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(135, 486)
        Me.Label1.Name = ""
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(162, 27)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = ""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.TabStop = False
        '
        'LabelLanguage1
        '
        Me.LabelLanguage1.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage1.Location = New System.Drawing.Point(132, 486)
        Me.LabelLanguage1.Name = ""
        Me.LabelLanguage1.Size = New System.Drawing.Size(139, 27)
        Me.LabelLanguage1.TabIndex = 48
        Me.LabelLanguage1.LanguageKey = ""
        Me.LabelLanguage1.Text = ""
        Me.LabelLanguage1.TabStop = False
        '
        'LabelDescriptionValueUnitLanguage1
        '
        Me.LabelDescriptionValueUnitLanguage1.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage1.Location = New System.Drawing.Point(10, 152)
        Me.LabelDescriptionValueUnitLanguage1.Name = ""
        Me.LabelDescriptionValueUnitLanguage1.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage1.TabIndex = 47
        Me.LabelDescriptionValueUnitLanguage1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage1.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage1.Description = ""
        Me.LabelDescriptionValueUnitLanguage1.Unit = ""
        Me.LabelDescriptionValueUnitLanguage1.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage1.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage1.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage1.ValueWidth = 120
        '
        'LabelDescriptionValueUnitLanguage2
        '
        Me.LabelDescriptionValueUnitLanguage2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage2.Location = New System.Drawing.Point(10, 180)
        Me.LabelDescriptionValueUnitLanguage2.Name = ""
        Me.LabelDescriptionValueUnitLanguage2.Size = New System.Drawing.Size(410, 23)
        Me.LabelDescriptionValueUnitLanguage2.TabIndex = 46
        Me.LabelDescriptionValueUnitLanguage2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage2.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage2.Description = ""
        Me.LabelDescriptionValueUnitLanguage2.Unit = ""
        Me.LabelDescriptionValueUnitLanguage2.Mask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage2.DescriptionWidth = 310
        Me.LabelDescriptionValueUnitLanguage2.UnitWidth = 30
        Me.LabelDescriptionValueUnitLanguage2.ValueWidth = 70
        '
        'LabelDescriptionValueUnitLanguage3
        '
        Me.LabelDescriptionValueUnitLanguage3.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage3.Location = New System.Drawing.Point(10, 320)
        Me.LabelDescriptionValueUnitLanguage3.Name = ""
        Me.LabelDescriptionValueUnitLanguage3.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage3.TabIndex = 45
        Me.LabelDescriptionValueUnitLanguage3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage3.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage3.Description = ""
        Me.LabelDescriptionValueUnitLanguage3.Unit = ""
        Me.LabelDescriptionValueUnitLanguage3.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage3.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage3.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage3.ValueWidth = 120
        '
        'LabelDescriptionValueUnitLanguage4
        '
        Me.LabelDescriptionValueUnitLanguage4.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage4.Location = New System.Drawing.Point(10, 264)
        Me.LabelDescriptionValueUnitLanguage4.Name = ""
        Me.LabelDescriptionValueUnitLanguage4.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage4.TabIndex = 44
        Me.LabelDescriptionValueUnitLanguage4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage4.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage4.Description = ""
        Me.LabelDescriptionValueUnitLanguage4.Unit = ""
        Me.LabelDescriptionValueUnitLanguage4.Mask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage4.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage4.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage4.ValueWidth = 120
        '
        'LabelDescriptionValueUnitLanguage5
        '
        Me.LabelDescriptionValueUnitLanguage5.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage5.Location = New System.Drawing.Point(10, 208)
        Me.LabelDescriptionValueUnitLanguage5.Name = ""
        Me.LabelDescriptionValueUnitLanguage5.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage5.TabIndex = 43
        Me.LabelDescriptionValueUnitLanguage5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage5.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage5.Description = ""
        Me.LabelDescriptionValueUnitLanguage5.Unit = ""
        Me.LabelDescriptionValueUnitLanguage5.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage5.DescriptionWidth = 250
        Me.LabelDescriptionValueUnitLanguage5.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage5.ValueWidth = 130
        '
        'LabelDescriptionValueUnitLanguage6
        '
        Me.LabelDescriptionValueUnitLanguage6.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage6.Location = New System.Drawing.Point(10, 124)
        Me.LabelDescriptionValueUnitLanguage6.Name = ""
        Me.LabelDescriptionValueUnitLanguage6.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage6.TabIndex = 42
        Me.LabelDescriptionValueUnitLanguage6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage6.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage6.Description = ""
        Me.LabelDescriptionValueUnitLanguage6.Unit = ""
        Me.LabelDescriptionValueUnitLanguage6.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage6.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage6.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage6.ValueWidth = 120
        '
        'LabelDescriptionValueUnitLanguage7
        '
        Me.LabelDescriptionValueUnitLanguage7.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage7.Location = New System.Drawing.Point(10, 96)
        Me.LabelDescriptionValueUnitLanguage7.Name = ""
        Me.LabelDescriptionValueUnitLanguage7.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage7.TabIndex = 41
        Me.LabelDescriptionValueUnitLanguage7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage7.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage7.Description = ""
        Me.LabelDescriptionValueUnitLanguage7.Unit = ""
        Me.LabelDescriptionValueUnitLanguage7.Mask = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage7.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage7.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage7.ValueWidth = 120
        '
        'LabelDescriptionValueUnitLanguage8
        '
        Me.LabelDescriptionValueUnitLanguage8.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage8.Location = New System.Drawing.Point(10, 292)
        Me.LabelDescriptionValueUnitLanguage8.Name = ""
        Me.LabelDescriptionValueUnitLanguage8.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage8.TabIndex = 40
        Me.LabelDescriptionValueUnitLanguage8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage8.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage8.Description = ""
        Me.LabelDescriptionValueUnitLanguage8.Unit = ""
        Me.LabelDescriptionValueUnitLanguage8.Mask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage8.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage8.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage8.ValueWidth = 120
        '
        'LabelDescriptionValueUnitLanguage9
        '
        Me.LabelDescriptionValueUnitLanguage9.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage9.Location = New System.Drawing.Point(10, 236)
        Me.LabelDescriptionValueUnitLanguage9.Name = ""
        Me.LabelDescriptionValueUnitLanguage9.Size = New System.Drawing.Size(420, 23)
        Me.LabelDescriptionValueUnitLanguage9.TabIndex = 39
        Me.LabelDescriptionValueUnitLanguage9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage9.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage9.Description = ""
        Me.LabelDescriptionValueUnitLanguage9.Unit = ""
        Me.LabelDescriptionValueUnitLanguage9.Mask = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage9.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage9.UnitWidth = 40
        Me.LabelDescriptionValueUnitLanguage9.ValueWidth = 120
        '
        'ButtonHelp1
        '
        Me.ButtonHelp1.Location = New System.Drawing.Point(405, 264)
        Me.ButtonHelp1.Name = ""
        Me.ButtonHelp1.Size = New System.Drawing.Size(21, 21)
        Me.ButtonHelp1.Tag = ""
        Me.ButtonHelp1.TabStop = False
        '
        'ButtonHelp2
        '
        Me.ButtonHelp2.Location = New System.Drawing.Point(405, 236)
        Me.ButtonHelp2.Name = ""
        Me.ButtonHelp2.Size = New System.Drawing.Size(21, 21)
        Me.ButtonHelp2.Tag = ""
        Me.ButtonHelp2.TabStop = False
        '
        'ButtonHelp3
        '
        Me.ButtonHelp3.Location = New System.Drawing.Point(405, 292)
        Me.ButtonHelp3.Name = ""
        Me.ButtonHelp3.Size = New System.Drawing.Size(21, 21)
        Me.ButtonHelp3.Tag = ""
        Me.ButtonHelp3.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(120, 68)
        Me.ComboBox1.Name = ""
        Me.ComboBox1.Size = New System.Drawing.Size(301, 23)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 50
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        '
        'PictureBoxLanguage1
        '
        Me.PictureBoxLanguage1.Name = ""
        Me.PictureBoxLanguage1.LanguageKey = ""
        Me.PictureBoxLanguage1.TabStop = False
        Me.PictureBoxLanguage1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBoxLanguage1.Location = New System.Drawing.Point(277, 68)
        Me.PictureBoxLanguage1.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.PictureBoxLanguage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxLanguage1.Margin = New System.Windows.Forms.Padding(0)
        '
        'LabelLanguage2
        '
        Me.LabelLanguage2.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage2.Location = New System.Drawing.Point(9, 68)
        Me.LabelLanguage2.Name = ""
        Me.LabelLanguage2.Size = New System.Drawing.Size(105, 23)
        Me.LabelLanguage2.TabIndex = 51
        Me.LabelLanguage2.LanguageKey = ""
        Me.LabelLanguage2.Text = ""
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ComboBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(120, 40)
        Me.ComboBox2.Name = ""
        Me.ComboBox2.Size = New System.Drawing.Size(300, 23)
        Me.ComboBox2.Sorted = True
        Me.ComboBox2.TabIndex = 52
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        '
        'LabelLanguage3
        '
        Me.LabelLanguage3.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage3.Location = New System.Drawing.Point(10, 40)
        Me.LabelLanguage3.Name = ""
        Me.LabelLanguage3.Size = New System.Drawing.Size(110, 23)
        Me.LabelLanguage3.TabIndex = 53
        Me.LabelLanguage3.LanguageKey = ""
        Me.LabelLanguage3.Text = ""
        '
        'UserFilterPVModule1
        '
        Me.UserFilterPVModule1.AutoSize = True
        Me.UserFilterPVModule1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.UserFilterPVModule1.Location = New System.Drawing.Point(445, 68)
        Me.UserFilterPVModule1.Name = ""
        Me.UserFilterPVModule1.Size = New System.Drawing.Size(280, 331)
        Me.UserFilterPVModule1.TabIndex = 54
        Me.UserFilterPVModule1.Tag = Nothing
        '
        'ButtonLanguage1
        '
        Me.ButtonLanguage1.AutoSize = True
        Me.ButtonLanguage1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLanguage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ButtonLanguage1.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ButtonLanguage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonLanguage1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonLanguage1.Location = New System.Drawing.Point(11, 381)
        Me.ButtonLanguage1.Name = ""
        Me.ButtonLanguage1.Size = New System.Drawing.Size(105, 23)
        Me.ButtonLanguage1.TabIndex = 76
        Me.ButtonLanguage1.Tag = ""
        Me.ButtonLanguage1.Text = Nothing
        '
        'ButtonLanguage2
        '
        Me.ButtonLanguage2.AutoSize = True
        Me.ButtonLanguage2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLanguage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ButtonLanguage2.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ButtonLanguage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonLanguage2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonLanguage2.Location = New System.Drawing.Point(121, 381)
        Me.ButtonLanguage2.Name = ""
        Me.ButtonLanguage2.Size = New System.Drawing.Size(105, 23)
        Me.ButtonLanguage2.TabIndex = 77
        Me.ButtonLanguage2.Tag = ""
        Me.ButtonLanguage2.Text = Nothing
        Me.ButtonLanguage2.TabStop = False
        '
        'ButtonLanguage3
        '
        Me.ButtonLanguage3.AutoSize = True
        Me.ButtonLanguage3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLanguage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ButtonLanguage3.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ButtonLanguage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonLanguage3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonLanguage3.Location = New System.Drawing.Point(231, 381)
        Me.ButtonLanguage3.Name = ""
        Me.ButtonLanguage3.Size = New System.Drawing.Size(105, 23)
        Me.ButtonLanguage3.TabIndex = 78
        Me.ButtonLanguage3.Tag = ""
        Me.ButtonLanguage3.Text = Nothing
        Me.ButtonLanguage3.TabStop = False
        '
        'LabelDescriptionValueUnitLanguage10
        '
        Me.LabelDescriptionValueUnitLanguage10.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage10.Location = New System.Drawing.Point(10, 348)
        Me.LabelDescriptionValueUnitLanguage10.Name = ""
        Me.LabelDescriptionValueUnitLanguage10.Size = New System.Drawing.Size(380, 23)
        Me.LabelDescriptionValueUnitLanguage10.TabIndex = 79
        Me.LabelDescriptionValueUnitLanguage10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage10.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage10.Description = ""
        Me.LabelDescriptionValueUnitLanguage10.Unit = ""
        Me.LabelDescriptionValueUnitLanguage10.DescriptionWidth = 260
        Me.LabelDescriptionValueUnitLanguage10.UnitWidth = 0
        Me.LabelDescriptionValueUnitLanguage10.ValueWidth = 120
        '
        'LabelDescriptionValueUnitLanguage11
        '
        Me.LabelDescriptionValueUnitLanguage11.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDescriptionValueUnitLanguage11.Location = New System.Drawing.Point(10, 375)
        Me.LabelDescriptionValueUnitLanguage11.Name = ""
        Me.LabelDescriptionValueUnitLanguage11.Size = New System.Drawing.Size(380, 23)
        Me.LabelDescriptionValueUnitLanguage11.TabIndex = 79
        Me.LabelDescriptionValueUnitLanguage11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDescriptionValueUnitLanguage11.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage11.Description = ""
        Me.LabelDescriptionValueUnitLanguage11.DescriptionWidth = 230
        Me.LabelDescriptionValueUnitLanguage11.UnitWidth = 0
        Me.LabelDescriptionValueUnitLanguage11.ValueWidth = 150
        Me.LabelDescriptionValueUnitLanguage11.ShowUnit = False
        '
        'FrmAuswahlModul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(763, 414)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage11)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage10)
        Me.Controls.Add(Me.ButtonLanguage3)
        Me.Controls.Add(Me.ButtonLanguage2)
        Me.Controls.Add(Me.UserFilterPVModule1)
        Me.Controls.Add(Me.ButtonLanguage1)
        Me.Controls.Add(Me.LabelLanguage3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage9)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage8)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage7)
        Me.Controls.Add(Me.PictureBoxLanguage1)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage4)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage3)
        Me.Controls.Add(Me.LabelLanguage1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelLanguage2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage2)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage6)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage1)
        Me.Controls.Add(Me.LabelDescriptionValueUnitLanguage5)
        Me.Controls.Add(Me.ButtonHelp2)
        Me.Controls.Add(Me.ButtonHelp1)
        Me.Controls.Add(Me.ButtonHelp3)
        Me.Name = "FrmAuswahlModul"
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage11, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage5, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage1, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage6, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage2, 0)
        Me.Controls.SetChildIndex(Me.LabelInfo, 0)
        Me.Controls.SetChildIndex(Me.ButtonOK, 0)
        Me.Controls.SetChildIndex(Me.ButtonCancel, 0)
        Me.Controls.SetChildIndex(Me.ComboBox1, 0)
        Me.Controls.SetChildIndex(Me.LabelLanguage2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.LabelLanguage1, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage3, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage4, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage7, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage8, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage9, 0)
        Me.Controls.SetChildIndex(Me.ComboBox2, 0)
        Me.Controls.SetChildIndex(Me.LabelLanguage3, 0)
        Me.Controls.SetChildIndex(Me.ButtonLanguage1, 0)
        Me.Controls.SetChildIndex(Me.UserFilterPVModule1, 0)
        Me.Controls.SetChildIndex(Me.ButtonLanguage2, 0)
        Me.Controls.SetChildIndex(Me.ButtonLanguage3, 0)
        Me.Controls.SetChildIndex(Me.LabelDescriptionValueUnitLanguage10, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
