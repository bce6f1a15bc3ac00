Partial Public Class UserGestellsystemSchweizerSolrif
    Inherits Galnelio.UserControl
    Implements Galnelio.IUserGestellsystemTyp

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager
        resources = New System.ComponentModel.ComponentResourceManager(GetType(UserGestellsystemSchweizerSolrif))
        Me.GbxGestellsystem = New Galnelio.Controls.GroupBoxLanguage()
        Me.CkbOption2 = New Galnelio.Controls.CheckBoxLanguage()
        Me.CkbOption3 = New Galnelio.Controls.CheckBoxLanguage()
        Me.CboAuswahl1 = New Galnelio.Controls.ComboBoxLanguage()
        Me.LblAuswahl1 = New Galnelio.Controls.LabelLanguage()
        Me.LblAuswahl3 = New Galnelio.Controls.LabelLanguage()
        Me.CboAuswahl3 = New Galnelio.Controls.ComboBoxLanguage()
        Me.TbWert1 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.CkbOption1 = New Galnelio.Controls.CheckBoxLanguage()
        Me.CboAuswahl2 = New Galnelio.Controls.ComboBoxLanguage()
        Me.LblAuswahl2 = New Galnelio.Controls.LabelLanguage()
        Me.PbxLogo = New System.Windows.Forms.PictureBox()
        Me.PbxGestellsystemVorschauGrafik = New System.Windows.Forms.PictureBox()
        Me.TbWert2 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.TbWert3 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.TbWert4 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.TbWert5 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.TbWert6 = New Galnelio.Controls.TextBoxDescValueUnitLanguage()
        Me.LblTitel1 = New Galnelio.Controls.LabelLanguage()
        Me.RadioButtonLanguage1 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.RadioButtonLanguage2 = New Galnelio.Controls.RadioButton.RadioButtonLanguage()
        Me.LblTitel2 = New Galnelio.Controls.LabelLanguage()
        Me.LblHinweis = New Galnelio.Controls.LabelLanguage()
        Me.GbxGestellsystem.SuspendLayout()
        CType(Me.PbxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbxGestellsystemVorschauGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxGestellsystem
        '
        Me.GbxGestellsystem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GbxGestellsystem.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.GbxGestellsystem.Controls.Add(Me.LblHinweis)
        Me.GbxGestellsystem.Controls.Add(Me.LblTitel2)
        Me.GbxGestellsystem.Controls.Add(Me.RadioButtonLanguage2)
        Me.GbxGestellsystem.Controls.Add(Me.RadioButtonLanguage1)
        Me.GbxGestellsystem.Controls.Add(Me.LblTitel1)
        Me.GbxGestellsystem.Controls.Add(Me.TbWert6)
        Me.GbxGestellsystem.Controls.Add(Me.TbWert5)
        Me.GbxGestellsystem.Controls.Add(Me.TbWert4)
        Me.GbxGestellsystem.Controls.Add(Me.TbWert3)
        Me.GbxGestellsystem.Controls.Add(Me.TbWert2)
        Me.GbxGestellsystem.Controls.Add(Me.PbxGestellsystemVorschauGrafik)
        Me.GbxGestellsystem.Controls.Add(Me.PbxLogo)
        Me.GbxGestellsystem.Controls.Add(Me.LblAuswahl2)
        Me.GbxGestellsystem.Controls.Add(Me.CboAuswahl2)
        Me.GbxGestellsystem.Controls.Add(Me.CkbOption1)
        Me.GbxGestellsystem.Controls.Add(Me.TbWert1)
        Me.GbxGestellsystem.Controls.Add(Me.CboAuswahl3)
        Me.GbxGestellsystem.Controls.Add(Me.LblAuswahl3)
        Me.GbxGestellsystem.Controls.Add(Me.LblAuswahl1)
        Me.GbxGestellsystem.Controls.Add(Me.CboAuswahl1)
        Me.GbxGestellsystem.Controls.Add(Me.CkbOption3)
        Me.GbxGestellsystem.Controls.Add(Me.CkbOption2)
        Me.GbxGestellsystem.Gradient = True
        Me.GbxGestellsystem.Location = New System.Drawing.Point(0, 0)
        Me.GbxGestellsystem.Margin = New System.Windows.Forms.Padding(0)
        Me.GbxGestellsystem.Name = "GbxGestellsystem"
        Me.GbxGestellsystem.Padding = New System.Windows.Forms.Padding(8, 28, 8, 0)
        Me.GbxGestellsystem.Size = New System.Drawing.Size(653, 332)
        Me.GbxGestellsystem.TabIndex = 0
        Me.GbxGestellsystem.Tag = "GbxGestellsystem"
        Me.GbxGestellsystem.Text = "Gestellsystem"
        '
        'CkbOption2
        '
        Me.CkbOption2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CkbOption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CkbOption2.ForeColorChecked = System.Drawing.Color.Black
        Me.CkbOption2.Location = New System.Drawing.Point(18, 147)
        Me.CkbOption2.Name = "CkbOption2"
        Me.CkbOption2.Size = New System.Drawing.Size(300, 24)
        Me.CkbOption2.TabIndex = 4
        Me.CkbOption2.Text = "CkbOption2"
        Me.CkbOption2.TextKey = "CkbOption2"
        Me.CkbOption2.Translate = True
        Me.CkbOption2.UseVisualStyleBackColor = True
        '
        'CkbOption3
        '
        Me.CkbOption3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CkbOption3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CkbOption3.ForeColorChecked = System.Drawing.Color.Black
        Me.CkbOption3.Location = New System.Drawing.Point(18, 211)
        Me.CkbOption3.Name = "CkbOption3"
        Me.CkbOption3.Size = New System.Drawing.Size(300, 24)
        Me.CkbOption3.TabIndex = 6
        Me.CkbOption3.Text = "CkbOption3"
        Me.CkbOption3.TextKey = "CkbOption3"
        Me.CkbOption3.Translate = True
        Me.CkbOption3.UseVisualStyleBackColor = True
        '
        'CboAuswahl1
        '
        Me.CboAuswahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CboAuswahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CboAuswahl1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAuswahl1.DropDownWidth = 50
        Me.CboAuswahl1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboAuswahl1.FormattingEnabled = True
        Me.CboAuswahl1.Location = New System.Drawing.Point(193, 25)
        Me.CboAuswahl1.Name = "CboAuswahl1"
        Me.CboAuswahl1.Size = New System.Drawing.Size(121, 21)
        Me.CboAuswahl1.TabIndex = 0
        '
        'LblAuswahl1
        '
        Me.LblAuswahl1.BackColor = System.Drawing.Color.Transparent
        Me.LblAuswahl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl1.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl1.Location = New System.Drawing.Point(18, 24)
        Me.LblAuswahl1.Name = "LblAuswahl1"
        Me.LblAuswahl1.Size = New System.Drawing.Size(165, 23)
        Me.LblAuswahl1.TabIndex = 16
        Me.LblAuswahl1.Text = "LblAuswahl1"
        Me.LblAuswahl1.TextKey = "LblAuswahl1"
        Me.LblAuswahl1.Translate = True
        '
        'LblAuswahl3
        '
        Me.LblAuswahl3.BackColor = System.Drawing.Color.Transparent
        Me.LblAuswahl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblAuswahl3.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl3.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl3.Location = New System.Drawing.Point(18, 118)
        Me.LblAuswahl3.Name = "LblAuswahl3"
        Me.LblAuswahl3.Size = New System.Drawing.Size(165, 23)
        Me.LblAuswahl3.TabIndex = 8
        Me.LblAuswahl3.Text = "LblAuswahl3"
        Me.LblAuswahl3.TextKey = "LblAuswahl3"
        Me.LblAuswahl3.Translate = True
        '
        'CboAuswahl3
        '
        Me.CboAuswahl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CboAuswahl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CboAuswahl3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAuswahl3.DropDownWidth = 50
        Me.CboAuswahl3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboAuswahl3.FormattingEnabled = True
        Me.CboAuswahl3.Location = New System.Drawing.Point(193, 119)
        Me.CboAuswahl3.Name = "CboAuswahl3"
        Me.CboAuswahl3.Size = New System.Drawing.Size(121, 21)
        Me.CboAuswahl3.TabIndex = 3
        '
        'TbWert1
        '
        Me.TbWert1.ActualHeight = 23
        Me.TbWert1.AllowEmpty = True
        Me.TbWert1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TbWert1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TbWert1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbWert1.Location = New System.Drawing.Point(18, 180)
        Me.TbWert1.Name = "TbWert1"
        Me.TbWert1.NumbersOnly = True
        Me.TbWert1.PasswordChar = ChrW(0)
        Me.TbWert1.Size = New System.Drawing.Size(295, 23)
        Me.TbWert1.TabIndex = 5
        Me.TbWert1.Text = "TbWert1"
        Me.TbWert1.DescriptionText = "TbWert1"
        Me.TbWert1.Database = "system.mdb"
        Me.TbWert1.TextUnit = "Einheit"
        Me.TbWert1.MaskType = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TbWert1.WidthDescription = 165
        Me.TbWert1.WidthUnit = 30
        Me.TbWert1.WidthValue = 90
        '
        'CkbOption1
        '
        Me.CkbOption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CkbOption1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CkbOption1.ForeColorChecked = System.Drawing.Color.Black
        Me.CkbOption1.Location = New System.Drawing.Point(18, 55)
        Me.CkbOption1.Name = "CkbOption1"
        Me.CkbOption1.Size = New System.Drawing.Size(300, 24)
        Me.CkbOption1.TabIndex = 1
        Me.CkbOption1.Text = "CkbOption1"
        Me.CkbOption1.TextKey = "CkbOption1"
        Me.CkbOption1.Translate = True
        Me.CkbOption1.UseVisualStyleBackColor = True
        '
        'CboAuswahl2
        '
        Me.CboAuswahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CboAuswahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.CboAuswahl2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAuswahl2.DropDownWidth = 300
        Me.CboAuswahl2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboAuswahl2.FormattingEnabled = True
        Me.CboAuswahl2.Location = New System.Drawing.Point(193, 88)
        Me.CboAuswahl2.Name = "CboAuswahl2"
        Me.CboAuswahl2.Size = New System.Drawing.Size(121, 21)
        Me.CboAuswahl2.TabIndex = 2
        '
        'LblAuswahl2
        '
        Me.LblAuswahl2.BackColor = System.Drawing.Color.Transparent
        Me.LblAuswahl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl2.ForeColor = System.Drawing.Color.Black
        Me.LblAuswahl2.Location = New System.Drawing.Point(18, 87)
        Me.LblAuswahl2.Name = "LblAuswahl2"
        Me.LblAuswahl2.Size = New System.Drawing.Size(165, 23)
        Me.LblAuswahl2.TabIndex = 2
        Me.LblAuswahl2.Text = "LblAuswahl2"
        Me.LblAuswahl2.TextKey = "LblAuswahl2"
        Me.LblAuswahl2.Translate = True
        '
        'PbxLogo
        '
        Me.PbxLogo.Image = CType(resources.GetObject("PbxLogo.Image"), System.Drawing.Image)
        Me.PbxLogo.Location = New System.Drawing.Point(498, 24)
        Me.PbxLogo.Name = "PbxLogo"
        Me.PbxLogo.Size = New System.Drawing.Size(136, 50)
        Me.PbxLogo.TabIndex = 12
        Me.PbxLogo.TabStop = False
        '
        'PbxGestellsystemVorschauGrafik
        '
        Me.PbxGestellsystemVorschauGrafik.BackgroundImage = CType(resources.GetObject("PbxGestellsystemVorschauGrafik.BackgroundImage"), System.Drawing.Image)
        Me.PbxGestellsystemVorschauGrafik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PbxGestellsystemVorschauGrafik.Location = New System.Drawing.Point(328, 132)
        Me.PbxGestellsystemVorschauGrafik.Name = "PbxGestellsystemVorschauGrafik"
        Me.PbxGestellsystemVorschauGrafik.Size = New System.Drawing.Size(314, 196)
        Me.PbxGestellsystemVorschauGrafik.TabIndex = 13
        Me.PbxGestellsystemVorschauGrafik.TabStop = False
        '
        'TbWert2
        '
        Me.TbWert2.ActualHeight = 23
        Me.TbWert2.AllowEmpty = True
        Me.TbWert2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TbWert2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TbWert2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbWert2.Location = New System.Drawing.Point(18, 243)
        Me.TbWert2.Name = "TbWert2"
        Me.TbWert2.NumbersOnly = True
        Me.TbWert2.PasswordChar = ChrW(0)
        Me.TbWert2.Size = New System.Drawing.Size(295, 23)
        Me.TbWert2.TabIndex = 7
        Me.TbWert2.Text = Nothing
        Me.TbWert2.DescriptionText = "TbWert2"
        Me.TbWert2.Database = "system.mdb"
        Me.TbWert2.TextUnit = ""
        Me.TbWert2.MaskType = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TbWert2.WidthDescription = 185
        Me.TbWert2.WidthUnit = 0
        '
        'TbWert3
        '
        Me.TbWert3.ActualHeight = 23
        Me.TbWert3.AllowEmpty = True
        Me.TbWert3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TbWert3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TbWert3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbWert3.Location = New System.Drawing.Point(18, 274)
        Me.TbWert3.Name = "TbWert3"
        Me.TbWert3.NumbersOnly = True
        Me.TbWert3.PasswordChar = ChrW(0)
        Me.TbWert3.Size = New System.Drawing.Size(295, 23)
        Me.TbWert3.TabIndex = 8
        Me.TbWert3.Text = Nothing
        Me.TbWert3.DescriptionText = "TbWert3"
        Me.TbWert3.Database = "system.mdb"
        Me.TbWert3.TextUnit = ""
        Me.TbWert3.MaskType = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TbWert3.WidthDescription = 185
        Me.TbWert3.WidthUnit = 0
        '
        'TbWert4
        '
        Me.TbWert4.ActualHeight = 23
        Me.TbWert4.AllowEmpty = True
        Me.TbWert4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TbWert4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TbWert4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbWert4.Location = New System.Drawing.Point(18, 305)
        Me.TbWert4.Name = "TbWert4"
        Me.TbWert4.NumbersOnly = True
        Me.TbWert4.PasswordChar = ChrW(0)
        Me.TbWert4.Size = New System.Drawing.Size(295, 23)
        Me.TbWert4.TabIndex = 9
        Me.TbWert4.Text = Nothing
        Me.TbWert4.DescriptionText = "TbWert4"
        Me.TbWert4.Database = "system.mdb"
        Me.TbWert4.TextUnit = ""
        Me.TbWert4.MaskType = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TbWert4.WidthDescription = 185
        Me.TbWert4.WidthUnit = 0
        '
        'TbWert5
        '
        Me.TbWert5.ActualHeight = 23
        Me.TbWert5.AllowEmpty = True
        Me.TbWert5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TbWert5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TbWert5.LimitValue = True
        Me.TbWert5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbWert5.Location = New System.Drawing.Point(328, 211)
        Me.TbWert5.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.TbWert5.Name = "TbWert5"
        Me.TbWert5.NumbersOnly = True
        Me.TbWert5.PasswordChar = ChrW(0)
        Me.TbWert5.Size = New System.Drawing.Size(290, 23)
        Me.TbWert5.TabIndex = 11
        Me.TbWert5.Text = Nothing
        Me.TbWert5.DescriptionText = "TbWert5"
        Me.TbWert5.Database = "system.mdb"
        Me.TbWert5.TextUnit = "Einheit"
        Me.TbWert5.MaskType = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TbWert5.WidthDescription = 150
        Me.TbWert5.WidthUnit = 30
        '
        'TbWert6
        '
        Me.TbWert6.ActualHeight = 23
        Me.TbWert6.AllowEmpty = True
        Me.TbWert6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.TbWert6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.TbWert6.LimitValue = True
        Me.TbWert6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbWert6.Location = New System.Drawing.Point(328, 180)
        Me.TbWert6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.TbWert6.Name = "TbWert6"
        Me.TbWert6.NumbersOnly = True
        Me.TbWert6.PasswordChar = ChrW(0)
        Me.TbWert6.Size = New System.Drawing.Size(290, 23)
        Me.TbWert6.TabIndex = 10
        Me.TbWert6.Text = Nothing
        Me.TbWert6.DescriptionText = "TbWert6"
        Me.TbWert6.Database = "system.mdb"
        Me.TbWert6.TextUnit = "Einheit"
        Me.TbWert6.MaskType = Galnelio.Globals.Enums.Maske.ZahlOhneNachkommaStellen
        Me.TbWert6.WidthDescription = 150
        Me.TbWert6.WidthUnit = 30
        '
        'LblTitel1
        '
        Me.LblTitel1.BackColor = System.Drawing.Color.Transparent
        Me.LblTitel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblTitel1.ForeColor = System.Drawing.Color.Black
        Me.LblTitel1.ForeColor = System.Drawing.Color.Black
        Me.LblTitel1.Location = New System.Drawing.Point(328, 147)
        Me.LblTitel1.Name = "LblTitel1"
        Me.LblTitel1.Size = New System.Drawing.Size(296, 23)
        Me.LblTitel1.TabIndex = 25
        Me.LblTitel1.Text = "LblTitel1"
        Me.LblTitel1.TextKey = "LblTitel1"
        Me.LblTitel1.Translate = True
        '
        'RadioButtonLanguage1
        '
        Me.RadioButtonLanguage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RadioButtonLanguage1.Location = New System.Drawing.Point(328, 274)
        Me.RadioButtonLanguage1.Name = "RadioButtonLanguage1"
        Me.RadioButtonLanguage1.Size = New System.Drawing.Size(296, 23)
        Me.RadioButtonLanguage1.TabIndex = 12
        Me.RadioButtonLanguage1.TabStop = True
        Me.RadioButtonLanguage1.Text = "RadioButtonLanguage1"
        Me.RadioButtonLanguage1.TextKey = "RadioButtonLanguage1"
        Me.RadioButtonLanguage1.UseVisualStyleBackColor = True
        '
        'RadioButtonLanguage2
        '
        Me.RadioButtonLanguage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RadioButtonLanguage2.Location = New System.Drawing.Point(328, 305)
        Me.RadioButtonLanguage2.Name = "RadioButtonLanguage2"
        Me.RadioButtonLanguage2.Size = New System.Drawing.Size(296, 23)
        Me.RadioButtonLanguage2.TabIndex = 27
        Me.RadioButtonLanguage2.TabStop = True
        Me.RadioButtonLanguage2.Text = "RadioButtonLanguage2"
        Me.RadioButtonLanguage2.TextKey = "RadioButtonLanguage2"
        Me.RadioButtonLanguage2.UseVisualStyleBackColor = True
        '
        'LblTitel2
        '
        Me.LblTitel2.BackColor = System.Drawing.Color.Transparent
        Me.LblTitel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblTitel2.ForeColor = System.Drawing.Color.Black
        Me.LblTitel2.ForeColor = System.Drawing.Color.Black
        Me.LblTitel2.Location = New System.Drawing.Point(328, 243)
        Me.LblTitel2.Name = "LblTitel2"
        Me.LblTitel2.Size = New System.Drawing.Size(296, 23)
        Me.LblTitel2.TabIndex = 28
        Me.LblTitel2.Text = "LblTitel2"
        Me.LblTitel2.TextKey = "LblTitel2"
        Me.LblTitel2.Translate = True
        '
        'LblHinweis
        '
        Me.LblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.LblHinweis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblHinweis.ForeColor = System.Drawing.Color.Black
        Me.LblHinweis.ForeColor = System.Drawing.Color.Black
        Me.LblHinweis.Location = New System.Drawing.Point(328, 87)
        Me.LblHinweis.Name = "LblHinweis"
        Me.LblHinweis.Size = New System.Drawing.Size(306, 42)
        Me.LblHinweis.TabIndex = 29
        Me.LblHinweis.Text = "LblHinweis"
        Me.LblHinweis.TextKey = "LblHinweis"
        Me.LblHinweis.Translate = True
        '
        'UserGestellsystemSchweizerSolrif
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.GbxGestellsystem)
        Me.Name = "UserGestellsystemSchweizerSolrif"
        Me.Size = New System.Drawing.Size(653, 332)
        Me.Text = "Gestellsystem"
        Me.GbxGestellsystem.ResumeLayout(False)
        CType(Me.PbxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbxGestellsystemVorschauGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GbxGestellsystem As Galnelio.Controls.GroupBoxLanguage
    Friend WithEvents CkbOption2 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents CkbOption3 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents CboAuswahl1 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LblAuswahl1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblAuswahl3 As Galnelio.Controls.LabelLanguage
    Friend WithEvents CboAuswahl3 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents TbWert1 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents CkbOption1 As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents CboAuswahl2 As Galnelio.Controls.ComboBoxLanguage
    Friend WithEvents LblAuswahl2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents PbxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PbxGestellsystemVorschauGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents TbWert2 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents TbWert3 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents TbWert4 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents TbWert5 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents TbWert6 As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents LblTitel1 As Galnelio.Controls.LabelLanguage
    Friend WithEvents RadioButtonLanguage1 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents RadioButtonLanguage2 As Galnelio.Controls.RadioButton.RadioButtonLanguage
    Friend WithEvents LblTitel2 As Galnelio.Controls.LabelLanguage
    Friend WithEvents LblHinweis As Galnelio.Controls.LabelLanguage

End Class
