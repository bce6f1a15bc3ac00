Namespace GUI.Auslegung
Partial Class UserAuslegung
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame
    Implements Galnelio.Controls.IReloadable

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserAuslegung))
        Me.GroupBoxLanguage_Auslegung = New Galnelio.Controls.GroupBoxLanguage()
        Me.Panel_Details = New Galnelio.Controls.Panel()
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.Panel_Auswahl = New Galnelio.Controls.Panel()
        Me.ButtonLanguage_Auswahl2 = New Galnelio.Controls.ButtonLanguage()
        Me.ButtonLanguage_Auswahl1 = New Galnelio.Controls.ButtonLanguage()
        Me.ButtonLanguage_Details = New Galnelio.Controls.ButtonLanguage()
        Me.LabelDescriptionValueUnitLanguage_Links3 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Rechts4 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Rechts3 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Rechts5 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Links5 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Links2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Links1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Rechts1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.Panel_Liste = New Galnelio.Controls.Panel()
        Me.LabelLanguage_Liste = New Galnelio.Controls.LabelLanguage()
        Me.Panel_ListeInhalt = New Galnelio.Controls.Panel()
        Me.LabelDescriptionValueUnitLanguage_Rechts2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonLanguage_Oben = New Galnelio.Controls.ButtonLanguage()
        Me.LabelDescriptionValueUnitLanguage_Links4 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonLanguage_Mitte = New Galnelio.Controls.ButtonLanguage()
        Me.ButtonLanguage_Unten = New Galnelio.Controls.ButtonLanguage()
        Me.GroupBoxLanguage_Auslegung.SuspendLayout()
        Me.Panel_Details.SuspendLayout()
        Me.Panel_Auswahl.SuspendLayout()
        Me.Panel_Liste.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxLanguage_Auslegung
        '
        Me.GroupBoxLanguage_Auslegung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxLanguage_Auslegung.AutoScroll = True
        Me.GroupBoxLanguage_Auslegung.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Links4)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.ButtonLanguage_Mitte)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.ButtonLanguage_Unten)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.ButtonLanguage_Oben)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Rechts2)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.Panel_Liste)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Rechts1)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Links1)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Links2)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Links5)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Rechts5)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Rechts3)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Rechts4)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Links3)
        Me.GroupBoxLanguage_Auslegung.Controls.Add(Me.Panel_Details)
        Me.GroupBoxLanguage_Auslegung.DrawBorder = False
        Me.GroupBoxLanguage_Auslegung.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxLanguage_Auslegung.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBoxLanguage_Auslegung.MinimumSize = New System.Drawing.Size(600, 0)
        Me.GroupBoxLanguage_Auslegung.Name = "GroupBoxLanguage_Auslegung"
        Me.GroupBoxLanguage_Auslegung.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.GroupBoxLanguage_Auslegung.Size = New System.Drawing.Size(865, 299)
        Me.GroupBoxLanguage_Auslegung.TabIndex = 2
        Me.GroupBoxLanguage_Auslegung.Text = ""
        Me.GroupBoxLanguage_Auslegung.TextLanguageKey = Nothing
        '
        'Panel_Details
        '
        Me.Panel_Details.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Details.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Details.Controls.Add(Me.LabelDescriptionValueUnitLanguage_DetailLinks2)
        Me.Panel_Details.Controls.Add(Me.LabelDescriptionValueUnitLanguage_DetailRechts2)
        Me.Panel_Details.Controls.Add(Me.LabelDescriptionValueUnitLanguage_DetailLinks1)
        Me.Panel_Details.Controls.Add(Me.LabelDescriptionValueUnitLanguage_DetailZeile1)
        Me.Panel_Details.Controls.Add(Me.LabelDescriptionValueUnitLanguage_DetailZeile2)
        Me.Panel_Details.Controls.Add(Me.LabelDescriptionValueUnitLanguage_DetailRechts1)
        Me.Panel_Details.Controls.Add(Me.Panel_Auswahl)
        Me.Panel_Details.Location = New System.Drawing.Point(20, 124)
        Me.Panel_Details.Name = "Panel_Details"
        Me.Panel_Details.Size = New System.Drawing.Size(840, 120)
        Me.Panel_Details.TabIndex = 2
        Me.Panel_Details.Visible = False
        '
        'LabelDescriptionValueUnitLanguage_DetailLinks2
        '
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.Location = New System.Drawing.Point(0, 63)
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.Name = "LabelDescriptionValueUnitLanguage_DetailLinks2"
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.TabIndex = 39
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_DetailLinks2.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_DetailRechts2
        '
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.Location = New System.Drawing.Point(295, 63)
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.Name = "LabelDescriptionValueUnitLanguage_DetailRechts2"
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.Size = New System.Drawing.Size(239, 23)
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.TabIndex = 42
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.TextUnit = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.WidthUnit = 0
        Me.LabelDescriptionValueUnitLanguage_DetailRechts2.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_DetailLinks1
        '
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.Location = New System.Drawing.Point(0, 42)
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.Name = "LabelDescriptionValueUnitLanguage_DetailLinks1"
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.TabIndex = 41
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_DetailLinks1.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_DetailZeile1
        '
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.Location = New System.Drawing.Point(0, 0)
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.Name = "LabelDescriptionValueUnitLanguage_DetailZeile1"
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.Size = New System.Drawing.Size(703, 23)
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.TabIndex = 37
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.TextUnit = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.WidthDescription = 292
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.WidthUnit = 0
        Me.LabelDescriptionValueUnitLanguage_DetailZeile1.WidthValue = 407
        '
        'LabelDescriptionValueUnitLanguage_DetailZeile2
        '
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.Location = New System.Drawing.Point(0, 21)
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.Name = "LabelDescriptionValueUnitLanguage_DetailZeile2"
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.Size = New System.Drawing.Size(703, 23)
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.TabIndex = 38
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.TextUnit = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.WidthDescription = 292
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.WidthUnit = 0
        Me.LabelDescriptionValueUnitLanguage_DetailZeile2.WidthValue = 407
        '
        'LabelDescriptionValueUnitLanguage_DetailRechts1
        '
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.Location = New System.Drawing.Point(295, 42)
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.Name = "LabelDescriptionValueUnitLanguage_DetailRechts1"
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.TabIndex = 40
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_DetailRechts1.WidthValue = 80
        '
        'Panel_Auswahl
        '
        Me.Panel_Auswahl.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Auswahl.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Auswahl.Controls.Add(Me.ButtonLanguage_Auswahl2)
        Me.Panel_Auswahl.Controls.Add(Me.ButtonLanguage_Auswahl1)
        Me.Panel_Auswahl.Controls.Add(Me.ButtonLanguage_Details)
        Me.Panel_Auswahl.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Auswahl.Name = "Panel_Auswahl"
        Me.Panel_Auswahl.Size = New System.Drawing.Size(705, 120)
        Me.Panel_Auswahl.TabIndex = 43
        '
        'ButtonLanguage_Auswahl2
        '
        Me.ButtonLanguage_Auswahl2.AutoSize = True
        Me.ButtonLanguage_Auswahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage_Auswahl2.BackgroundImage = CType(resources.GetObject("ButtonLanguage_Auswahl2.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage_Auswahl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage_Auswahl2.DrawBorder = False
        Me.ButtonLanguage_Auswahl2.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage_Auswahl2.Location = New System.Drawing.Point(190, 94)
        Me.ButtonLanguage_Auswahl2.Name = "ButtonLanguage_Auswahl2"
        Me.ButtonLanguage_Auswahl2.PictureActive = Nothing
        Me.ButtonLanguage_Auswahl2.PictureHover = Nothing
        Me.ButtonLanguage_Auswahl2.PictureNormal = Nothing
        Me.ButtonLanguage_Auswahl2.Size = New System.Drawing.Size(148, 23)
        Me.ButtonLanguage_Auswahl2.TabIndex = 0
        Me.ButtonLanguage_Auswahl2.Tag = ""
        '
        'ButtonLanguage_Auswahl1
        '
        Me.ButtonLanguage_Auswahl1.AutoSize = True
        Me.ButtonLanguage_Auswahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage_Auswahl1.BackgroundImage = CType(resources.GetObject("ButtonLanguage_Auswahl1.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage_Auswahl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage_Auswahl1.DrawBorder = False
        Me.ButtonLanguage_Auswahl1.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage_Auswahl1.Location = New System.Drawing.Point(33, 94)
        Me.ButtonLanguage_Auswahl1.Name = "ButtonLanguage_Auswahl1"
        Me.ButtonLanguage_Auswahl1.PictureActive = Nothing
        Me.ButtonLanguage_Auswahl1.PictureHover = Nothing
        Me.ButtonLanguage_Auswahl1.PictureNormal = Nothing
        Me.ButtonLanguage_Auswahl1.Size = New System.Drawing.Size(148, 23)
        Me.ButtonLanguage_Auswahl1.TabIndex = 1
        Me.ButtonLanguage_Auswahl1.Tag = ""
        '
        'ButtonLanguage_Details
        '
        Me.ButtonLanguage_Details.AutoSize = True
        Me.ButtonLanguage_Details.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage_Details.BackgroundImage = CType(resources.GetObject("ButtonLanguage_Details.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage_Details.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage_Details.DrawBorder = True
        Me.ButtonLanguage_Details.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage_Details.Location = New System.Drawing.Point(0, 94)
        Me.ButtonLanguage_Details.Name = "ButtonLanguage_Details"
        Me.ButtonLanguage_Details.PictureActive = My.Resources.Details_Aktiv
        Me.ButtonLanguage_Details.PictureHover = My.Resources.Details_Aktiv
        Me.ButtonLanguage_Details.PictureNormal = My.Resources.Details_Normal
        Me.ButtonLanguage_Details.Size = New System.Drawing.Size(27, 22)
        Me.ButtonLanguage_Details.TabIndex = 43
        Me.ButtonLanguage_Details.Tag = ""
        '
        'LabelDescriptionValueUnitLanguage_Links3
        '
        Me.LabelDescriptionValueUnitLanguage_Links3.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Links3.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Links3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Links3.Location = New System.Drawing.Point(20, 47)
        Me.LabelDescriptionValueUnitLanguage_Links3.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage_Links3.Name = "LabelDescriptionValueUnitLanguage_Links3"
        Me.LabelDescriptionValueUnitLanguage_Links3.Size = New System.Drawing.Size(269, 23)
        Me.LabelDescriptionValueUnitLanguage_Links3.TabIndex = 45
        Me.LabelDescriptionValueUnitLanguage_Links3.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Links3.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Links3.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Links3.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Links3.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Links3.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Links3.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Links3.WidthUnit = 30
        Me.LabelDescriptionValueUnitLanguage_Links3.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_Rechts4
        '
        Me.LabelDescriptionValueUnitLanguage_Rechts4.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Rechts4.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Rechts4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Rechts4.Location = New System.Drawing.Point(315, 68)
        Me.LabelDescriptionValueUnitLanguage_Rechts4.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage_Rechts4.Name = "LabelDescriptionValueUnitLanguage_Rechts4"
        Me.LabelDescriptionValueUnitLanguage_Rechts4.Size = New System.Drawing.Size(275, 23)
        Me.LabelDescriptionValueUnitLanguage_Rechts4.TabIndex = 42
        Me.LabelDescriptionValueUnitLanguage_Rechts4.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Rechts4.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts4.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts4.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts4.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts4.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Rechts4.WidthDescription = 185
        Me.LabelDescriptionValueUnitLanguage_Rechts4.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_Rechts4.WidthValue = 51
        '
        'LabelDescriptionValueUnitLanguage_Rechts3
        '
        Me.LabelDescriptionValueUnitLanguage_Rechts3.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Rechts3.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Rechts3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Rechts3.Location = New System.Drawing.Point(315, 47)
        Me.LabelDescriptionValueUnitLanguage_Rechts3.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage_Rechts3.Name = "LabelDescriptionValueUnitLanguage_Rechts3"
        Me.LabelDescriptionValueUnitLanguage_Rechts3.Size = New System.Drawing.Size(319, 23)
        Me.LabelDescriptionValueUnitLanguage_Rechts3.TabIndex = 44
        Me.LabelDescriptionValueUnitLanguage_Rechts3.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Rechts3.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts3.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts3.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts3.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts3.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Rechts3.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_Rechts3.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Rechts3.WidthUnit = 80
        Me.LabelDescriptionValueUnitLanguage_Rechts3.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_Rechts5
        '
        Me.LabelDescriptionValueUnitLanguage_Rechts5.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Rechts5.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Rechts5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Rechts5.Location = New System.Drawing.Point(315, 89)
        Me.LabelDescriptionValueUnitLanguage_Rechts5.Name = "LabelDescriptionValueUnitLanguage_Rechts5"
        Me.LabelDescriptionValueUnitLanguage_Rechts5.Size = New System.Drawing.Size(264, 23)
        Me.LabelDescriptionValueUnitLanguage_Rechts5.TabIndex = 40
        Me.LabelDescriptionValueUnitLanguage_Rechts5.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Rechts5.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts5.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts5.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts5.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts5.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Rechts5.WidthDescription = 185
        Me.LabelDescriptionValueUnitLanguage_Rechts5.WidthUnit = 40
        Me.LabelDescriptionValueUnitLanguage_Rechts5.WidthValue = 35
        '
        'LabelDescriptionValueUnitLanguage_Links5
        '
        Me.LabelDescriptionValueUnitLanguage_Links5.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Links5.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Links5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Links5.Location = New System.Drawing.Point(20, 89)
        Me.LabelDescriptionValueUnitLanguage_Links5.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage_Links5.Name = "LabelDescriptionValueUnitLanguage_Links5"
        Me.LabelDescriptionValueUnitLanguage_Links5.Size = New System.Drawing.Size(279, 23)
        Me.LabelDescriptionValueUnitLanguage_Links5.TabIndex = 39
        Me.LabelDescriptionValueUnitLanguage_Links5.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Links5.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Links5.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Links5.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Links5.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Links5.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Links5.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_Links5.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Links5.WidthUnit = 40
        Me.LabelDescriptionValueUnitLanguage_Links5.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_Links2
        '
        Me.LabelDescriptionValueUnitLanguage_Links2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Links2.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Links2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Links2.Location = New System.Drawing.Point(20, 26)
        Me.LabelDescriptionValueUnitLanguage_Links2.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage_Links2.Name = "LabelDescriptionValueUnitLanguage_Links2"
        Me.LabelDescriptionValueUnitLanguage_Links2.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage_Links2.TabIndex = 35
        Me.LabelDescriptionValueUnitLanguage_Links2.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Links2.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Links2.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Links2.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Links2.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Links2.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Links2.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_Links2.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Links2.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_Links2.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_Links1
        '
        Me.LabelDescriptionValueUnitLanguage_Links1.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Links1.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Links1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Links1.Location = New System.Drawing.Point(20, 5)
        Me.LabelDescriptionValueUnitLanguage_Links1.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage_Links1.Name = "LabelDescriptionValueUnitLanguage_Links1"
        Me.LabelDescriptionValueUnitLanguage_Links1.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage_Links1.TabIndex = 36
        Me.LabelDescriptionValueUnitLanguage_Links1.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Links1.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Links1.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Links1.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Links1.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Links1.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Links1.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_Links1.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Links1.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_Links1.WidthValue = 80
        '
        'LabelDescriptionValueUnitLanguage_Rechts1
        '
        Me.LabelDescriptionValueUnitLanguage_Rechts1.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Rechts1.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Rechts1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Rechts1.Location = New System.Drawing.Point(315, 5)
        Me.LabelDescriptionValueUnitLanguage_Rechts1.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage_Rechts1.Name = "LabelDescriptionValueUnitLanguage_Rechts1"
        Me.LabelDescriptionValueUnitLanguage_Rechts1.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage_Rechts1.TabIndex = 37
        Me.LabelDescriptionValueUnitLanguage_Rechts1.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Rechts1.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts1.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts1.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts1.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts1.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Rechts1.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_Rechts1.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Rechts1.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_Rechts1.WidthValue = 80
        '
        'Panel_Liste
        '
        Me.Panel_Liste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Liste.AutoScroll = True
        Me.Panel_Liste.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Liste.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Liste.Controls.Add(Me.LabelLanguage_Liste)
        Me.Panel_Liste.Controls.Add(Me.Panel_ListeInhalt)
        Me.Panel_Liste.Location = New System.Drawing.Point(20, 244)
        Me.Panel_Liste.Name = "Panel_Liste"
        Me.Panel_Liste.Size = New System.Drawing.Size(843, 208)
        Me.Panel_Liste.TabIndex = 3
        '
        'LabelLanguage_Liste
        '
        Me.LabelLanguage_Liste.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLanguage_Liste.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Liste.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelLanguage_Liste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelLanguage_Liste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelLanguage_Liste.Location = New System.Drawing.Point(109, 35)
        Me.LabelLanguage_Liste.Name = "LabelLanguage_Liste"
        Me.LabelLanguage_Liste.Size = New System.Drawing.Size(11, 25)
        Me.LabelLanguage_Liste.TabIndex = 1
        Me.LabelLanguage_Liste.Text = ""
        Me.LabelLanguage_Liste.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelLanguage_Liste.TextLanguageKey = ""
        Me.LabelLanguage_Liste.UseCompatibleTextRendering = True
        Me.LabelLanguage_Liste.Visible = False
        '
        'Panel_ListeInhalt
        '
        Me.Panel_ListeInhalt.BackColor = System.Drawing.Color.Transparent
        Me.Panel_ListeInhalt.BackColor = System.Drawing.Color.Transparent
        Me.Panel_ListeInhalt.Location = New System.Drawing.Point(0, 3)
        Me.Panel_ListeInhalt.Name = "Panel_ListeInhalt"
        Me.Panel_ListeInhalt.Size = New System.Drawing.Size(843, 202)
        Me.Panel_ListeInhalt.TabIndex = 39
        '
        'LabelDescriptionValueUnitLanguage_Rechts2
        '
        Me.LabelDescriptionValueUnitLanguage_Rechts2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Rechts2.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Rechts2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Rechts2.Location = New System.Drawing.Point(315, 25)
        Me.LabelDescriptionValueUnitLanguage_Rechts2.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen
        Me.LabelDescriptionValueUnitLanguage_Rechts2.Name = "LabelDescriptionValueUnitLanguage_Rechts2"
        Me.LabelDescriptionValueUnitLanguage_Rechts2.Size = New System.Drawing.Size(314, 23)
        Me.LabelDescriptionValueUnitLanguage_Rechts2.TabIndex = 38
        Me.LabelDescriptionValueUnitLanguage_Rechts2.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Rechts2.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts2.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts2.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts2.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Rechts2.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Rechts2.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_Rechts2.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Rechts2.WidthUnit = 75
        Me.LabelDescriptionValueUnitLanguage_Rechts2.WidthValue = 80
        '
        'ButtonLanguage_Oben
        '
        Me.ButtonLanguage_Oben.AutoSize = True
        Me.ButtonLanguage_Oben.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage_Oben.BackgroundImage = CType(resources.GetObject("ButtonLanguage_Oben.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage_Oben.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage_Oben.DrawBorder = False
        Me.ButtonLanguage_Oben.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage_Oben.Location = New System.Drawing.Point(630, 3)
        Me.ButtonLanguage_Oben.Name = "ButtonLanguage_Oben"
        Me.ButtonLanguage_Oben.PictureActive = Nothing
        Me.ButtonLanguage_Oben.PictureHover = Nothing
        Me.ButtonLanguage_Oben.PictureNormal = Nothing
        Me.ButtonLanguage_Oben.Size = New System.Drawing.Size(27, 22)
        Me.ButtonLanguage_Oben.TabIndex = 43
        Me.ButtonLanguage_Oben.Tag = ""
        '
        'LabelDescriptionValueUnitLanguage_Links4
        '
        Me.LabelDescriptionValueUnitLanguage_Links4.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage_Links4.Font = New System.Drawing.Font("", 9.0!)
        Me.LabelDescriptionValueUnitLanguage_Links4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.LabelDescriptionValueUnitLanguage_Links4.Location = New System.Drawing.Point(20, 68)
        Me.LabelDescriptionValueUnitLanguage_Links4.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.LabelDescriptionValueUnitLanguage_Links4.Name = "LabelDescriptionValueUnitLanguage_Links4"
        Me.LabelDescriptionValueUnitLanguage_Links4.Size = New System.Drawing.Size(274, 23)
        Me.LabelDescriptionValueUnitLanguage_Links4.TabIndex = 35
        Me.LabelDescriptionValueUnitLanguage_Links4.Tag = Nothing
        Me.LabelDescriptionValueUnitLanguage_Links4.TextDescription = ""
        Me.LabelDescriptionValueUnitLanguage_Links4.TextUnit = ""
        Me.LabelDescriptionValueUnitLanguage_Links4.TextValue = ""
        Me.LabelDescriptionValueUnitLanguage_Links4.TextValueDefault = ""
        Me.LabelDescriptionValueUnitLanguage_Links4.ValueEditable = False
        Me.LabelDescriptionValueUnitLanguage_Links4.ValueHighlight = False
        Me.LabelDescriptionValueUnitLanguage_Links4.WidthDescription = 155
        Me.LabelDescriptionValueUnitLanguage_Links4.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_Links4.WidthValue = 80
        '
        'ButtonLanguage_Mitte
        '
        Me.ButtonLanguage_Mitte.AutoSize = True
        Me.ButtonLanguage_Mitte.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage_Mitte.BackgroundImage = CType(resources.GetObject("ButtonLanguage_Mitte.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage_Mitte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage_Mitte.DrawBorder = True
        Me.ButtonLanguage_Mitte.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage_Mitte.Location = New System.Drawing.Point(630, 26)
        Me.ButtonLanguage_Mitte.Name = "ButtonLanguage_Mitte"
        Me.ButtonLanguage_Mitte.PictureActive = My.Resources.Symbol_Aktiv
        Me.ButtonLanguage_Mitte.PictureHover = My.Resources.Symbol_Aktiv
        Me.ButtonLanguage_Mitte.PictureNormal = My.Resources.Symbol_Normal
        Me.ButtonLanguage_Mitte.Size = New System.Drawing.Size(27, 22)
        Me.ButtonLanguage_Mitte.TabIndex = 43
        Me.ButtonLanguage_Mitte.Tag = ""
        Me.ButtonLanguage_Mitte.ToolTipText = ""
        '
        'ButtonLanguage_Unten
        '
        Me.ButtonLanguage_Unten.AutoSize = True
        Me.ButtonLanguage_Unten.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ButtonLanguage_Unten.BackgroundImage = CType(resources.GetObject("ButtonLanguage_Unten.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage_Unten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage_Unten.DrawBorder = True
        Me.ButtonLanguage_Unten.ForeColor = System.Drawing.Color.White
        Me.ButtonLanguage_Unten.Location = New System.Drawing.Point(630, 50)
        Me.ButtonLanguage_Unten.Name = "ButtonLanguage_Unten"
        Me.ButtonLanguage_Unten.PictureActive = My.Resources.Symbol_Aktiv
        Me.ButtonLanguage_Unten.PictureHover = My.Resources.Symbol_Aktiv
        Me.ButtonLanguage_Unten.PictureNormal = My.Resources.Symbol_Normal
        Me.ButtonLanguage_Unten.Size = New System.Drawing.Size(27, 22)
        Me.ButtonLanguage_Unten.TabIndex = 43
        Me.ButtonLanguage_Unten.Tag = ""
        Me.ButtonLanguage_Unten.ToolTipText = ""
        '
        'UserAuslegung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.Controls.Add(Me.GroupBoxLanguage_Auslegung)
        Me.Name = "UserAuslegung"
        Me.Size = New System.Drawing.Size(866, 301)
        Me.Tag = ""
        Me.GroupBoxLanguage_Auslegung.ResumeLayout(False)
        Me.Panel_Details.ResumeLayout(False)
        Me.Panel_Auswahl.ResumeLayout(False)
        Me.Panel_Liste.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
