Namespace GUI.ACAnschlussplan
Partial Class UserACAnschlussplan
    Inherits Galnelio.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbMain = New Galnelio.Controls.GroupBoxLanguage()
        Me.chkOption = New Galnelio.Controls.CheckBoxLanguage()
        Me.cbxRow5Right = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow5Right = New Galnelio.Controls.LabelLanguage()
        Me.lblHeader4 = New Galnelio.Controls.LabelLanguage()
        Me.lblHeader3 = New Galnelio.Controls.LabelLanguage()
        Me.lblHeader1 = New Galnelio.Controls.LabelLanguage()
        Me.lblHeader2 = New Galnelio.Controls.LabelLanguage()
        Me.lblHeader5 = New Galnelio.Controls.LabelLanguage()
        Me.lblValueLeft4 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.lblValueLeft3 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.lblValueLeft2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.lblValueLeft1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.txtValue2 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.lblValueRight3 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.lblValueRight2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.lblValueRight1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.cbxRow4Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow4Left = New Galnelio.Controls.LabelLanguage()
        Me.lblRow3Right = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow3Right = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.cbxRow3Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow3Left = New Galnelio.Controls.LabelLanguage()
        Me.lvList1 = New Galnelio.Controls.ListView()
        Me.txtValue1 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.cbxRow1Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow1Left = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow1Right = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow1Right = New Galnelio.Controls.LabelLanguage()
        Me.lvList2 = New Galnelio.Controls.ListView()
        Me.lblRow2Left = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow2Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow2Right = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow2Right = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow5Left = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow5Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.cbxRow6Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow6Left = New Galnelio.Controls.LabelLanguage()
        Me.lblRow6Right = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow6Right = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow7Left = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow7Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow8Left = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow8Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow9Left = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow9Left = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow7Right = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow7Right = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.lblRow9Right = New Galnelio.Controls.LabelLanguage()
        Me.cbxRow9Right = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass()
        Me.txtValue3 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.gbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMain
        '
        Me.gbMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMain.AutoSize = True
        Me.gbMain.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.gbMain.Controls.Add(Me.cbxRow6Right)
        Me.gbMain.Controls.Add(Me.lblRow6Right)
        Me.gbMain.Controls.Add(Me.lblRow6Left)
        Me.gbMain.Controls.Add(Me.cbxRow6Left)
        Me.gbMain.Controls.Add(Me.cbxRow5Left)
        Me.gbMain.Controls.Add(Me.lblRow5Left)
        Me.gbMain.Controls.Add(Me.cbxRow2Right)
        Me.gbMain.Controls.Add(Me.lblRow2Right)
        Me.gbMain.Controls.Add(Me.cbxRow2Left)
        Me.gbMain.Controls.Add(Me.lblRow2Left)
        Me.gbMain.Controls.Add(Me.lvList2)
        Me.gbMain.Controls.Add(Me.lblRow1Right)
        Me.gbMain.Controls.Add(Me.cbxRow1Right)
        Me.gbMain.Controls.Add(Me.lblRow1Left)
        Me.gbMain.Controls.Add(Me.cbxRow1Left)
        Me.gbMain.Controls.Add(Me.txtValue1)
        Me.gbMain.Controls.Add(Me.lvList1)
        Me.gbMain.Controls.Add(Me.lblRow3Left)
        Me.gbMain.Controls.Add(Me.cbxRow3Left)
        Me.gbMain.Controls.Add(Me.cbxRow3Right)
        Me.gbMain.Controls.Add(Me.lblRow3Right)
        Me.gbMain.Controls.Add(Me.lblRow4Left)
        Me.gbMain.Controls.Add(Me.cbxRow4Left)
        Me.gbMain.Controls.Add(Me.lblValueRight1)
        Me.gbMain.Controls.Add(Me.lblValueRight2)
        Me.gbMain.Controls.Add(Me.lblValueRight3)
        Me.gbMain.Controls.Add(Me.txtValue2)
        Me.gbMain.Controls.Add(Me.lblValueLeft1)
        Me.gbMain.Controls.Add(Me.lblValueLeft2)
        Me.gbMain.Controls.Add(Me.lblValueLeft3)
        Me.gbMain.Controls.Add(Me.lblValueLeft4)
        Me.gbMain.Controls.Add(Me.lblHeader2)
        Me.gbMain.Controls.Add(Me.lblHeader1)
        Me.gbMain.Controls.Add(Me.lblHeader3)
        Me.gbMain.Controls.Add(Me.lblHeader4)
        Me.gbMain.Controls.Add(Me.lblRow5Right)
        Me.gbMain.Controls.Add(Me.cbxRow5Right)
        Me.gbMain.Controls.Add(Me.chkOption)
        Me.gbMain.Controls.Add(Me.lblHeader5)
        Me.gbMain.Controls.Add(Me.lblRow7Left)
        Me.gbMain.Controls.Add(Me.cbxRow7Left)
        Me.gbMain.Controls.Add(Me.lblRow8Left)
        Me.gbMain.Controls.Add(Me.cbxRow8Left)
        Me.gbMain.Controls.Add(Me.lblRow9Left)
        Me.gbMain.Controls.Add(Me.cbxRow9Left)
        Me.gbMain.Controls.Add(Me.lblRow7Right)
        Me.gbMain.Controls.Add(Me.cbxRow7Right)
        Me.gbMain.Controls.Add(Me.lblRow9Right)
        Me.gbMain.Controls.Add(Me.cbxRow9Right)
        Me.gbMain.Controls.Add(Me.txtValue3)
        Me.gbMain.DrawBorder = False
        Me.gbMain.Location = New System.Drawing.Point(0, 0)
        Me.gbMain.Margin = New System.Windows.Forms.Padding(0)
        Me.gbMain.MinimumSize = New System.Drawing.Size(600, 0)
        Me.gbMain.Name = "gbMain"
        Me.gbMain.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.gbMain.Size = New System.Drawing.Size(729, 724)
        Me.gbMain.TabIndex = 2
        Me.gbMain.Tag = ""
        Me.gbMain.Text = Nothing
        '
        'chkOption
        '
        Me.chkOption.AutoSize = True
        Me.chkOption.BackColor = System.Drawing.Color.Transparent
        Me.chkOption.Location = New System.Drawing.Point(24, 782)
        Me.chkOption.Name = "chkOption"
        Me.chkOption.Size = New System.Drawing.Size(82, 19)
        Me.chkOption.TabIndex = 204
        Me.chkOption.Tag = ""
        Me.chkOption.Text = ""
        Me.chkOption.UseVisualStyleBackColor = True
        '
        'cbxRow5Right
        '
        Me.cbxRow5Right.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow5Right.DropDownWidth = 200
        Me.cbxRow5Right.Location = New System.Drawing.Point(601, 568)
        Me.cbxRow5Right.Name = "cbxRow5Right"
        Me.cbxRow5Right.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow5Right.TabIndex = 199
        '
        'lblRow5Right
        '
        Me.lblRow5Right.Location = New System.Drawing.Point(389, 568)
        Me.lblRow5Right.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow5Right.Name = "lblRow5Right"
        Me.lblRow5Right.Size = New System.Drawing.Size(190, 23)
        Me.lblRow5Right.TabIndex = 198
        Me.lblRow5Right.Tag = ""
        Me.lblRow5Right.Text = ""
        '
        'lblHeader4
        '
        Me.lblHeader4.Location = New System.Drawing.Point(3, 605)
        Me.lblHeader4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblHeader4.Name = "lblHeader4"
        Me.lblHeader4.Size = New System.Drawing.Size(613, 23)
        Me.lblHeader4.TabIndex = 195
        Me.lblHeader4.Tag = ""
        Me.lblHeader4.Text = ""
        '
        'lblHeader3
        '
        Me.lblHeader3.Location = New System.Drawing.Point(3, 475)
        Me.lblHeader3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblHeader3.Name = "lblHeader3"
        Me.lblHeader3.Size = New System.Drawing.Size(508, 23)
        Me.lblHeader3.TabIndex = 194
        Me.lblHeader3.Tag = ""
        Me.lblHeader3.Text = ""
        '
        'lblHeader1
        '
        Me.lblHeader1.Location = New System.Drawing.Point(3, 13)
        Me.lblHeader1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblHeader1.Name = "lblHeader1"
        Me.lblHeader1.Size = New System.Drawing.Size(540, 23)
        Me.lblHeader1.TabIndex = 193
        Me.lblHeader1.Tag = ""
        Me.lblHeader1.Text = ""
        '
        'lblHeader2
        '
        Me.lblHeader2.Location = New System.Drawing.Point(3, 228)
        Me.lblHeader2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblHeader2.Name = "lblHeader2"
        Me.lblHeader2.Size = New System.Drawing.Size(556, 23)
        Me.lblHeader2.TabIndex = 192
        Me.lblHeader2.Tag = ""
        Me.lblHeader2.Text = ""
        '
        'lblValueLeft4
        '
        Me.lblValueLeft4.AllowTranslation = True
        Me.lblValueLeft4.Location = New System.Drawing.Point(26, 722)
        Me.lblValueLeft4.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.lblValueLeft4.Name = "lblValueLeft4"
        Me.lblValueLeft4.Size = New System.Drawing.Size(284, 23)
        Me.lblValueLeft4.TabIndex = 191
        Me.lblValueLeft4.Tag = Nothing
        Me.lblValueLeft4.DescriptionText = ""
        Me.lblValueLeft4.UnitText = ""
        Me.lblValueLeft4.ValueText = ""
        Me.lblValueLeft4.ValueFormat = ""
        Me.lblValueLeft4.DescriptionWidth = 180
        Me.lblValueLeft4.UnitWidth = 50
        '
        'lblValueLeft3
        '
        Me.lblValueLeft3.AllowTranslation = True
        Me.lblValueLeft3.Location = New System.Drawing.Point(26, 693)
        Me.lblValueLeft3.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.lblValueLeft3.Name = "lblValueLeft3"
        Me.lblValueLeft3.Size = New System.Drawing.Size(284, 23)
        Me.lblValueLeft3.TabIndex = 190
        Me.lblValueLeft3.Tag = Nothing
        Me.lblValueLeft3.DescriptionText = ""
        Me.lblValueLeft3.UnitText = ""
        Me.lblValueLeft3.ValueText = ""
        Me.lblValueLeft3.ValueFormat = ""
        Me.lblValueLeft3.DescriptionWidth = 180
        Me.lblValueLeft3.UnitWidth = 50
        '
        'lblValueLeft2
        '
        Me.lblValueLeft2.AllowTranslation = True
        Me.lblValueLeft2.Location = New System.Drawing.Point(26, 664)
        Me.lblValueLeft2.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.lblValueLeft2.Name = "lblValueLeft2"
        Me.lblValueLeft2.Size = New System.Drawing.Size(284, 23)
        Me.lblValueLeft2.TabIndex = 189
        Me.lblValueLeft2.Tag = Nothing
        Me.lblValueLeft2.DescriptionText = ""
        Me.lblValueLeft2.UnitText = ""
        Me.lblValueLeft2.ValueText = ""
        Me.lblValueLeft2.ValueFormat = ""
        Me.lblValueLeft2.DescriptionWidth = 180
        Me.lblValueLeft2.UnitWidth = 50
        '
        'lblValueLeft1
        '
        Me.lblValueLeft1.AllowTranslation = True
        Me.lblValueLeft1.Location = New System.Drawing.Point(26, 635)
        Me.lblValueLeft1.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.lblValueLeft1.Name = "lblValueLeft1"
        Me.lblValueLeft1.Size = New System.Drawing.Size(284, 23)
        Me.lblValueLeft1.TabIndex = 188
        Me.lblValueLeft1.Tag = ""
        Me.lblValueLeft1.DescriptionText = ""
        Me.lblValueLeft1.UnitText = ""
        Me.lblValueLeft1.ValueText = ""
        Me.lblValueLeft1.ValueFormat = ""
        Me.lblValueLeft1.DescriptionWidth = 180
        Me.lblValueLeft1.UnitWidth = 50
        '
        'txtValue2
        '
        Me.txtValue2.ControlHeight = 23
        Me.txtValue2.AllowTranslation = True
        Me.txtValue2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtValue2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtValue2.AutoSize = True
        Me.txtValue2.Location = New System.Drawing.Point(392, 534)
        Me.txtValue2.MaxLength = 9
        Me.txtValue2.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.PasswordChar = ChrW(0)
        Me.txtValue2.Size = New System.Drawing.Size(360, 23)
        Me.txtValue2.TabIndex = 187
        Me.txtValue2.Tag = ""
        Me.txtValue2.DescriptionText = ""
        Me.txtValue2.ValueText = ""
        Me.txtValue2.UnitText = ""
        Me.txtValue2.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.txtValue2.DescriptionWidth = 200
        Me.txtValue2.UnitVisible = True
        '
        'lblValueRight3
        '
        Me.lblValueRight3.AllowTranslation = True
        Me.lblValueRight3.Location = New System.Drawing.Point(392, 695)
        Me.lblValueRight3.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.lblValueRight3.Name = "lblValueRight3"
        Me.lblValueRight3.Size = New System.Drawing.Size(284, 23)
        Me.lblValueRight3.TabIndex = 186
        Me.lblValueRight3.Tag = ""
        Me.lblValueRight3.DescriptionText = ""
        Me.lblValueRight3.UnitText = ""
        Me.lblValueRight3.ValueText = ""
        Me.lblValueRight3.ValueFormat = ""
        Me.lblValueRight3.UnitVisible = False
        Me.lblValueRight3.DescriptionWidth = 180
        Me.lblValueRight3.UnitWidth = 50
        '
        'lblValueRight2
        '
        Me.lblValueRight2.AllowTranslation = True
        Me.lblValueRight2.Location = New System.Drawing.Point(392, 666)
        Me.lblValueRight2.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.lblValueRight2.Name = "lblValueRight2"
        Me.lblValueRight2.Size = New System.Drawing.Size(284, 23)
        Me.lblValueRight2.TabIndex = 185
        Me.lblValueRight2.Tag = Nothing
        Me.lblValueRight2.DescriptionText = ""
        Me.lblValueRight2.UnitText = ""
        Me.lblValueRight2.ValueText = ""
        Me.lblValueRight2.ValueFormat = ""
        Me.lblValueRight2.DescriptionWidth = 180
        Me.lblValueRight2.UnitWidth = 50
        '
        'lblValueRight1
        '
        Me.lblValueRight1.AllowTranslation = True
        Me.lblValueRight1.Location = New System.Drawing.Point(392, 635)
        Me.lblValueRight1.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.lblValueRight1.Name = "lblValueRight1"
        Me.lblValueRight1.Size = New System.Drawing.Size(284, 23)
        Me.lblValueRight1.TabIndex = 184
        Me.lblValueRight1.Tag = Nothing
        Me.lblValueRight1.DescriptionText = ""
        Me.lblValueRight1.UnitText = ""
        Me.lblValueRight1.ValueText = ""
        Me.lblValueRight1.ValueFormat = ""
        Me.lblValueRight1.DescriptionWidth = 180
        Me.lblValueRight1.UnitWidth = 50
        '
        'cbxRow4Left
        '
        Me.cbxRow4Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow4Left.DropDownWidth = 200
        Me.cbxRow4Left.Location = New System.Drawing.Point(235, 537)
        Me.cbxRow4Left.Name = "cbxRow4Left"
        Me.cbxRow4Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow4Left.TabIndex = 183
        '
        'lblRow4Left
        '
        Me.lblRow4Left.Location = New System.Drawing.Point(23, 537)
        Me.lblRow4Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow4Left.Name = "lblRow4Left"
        Me.lblRow4Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow4Left.TabIndex = 182
        Me.lblRow4Left.Tag = ""
        Me.lblRow4Left.Text = ""
        '
        'lblRow3Right
        '
        Me.lblRow3Right.Location = New System.Drawing.Point(389, 506)
        Me.lblRow3Right.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow3Right.Name = "lblRow3Right"
        Me.lblRow3Right.Size = New System.Drawing.Size(190, 23)
        Me.lblRow3Right.TabIndex = 180
        Me.lblRow3Right.Tag = ""
        Me.lblRow3Right.Text = ""
        '
        'cbxRow3Right
        '
        Me.cbxRow3Right.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow3Right.DropDownWidth = 200
        Me.cbxRow3Right.Location = New System.Drawing.Point(601, 506)
        Me.cbxRow3Right.Name = "cbxRow3Right"
        Me.cbxRow3Right.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow3Right.TabIndex = 181
        '
        'cbxRow3Left
        '
        Me.cbxRow3Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow3Left.DropDownWidth = 200
        Me.cbxRow3Left.Location = New System.Drawing.Point(235, 506)
        Me.cbxRow3Left.Name = "cbxRow3Left"
        Me.cbxRow3Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow3Left.TabIndex = 179
        '
        'lblRow3Left
        '
        Me.lblRow3Left.Location = New System.Drawing.Point(23, 506)
        Me.lblRow3Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow3Left.Name = "lblRow3Left"
        Me.lblRow3Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow3Left.TabIndex = 178
        Me.lblRow3Left.Tag = ""
        Me.lblRow3Left.Text = ""
        '
        'lvList1
        '
        Me.lvList1.FullRowSelect = True
        Me.lvList1.Location = New System.Drawing.Point(26, 75)
        Me.lvList1.MultiSelect = False
        Me.lvList1.Name = "lvList1"
        Me.lvList1.RowHeight = 16
        Me.lvList1.Size = New System.Drawing.Size(794, 143)
        Me.lvList1.Sortable = False
        Me.lvList1.TabIndex = 2
        Me.lvList1.UseCompatibleStateImageBehavior = False
        Me.lvList1.View = System.Windows.Forms.View.Details
        '
        'txtValue1
        '
        Me.txtValue1.ControlHeight = 23
        Me.txtValue1.AllowTranslation = True
        Me.txtValue1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtValue1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtValue1.AutoSize = True
        Me.txtValue1.Location = New System.Drawing.Point(24, 258)
        Me.txtValue1.MaxLength = 1
        Me.txtValue1.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.PasswordChar = ChrW(0)
        Me.txtValue1.Size = New System.Drawing.Size(360, 23)
        Me.txtValue1.TabIndex = 7
        Me.txtValue1.Tag = ""
        Me.txtValue1.DescriptionText = ""
        Me.txtValue1.ValueText = ""
        Me.txtValue1.UnitText = ""
        Me.txtValue1.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.txtValue1.DescriptionWidth = 200
        Me.txtValue1.UnitVisible = True
        '
        'cbxRow1Left
        '
        Me.cbxRow1Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow1Left.DropDownWidth = 200
        Me.cbxRow1Left.Location = New System.Drawing.Point(252, 45)
        Me.cbxRow1Left.Name = "cbxRow1Left"
        Me.cbxRow1Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow1Left.TabIndex = 170
        '
        'lblRow1Left
        '
        Me.lblRow1Left.Location = New System.Drawing.Point(39, 44)
        Me.lblRow1Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow1Left.Name = "lblRow1Left"
        Me.lblRow1Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow1Left.TabIndex = 169
        Me.lblRow1Left.Tag = ""
        Me.lblRow1Left.Text = ""
        '
        'cbxRow1Right
        '
        Me.cbxRow1Right.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow1Right.DropDownWidth = 200
        Me.cbxRow1Right.Location = New System.Drawing.Point(571, 44)
        Me.cbxRow1Right.Name = "cbxRow1Right"
        Me.cbxRow1Right.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow1Right.TabIndex = 172
        '
        'lblRow1Right
        '
        Me.lblRow1Right.Location = New System.Drawing.Point(410, 44)
        Me.lblRow1Right.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow1Right.Name = "lblRow1Right"
        Me.lblRow1Right.Size = New System.Drawing.Size(142, 23)
        Me.lblRow1Right.TabIndex = 171
        Me.lblRow1Right.Tag = ""
        Me.lblRow1Right.Text = ""
        '
        'lvList2
        '
        Me.lvList2.FullRowSelect = True
        Me.lvList2.Location = New System.Drawing.Point(26, 320)
        Me.lvList2.MultiSelect = False
        Me.lvList2.Name = "lvList2"
        Me.lvList2.RowHeight = 16
        Me.lvList2.Size = New System.Drawing.Size(794, 139)
        Me.lvList2.Sortable = False
        Me.lvList2.TabIndex = 173
        Me.lvList2.UseCompatibleStateImageBehavior = False
        Me.lvList2.View = System.Windows.Forms.View.Details
        '
        'lblRow2Left
        '
        Me.lblRow2Left.Location = New System.Drawing.Point(23, 290)
        Me.lblRow2Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow2Left.Name = "lblRow2Left"
        Me.lblRow2Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow2Left.TabIndex = 174
        Me.lblRow2Left.Tag = ""
        Me.lblRow2Left.Text = ""
        '
        'cbxRow2Left
        '
        Me.cbxRow2Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow2Left.DropDownWidth = 200
        Me.cbxRow2Left.Location = New System.Drawing.Point(235, 290)
        Me.cbxRow2Left.Name = "cbxRow2Left"
        Me.cbxRow2Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow2Left.TabIndex = 175
        '
        'lblRow2Right
        '
        Me.lblRow2Right.Location = New System.Drawing.Point(389, 290)
        Me.lblRow2Right.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow2Right.Name = "lblRow2Right"
        Me.lblRow2Right.Size = New System.Drawing.Size(142, 23)
        Me.lblRow2Right.TabIndex = 176
        Me.lblRow2Right.Tag = ""
        Me.lblRow2Right.Text = ""
        '
        'cbxRow2Right
        '
        Me.cbxRow2Right.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow2Right.DropDownWidth = 200
        Me.cbxRow2Right.Location = New System.Drawing.Point(601, 290)
        Me.cbxRow2Right.Name = "cbxRow2Right"
        Me.cbxRow2Right.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow2Right.TabIndex = 177
        '
        'lblRow5Left
        '
        Me.lblRow5Left.Location = New System.Drawing.Point(23, 568)
        Me.lblRow5Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow5Left.Name = "lblRow5Left"
        Me.lblRow5Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow5Left.TabIndex = 196
        Me.lblRow5Left.Tag = ""
        Me.lblRow5Left.Text = ""
        '
        'cbxRow5Left
        '
        Me.cbxRow5Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow5Left.DropDownWidth = 200
        Me.cbxRow5Left.Location = New System.Drawing.Point(235, 568)
        Me.cbxRow5Left.Name = "cbxRow5Left"
        Me.cbxRow5Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow5Left.TabIndex = 197
        '
        'cbxRow6Left
        '
        Me.cbxRow6Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow6Left.DropDownWidth = 200
        Me.cbxRow6Left.Location = New System.Drawing.Point(235, 752)
        Me.cbxRow6Left.Name = "cbxRow6Left"
        Me.cbxRow6Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow6Left.TabIndex = 201
        '
        'lblRow6Left
        '
        Me.lblRow6Left.Location = New System.Drawing.Point(23, 752)
        Me.lblRow6Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow6Left.Name = "lblRow6Left"
        Me.lblRow6Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow6Left.TabIndex = 200
        Me.lblRow6Left.Tag = ""
        Me.lblRow6Left.Text = ""
        '
        'lblRow6Right
        '
        Me.lblRow6Right.Location = New System.Drawing.Point(389, 752)
        Me.lblRow6Right.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow6Right.Name = "lblRow6Right"
        Me.lblRow6Right.Size = New System.Drawing.Size(190, 23)
        Me.lblRow6Right.TabIndex = 202
        Me.lblRow6Right.Tag = ""
        Me.lblRow6Right.Text = ""
        '
        'cbxRow6Right
        '
        Me.cbxRow6Right.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow6Right.DropDownWidth = 200
        Me.cbxRow6Right.Location = New System.Drawing.Point(601, 752)
        Me.cbxRow6Right.Name = "cbxRow6Right"
        Me.cbxRow6Right.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow6Right.TabIndex = 203
        '
        'lblHeader5
        '
        Me.lblHeader5.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader5.ForeColor = System.Drawing.Color.Red
        Me.lblHeader5.ForeColor = System.Drawing.Color.Red
        Me.lblHeader5.Location = New System.Drawing.Point(3, 808)
        Me.lblHeader5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblHeader5.Name = "lblHeader5"
        Me.lblHeader5.Size = New System.Drawing.Size(508, 23)
        Me.lblHeader5.TabIndex = 194
        Me.lblHeader5.Tag = ""
        Me.lblHeader5.Text = ""
        '
        'lblRow7Left
        '
        Me.lblRow7Left.BackColor = System.Drawing.Color.Transparent
        Me.lblRow7Left.Location = New System.Drawing.Point(23, 839)
        Me.lblRow7Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow7Left.Name = "lblRow7Left"
        Me.lblRow7Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow7Left.TabIndex = 205
        Me.lblRow7Left.Tag = ""
        Me.lblRow7Left.Text = ""
        '
        'cbxRow7Left
        '
        Me.cbxRow7Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow7Left.DropDownWidth = 200
        Me.cbxRow7Left.Location = New System.Drawing.Point(235, 839)
        Me.cbxRow7Left.Name = "cbxRow7Left"
        Me.cbxRow7Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow7Left.TabIndex = 206
        '
        'lblRow8Left
        '
        Me.lblRow8Left.BackColor = System.Drawing.Color.Transparent
        Me.lblRow8Left.Location = New System.Drawing.Point(23, 870)
        Me.lblRow8Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow8Left.Name = "lblRow8Left"
        Me.lblRow8Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow8Left.TabIndex = 209
        Me.lblRow8Left.Tag = ""
        Me.lblRow8Left.Text = ""
        '
        'cbxRow8Left
        '
        Me.cbxRow8Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow8Left.DropDownWidth = 200
        Me.cbxRow8Left.Location = New System.Drawing.Point(235, 870)
        Me.cbxRow8Left.Name = "cbxRow8Left"
        Me.cbxRow8Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow8Left.TabIndex = 210
        '
        'lblRow9Left
        '
        Me.lblRow9Left.BackColor = System.Drawing.Color.Transparent
        Me.lblRow9Left.Location = New System.Drawing.Point(23, 901)
        Me.lblRow9Left.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow9Left.Name = "lblRow9Left"
        Me.lblRow9Left.Size = New System.Drawing.Size(190, 23)
        Me.lblRow9Left.TabIndex = 212
        Me.lblRow9Left.Tag = ""
        Me.lblRow9Left.Text = ""
        '
        'cbxRow9Left
        '
        Me.cbxRow9Left.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow9Left.DropDownWidth = 200
        Me.cbxRow9Left.Location = New System.Drawing.Point(235, 901)
        Me.cbxRow9Left.Name = "cbxRow9Left"
        Me.cbxRow9Left.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow9Left.TabIndex = 213
        '
        'lblRow7Right
        '
        Me.lblRow7Right.BackColor = System.Drawing.Color.Transparent
        Me.lblRow7Right.Location = New System.Drawing.Point(389, 839)
        Me.lblRow7Right.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow7Right.Name = "lblRow7Right"
        Me.lblRow7Right.Size = New System.Drawing.Size(190, 23)
        Me.lblRow7Right.TabIndex = 207
        Me.lblRow7Right.Tag = ""
        Me.lblRow7Right.Text = ""
        '
        'cbxRow7Right
        '
        Me.cbxRow7Right.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow7Right.DropDownWidth = 200
        Me.cbxRow7Right.Location = New System.Drawing.Point(601, 839)
        Me.cbxRow7Right.Name = "cbxRow7Right"
        Me.cbxRow7Right.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow7Right.TabIndex = 208
        '
        'txtValue3
        '
        Me.txtValue3.ControlHeight = 23
        Me.txtValue3.AllowTranslation = True
        Me.txtValue3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtValue3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtValue3.AutoSize = True
        Me.txtValue3.Location = New System.Drawing.Point(392, 870)
        Me.txtValue3.MaxLength = 9
        Me.txtValue3.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtValue3.Name = "txtValue3"
        Me.txtValue3.PasswordChar = ChrW(0)
        Me.txtValue3.Size = New System.Drawing.Size(360, 23)
        Me.txtValue3.TabIndex = 187
        Me.txtValue3.Tag = ""
        Me.txtValue3.DescriptionText = ""
        Me.txtValue3.ValueText = ""
        Me.txtValue3.UnitText = ""
        Me.txtValue3.ValueMaske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.txtValue3.DescriptionWidth = 200
        Me.txtValue3.UnitVisible = True
        '
        'lblRow9Right
        '
        Me.lblRow9Right.BackColor = System.Drawing.Color.Transparent
        Me.lblRow9Right.Location = New System.Drawing.Point(389, 901)
        Me.lblRow9Right.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblRow9Right.Name = "lblRow9Right"
        Me.lblRow9Right.Size = New System.Drawing.Size(190, 23)
        Me.lblRow9Right.TabIndex = 214
        Me.lblRow9Right.Tag = ""
        Me.lblRow9Right.Text = ""
        '
        'cbxRow9Right
        '
        Me.cbxRow9Right.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRow9Right.DropDownWidth = 200
        Me.cbxRow9Right.Items.AddRange(New Object() {""})
        Me.cbxRow9Right.Location = New System.Drawing.Point(601, 901)
        Me.cbxRow9Right.Name = "cbxRow9Right"
        Me.cbxRow9Right.Size = New System.Drawing.Size(130, 23)
        Me.cbxRow9Right.TabIndex = 215
        '
        'UserACAnschlussplan
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.Controls.Add(Me.gbMain)
        Me.Name = "UserACAnschlussplan"
        Me.Size = New System.Drawing.Size(730, 724)
        Me.Tag = ""
        Me.gbMain.ResumeLayout(False)
        Me.gbMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
