Namespace GUI.Auslegung
Partial Class UserStrangverschaltung
    Inherits Galnelio.UserControl

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserStrangverschaltung))
        Dim Dachzeichnung1 As Galnelio.Dachzeichnung.Data.Dachzeichnung = New Galnelio.Dachzeichnung.Data.Dachzeichnung()
        Me.GroupBoxLanguageGeneratormontage = New Galnelio.Controls.GroupBoxLanguage()
        Me.UserRoofCompleteAnzeige = New Galnelio.Dachzeichnung.UserRoofComplete()
        Me.ButtonZurueckAufDach = New Galnelio.Controls.Button
        Me.ComboBoxLanguageSelfTranslatedClass1 = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.ButtonZurueckVorUpdate = New Galnelio.Controls.Button
        Me.ButtonZurueckZumStrang = New Galnelio.Controls.Button
        Me.LabelDescriptionValueUnitLanguage2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage9 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage10 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.ButtonVorUpdate = New Galnelio.Controls.Button
        Me.GroupBoxLanguageGeneratormontage.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxLanguageGeneratormontage
        '
        Me.GroupBoxLanguageGeneratormontage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.ButtonZurueckVorUpdate)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.LabelDescriptionValueUnitLanguage10)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.LabelDescriptionValueUnitLanguage9)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.LabelDescriptionValueUnitLanguage2)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.ButtonZurueckAufDach)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.ButtonZurueckZumStrang)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.ComboBoxLanguageSelfTranslatedClass1)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.ComboBoxLanguageSelfTranslatedBefestigungssystem)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.ButtonVorUpdate)
        Me.GroupBoxLanguageGeneratormontage.Controls.Add(Me.UserRoofCompleteAnzeige)
        Me.GroupBoxLanguageGeneratormontage.IsDescriptionTranslated = True
        Me.GroupBoxLanguageGeneratormontage.TabStop = False
        Me.GroupBoxLanguageGeneratormontage.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxLanguageGeneratormontage.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBoxLanguageGeneratormontage.Name = "GroupBoxLanguageGeneratormontage"
        Me.GroupBoxLanguageGeneratormontage.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.GroupBoxLanguageGeneratormontage.Size = New System.Drawing.Size(837, 623)
        Me.GroupBoxLanguageGeneratormontage.TabIndex = 0
        '
        'UserRoofCompleteAnzeige
        '
        Me.UserRoofCompleteAnzeige.BackgroundImage = CType(resources.GetObject("UserRoofCompleteAnzeige.BackgroundImage"), System.Drawing.Image)
        Me.UserRoofCompleteAnzeige.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UserRoofCompleteAnzeige.Dachbezeichnung = ""
        Dachzeichnung1.ListOfErrorTextKeys = Nothing
        Me.UserRoofCompleteAnzeige.Dachzeichnung = Dachzeichnung1
        Me.UserRoofCompleteAnzeige.Dach_Name = Nothing
        Me.UserRoofCompleteAnzeige.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserRoofCompleteAnzeige.ListOfErrorTextKeys = Nothing
        Me.UserRoofCompleteAnzeige.Location = New System.Drawing.Point(8, 28)
        Me.UserRoofCompleteAnzeige.Name = "UserRoofCompleteAnzeige"
        Me.UserRoofCompleteAnzeige.Size = New System.Drawing.Size(821, 595)
        Me.UserRoofCompleteAnzeige.TabIndex = 2
        '
        'ButtonZurueckZumStrang
        '
        Me.ButtonZurueckZumStrang.AutoSize = True
        Me.ButtonZurueckZumStrang.BackgroundImage = CType(resources.GetObject("ButtonZurueckZumStrang.BackgroundImage"), System.Drawing.Image)
        Me.ButtonZurueckZumStrang.Location = New System.Drawing.Point(566, 249)
        Me.ButtonZurueckZumStrang.Name = "ButtonZurueckZumStrang"
        Me.ButtonZurueckZumStrang.Size = New System.Drawing.Size(243, 29)
        Me.ButtonZurueckZumStrang.TabIndex = 6
        '
        'ButtonZurueckAufDach
        '
        Me.ButtonZurueckAufDach.AutoSize = True
        Me.ButtonZurueckAufDach.BackgroundImage = CType(resources.GetObject("ButtonZurueckAufDach.BackgroundImage"), System.Drawing.Image)
        Me.ButtonZurueckAufDach.Location = New System.Drawing.Point(566, 284)
        Me.ButtonZurueckAufDach.Name = "ButtonZurueckAufDach"
        Me.ButtonZurueckAufDach.Size = New System.Drawing.Size(243, 29)
        Me.ButtonZurueckAufDach.TabIndex = 7
        '
        'ButtonZurueckVorUpdate
        '
        Me.ButtonZurueckVorUpdate.AutoSize = True
        Me.ButtonZurueckVorUpdate.BackgroundImage = CType(resources.GetObject("ButtonZurueckVorUpdate.BackgroundImage"), System.Drawing.Image)
        Me.ButtonZurueckVorUpdate.Location = New System.Drawing.Point(565, 319)
        Me.ButtonZurueckVorUpdate.Name = "ButtonZurueckVorUpdate"
        Me.ButtonZurueckVorUpdate.Size = New System.Drawing.Size(244, 29)
        Me.ButtonZurueckVorUpdate.TabIndex = 13
        '
        'ButtonVorUpdate
        '
        Me.ButtonVorUpdate.AutoSize = True
        Me.ButtonVorUpdate.BackgroundImage = CType(resources.GetObject("ButtonVorUpdate.BackgroundImage"), System.Drawing.Image)
        Me.ButtonVorUpdate.Location = New System.Drawing.Point(566, 353)
        Me.ButtonVorUpdate.Name = "ButtonVorUpdate"
        Me.ButtonVorUpdate.Size = New System.Drawing.Size(244, 29)
        Me.ButtonVorUpdate.TabIndex = 3
        '
        'LabelDescriptionValueUnitLanguage2
        '
        Me.LabelDescriptionValueUnitLanguage2.AllowDrop = False
        Me.LabelDescriptionValueUnitLanguage2.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage2.Description = "Generatormontage"
        Me.LabelDescriptionValueUnitLanguage2.ErrorMessages = Nothing
        Me.LabelDescriptionValueUnitLanguage2.Identifier = Galnelio.Controls.LabelDescriptionValueUnitLanguage.enumIdentifier.None
        Me.LabelDescriptionValueUnitLanguage2.IsDescriptionTranslated = True
        Me.LabelDescriptionValueUnitLanguage2.IsUnitTranslated = True
        Me.LabelDescriptionValueUnitLanguage2.Location = New System.Drawing.Point(565, 152)
        Me.LabelDescriptionValueUnitLanguage2.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage2.Name = "LabelDescriptionValueUnitLanguage2"
        Me.LabelDescriptionValueUnitLanguage2.Size = New System.Drawing.Size(168, 23)
        Me.LabelDescriptionValueUnitLanguage2.TabIndex = 10
        Me.LabelDescriptionValueUnitLanguage2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDescriptionValueUnitLanguage2.ToolTipDescription = ""
        Me.LabelDescriptionValueUnitLanguage2.Unit = Nothing
        Me.LabelDescriptionValueUnitLanguage2.Value = ""
        '
        'LabelDescriptionValueUnitLanguage9
        '
        Me.LabelDescriptionValueUnitLanguage9.AllowDrop = False
        Me.LabelDescriptionValueUnitLanguage9.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage9.Description = "Modulebenennung"
        Me.LabelDescriptionValueUnitLanguage9.ErrorMessages = Nothing
        Me.LabelDescriptionValueUnitLanguage9.Identifier = Galnelio.Controls.LabelDescriptionValueUnitLanguage.enumIdentifier.None
        Me.LabelDescriptionValueUnitLanguage9.IsDescriptionTranslated = True
        Me.LabelDescriptionValueUnitLanguage9.IsUnitTranslated = True
        Me.LabelDescriptionValueUnitLanguage9.Location = New System.Drawing.Point(566, 181)
        Me.LabelDescriptionValueUnitLanguage9.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage9.Name = "LabelDescriptionValueUnitLanguage9"
        Me.LabelDescriptionValueUnitLanguage9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelDescriptionValueUnitLanguage9.Size = New System.Drawing.Size(168, 23)
        Me.LabelDescriptionValueUnitLanguage9.TabIndex = 11
        Me.LabelDescriptionValueUnitLanguage9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDescriptionValueUnitLanguage9.ToolTipDescription = ""
        Me.LabelDescriptionValueUnitLanguage9.Unit = Nothing
        Me.LabelDescriptionValueUnitLanguage9.Value = ""
        '
        'LabelDescriptionValueUnitLanguage10
        '
        Me.LabelDescriptionValueUnitLanguage10.AllowDrop = False
        Me.LabelDescriptionValueUnitLanguage10.AutoSize = True
        Me.LabelDescriptionValueUnitLanguage10.Description = "Befestigungssystem"
        Me.LabelDescriptionValueUnitLanguage10.ErrorMessages = Nothing
        Me.LabelDescriptionValueUnitLanguage10.Identifier = Galnelio.Controls.LabelDescriptionValueUnitLanguage.enumIdentifier.None
        Me.LabelDescriptionValueUnitLanguage10.IsDescriptionTranslated = True
        Me.LabelDescriptionValueUnitLanguage10.IsUnitTranslated = True
        Me.LabelDescriptionValueUnitLanguage10.Location = New System.Drawing.Point(566, 210)
        Me.LabelDescriptionValueUnitLanguage10.Maske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.LabelDescriptionValueUnitLanguage10.Name = "LabelDescriptionValueUnitLanguage10"
        Me.LabelDescriptionValueUnitLanguage10.Size = New System.Drawing.Size(168, 23)
        Me.LabelDescriptionValueUnitLanguage10.TabIndex = 12
        Me.LabelDescriptionValueUnitLanguage10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDescriptionValueUnitLanguage10.ToolTipDescription = ""
        Me.LabelDescriptionValueUnitLanguage10.Unit = Nothing
        Me.LabelDescriptionValueUnitLanguage10.Value = ""
        '
        'ComboBoxLanguageSelfTranslatedBefestigungssystem
        '
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.FormattingEnabled = True
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.IsDescriptionTranslated = True
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.Location = New System.Drawing.Point(566, 88)
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.Maske = Galnelio.Globals.Enums.Maske.None
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.Name = "ComboBoxLanguageSelfTranslatedBefestigungssystem"
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.Size = New System.Drawing.Size(243, 21)
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.Sorted = False
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.TabIndex = 4
        Me.ComboBoxLanguageSelfTranslatedBefestigungssystem.Value = Nothing
        '
        'ComboBoxLanguageSelfTranslatedClass1
        '
        Me.ComboBoxLanguageSelfTranslatedClass1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguageSelfTranslatedClass1.FormattingEnabled = True
        Me.ComboBoxLanguageSelfTranslatedClass1.Location = New System.Drawing.Point(566, 125)
        Me.ComboBoxLanguageSelfTranslatedClass1.Name = "ComboBoxLanguageSelfTranslatedClass1"
        Me.ComboBoxLanguageSelfTranslatedClass1.Size = New System.Drawing.Size(243, 21)
        Me.ComboBoxLanguageSelfTranslatedClass1.TabIndex = 5
        '
        'UserStrangverschaltung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.GroupBoxLanguageGeneratormontage)
        Me.Name = "UserStrangverschaltung"
        Me.Size = New System.Drawing.Size(837, 643)
        Me.Text = ""
        Me.GroupBoxLanguageGeneratormontage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxLanguageGeneratormontage As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents UserRoofCompleteAnzeige As Galnelio.Dachzeichnung.UserRoofComplete
    Friend WithEvents ButtonZurueckZumStrang As Galnelio.Controls.Button
    Friend WithEvents ButtonZurueckAufDach As Galnelio.Controls.Button
    Friend WithEvents ButtonZurueckVorUpdate As Galnelio.Controls.Button
    Friend WithEvents ButtonVorUpdate As Galnelio.Controls.Button
    Friend WithEvents LabelDescriptionValueUnitLanguage2 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents LabelDescriptionValueUnitLanguage9 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents LabelDescriptionValueUnitLanguage10 As Galnelio.Controls.LabelDescriptionValueUnitLanguage
    Friend WithEvents ComboBoxLanguageSelfTranslatedBefestigungssystem As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents ComboBoxLanguageSelfTranslatedClass1 As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass

End Class
End Namespace
