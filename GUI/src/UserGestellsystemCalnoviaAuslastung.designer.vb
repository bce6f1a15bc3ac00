Partial Class UserGestellsystemCalnoviaAuslastung
    Inherits Galnelio.UserControl

    ''' <summary> 
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserGestellsystemCalnoviaAuslastung))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Eintrag"}, -1)
        Me.ComboBoxLanguage_Reihen1 = New Galnelio.Controls.ComboBoxLanguage()
        Me.LabelLanguage_Reihen1 = New Galnelio.Controls.LabelLanguage()
        Me.PanelReihen = New Galnelio.Controls.Panel()
        Me.CheckBoxLanguage_Reihen1 = New Galnelio.Controls.CheckBoxLanguage()
        Me.PictureBox_Reihen1 = New Galnelio.Controls.PictureBox()
        Me.ComboBoxLanguage_Reihen2 = New Galnelio.Controls.ComboBoxLanguage()
        Me.PictureBox_Reihen2 = New Galnelio.Controls.PictureBox()
        Me.ComboBoxLanguage_Reihen3 = New Galnelio.Controls.ComboBoxLanguage()
        Me.ComboBox_Reihen1 = New Galnelio.Controls.ComboBox()
        Me.LabelLanguage_AnzahlAufstaenderung = New Galnelio.Controls.LabelLanguage()
        Me.LabelDescriptionValueUnitLanguage_Reihen1 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelDescriptionValueUnitLanguage_Reihen2 = New Galnelio.Controls.LabelDescriptionValueUnitLanguage()
        Me.LabelLanguage_Reihen2 = New Galnelio.Controls.LabelLanguage()
        Me.CheckBoxLanguage_Reihen2 = New Galnelio.Controls.CheckBoxLanguage()
        Me.LabelLanguage_Reihen3 = New Galnelio.Controls.LabelLanguage()
        Me.ComboBox_Reihen2 = New Galnelio.Controls.ComboBox()
        Me.CheckBoxLanguage_Reihen3 = New Galnelio.Controls.CheckBoxLanguage()
        Me.PictureBox_Reihen3 = New Galnelio.Controls.PictureBox()
        Me.ComboBox_Reihen3 = New Galnelio.Controls.ComboBox()
        Me.LabelLanguage_Standardwerte = New Galnelio.Controls.LabelLanguage()
        Me.ComboBox_IstAbstand = New Galnelio.Controls.ComboBox()
        Me.LabelLanguage_Reihen4 = New Galnelio.Controls.LabelLanguage()
        Me.LabelLanguage_Reihen5 = New Galnelio.Controls.LabelLanguage()
        Me.LabelLanguage_Reihen6 = New Galnelio.Controls.LabelLanguage()
        Me.PictureBox_Reihenuebersicht = New Galnelio.Controls.PictureBox()
        Me.UserGestellsystemkonfigurationFixZ1 = New UserGestellsystemkonfigurationFixZ()
        Me.PanelAufstaender = New Galnelio.Controls.Panel()
        Me.LabelLanguage_Aufstaender1 = New Galnelio.Controls.LabelLanguage()
        Me.CheckBoxLanguage_Aufstaender = New Galnelio.Controls.CheckBoxLanguage()
        Me.ComboBoxLanguage_Aufstaender1 = New Galnelio.Controls.ComboBoxLanguage()
        Me.LabelLanguage_Aufstaender2 = New Galnelio.Controls.LabelLanguage()
        Me.ButtonLanguage_Aufstaender = New Galnelio.Controls.ButtonLanguage()
        Me.PictureBox_Aufstaender1 = New Galnelio.Controls.PictureBox()
        Me.ListView_Aufstaender1 = New System.Windows.Forms.ListView()
        Me.ListView_Aufstaender2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ListView_Aufstaender3 = New System.Windows.Forms.ListView()
        Me.PictureBox_Aufstaender2 = New Galnelio.Controls.PictureBox()
        Me.PictureBox_Aufstaender3 = New Galnelio.Controls.PictureBox()
        Me.ComboBoxLanguage_Aufstaender2 = New Galnelio.Controls.ComboBoxLanguage()
        Me.LabelLanguage_AnzahlReihen = New Galnelio.Controls.LabelLanguage()
        Me.Registerkarten1 = New Galnelio.Controls.Navigation.Registerkarten()
        Me.PanelRegisterkarten = New Galnelio.Controls.Panel()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.PanelReihen.SuspendLayout()
        CType(Me.PictureBox_Reihen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Reihen2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Reihen3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Reihenuebersicht, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAufstaender.SuspendLayout()
        CType(Me.PictureBox_Aufstaender1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Aufstaender2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Aufstaender3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRegisterkarten.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxLanguage_Reihen1
        '
        Me.ComboBoxLanguage_Reihen1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Reihen1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Reihen1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage_Reihen1.DropDownWidth = 200
        Me.ComboBoxLanguage_Reihen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBoxLanguage_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Reihen1.Location = New System.Drawing.Point(18, 29)
        Me.ComboBoxLanguage_Reihen1.Name = "ComboBoxLanguage_Reihen1"
        Me.ComboBoxLanguage_Reihen1.Size = New System.Drawing.Size(316, 23)
        Me.ComboBoxLanguage_Reihen1.TabIndex = 1
        '
        'LabelLanguage_Reihen1
        '
        Me.LabelLanguage_Reihen1.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Reihen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen1.Location = New System.Drawing.Point(18, 3)
        Me.LabelLanguage_Reihen1.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_Reihen1.Name = "LabelLanguage_Reihen1"
        Me.LabelLanguage_Reihen1.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage_Reihen1.TabIndex = 0
        Me.LabelLanguage_Reihen1.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen1"
        Me.LabelLanguage_Reihen1.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen1"
        Me.LabelLanguage_Reihen1.UseCompatibleTextRendering = True
        '
        'PanelReihen
        '
        Me.PanelReihen.BackColor = System.Drawing.Color.Transparent
        Me.PanelReihen.BackColor = System.Drawing.Color.Transparent
        Me.PanelReihen.Controls.Add(Me.CheckBoxLanguage_Reihen3)
        Me.PanelReihen.Controls.Add(Me.PictureBox_Reihen1)
        Me.PanelReihen.Controls.Add(Me.ComboBox_IstAbstand)
        Me.PanelReihen.Controls.Add(Me.PictureBox_Reihen2)
        Me.PanelReihen.Controls.Add(Me.ComboBoxLanguage_Reihen2)
        Me.PanelReihen.Controls.Add(Me.ComboBox_Reihen2)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_Standardwerte)
        Me.PanelReihen.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Reihen1)
        Me.PanelReihen.Controls.Add(Me.LabelDescriptionValueUnitLanguage_Reihen2)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_AnzahlAufstaenderung)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_Reihen1)
        Me.PanelReihen.Controls.Add(Me.ComboBoxLanguage_Reihen1)
        Me.PanelReihen.Controls.Add(Me.CheckBoxLanguage_Reihen1)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_Reihen2)
        Me.PanelReihen.Controls.Add(Me.ComboBox_Reihen1)
        Me.PanelReihen.Controls.Add(Me.CheckBoxLanguage_Reihen2)
        Me.PanelReihen.Controls.Add(Me.PictureBox_Reihen3)
        Me.PanelReihen.Controls.Add(Me.ComboBoxLanguage_Reihen3)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_Reihen4)
        Me.PanelReihen.Controls.Add(Me.ComboBox_Reihen3)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_Reihen5)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_Reihen6)
        Me.PanelReihen.Controls.Add(Me.LabelLanguage_Reihen3)
        Me.PanelReihen.Controls.Add(Me.PictureBox_Reihenuebersicht)
        Me.PanelReihen.Controls.Add(Me.UserGestellsystemkonfigurationFixZ1)
        Me.PanelReihen.Location = New System.Drawing.Point(0, 37)
        Me.PanelReihen.Name = "PanelReihen"
        Me.PanelReihen.Size = New System.Drawing.Size(653, 326)
        Me.PanelReihen.TabIndex = 23
        '
        'CheckBoxLanguage_Reihen3
        '
        Me.CheckBoxLanguage_Reihen3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxLanguage_Reihen3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxLanguage_Reihen3.Enabled = False
        Me.CheckBoxLanguage_Reihen3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.CheckBoxLanguage_Reihen3.Location = New System.Drawing.Point(367, 208)
        Me.CheckBoxLanguage_Reihen3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CheckBoxLanguage_Reihen3.Name = "CheckBoxLanguage_Reihen3"
        Me.CheckBoxLanguage_Reihen3.Size = New System.Drawing.Size(222, 24)
        Me.CheckBoxLanguage_Reihen3.TabIndex = 57
        Me.CheckBoxLanguage_Reihen3.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,CheckBoxReihen3"
        Me.CheckBoxLanguage_Reihen3.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,CheckBoxReihen3"
        Me.CheckBoxLanguage_Reihen3.UseCompatibleTextRendering = True
        Me.CheckBoxLanguage_Reihen3.UseVisualStyleBackColor = False
        Me.CheckBoxLanguage_Reihen3.Visible = False
        '
        'PictureBox_Reihen1
        '
        Me.PictureBox_Reihen1.Image = CType(resources.GetObject("PictureBox_Reihen1.Image"), System.Drawing.Image)
        Me.PictureBox_Reihen1.Location = New System.Drawing.Point(587, 131)
        Me.PictureBox_Reihen1.Name = "PictureBox_Reihen1"
        Me.PictureBox_Reihen1.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox_Reihen1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Reihen1.TabIndex = 56
        Me.PictureBox_Reihen1.TabStop = False
        '
        'ComboBox_IstAbstand
        '
        Me.ComboBox_IstAbstand.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_IstAbstand.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_IstAbstand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBox_IstAbstand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_IstAbstand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBox_IstAbstand.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_IstAbstand.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_IstAbstand.Location = New System.Drawing.Point(215, 131)
        Me.ComboBox_IstAbstand.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.ComboBox_IstAbstand.Name = "ComboBox_IstAbstand"
        Me.ComboBox_IstAbstand.Size = New System.Drawing.Size(119, 23)
        Me.ComboBox_IstAbstand.TabIndex = 52
        '
        'PictureBox_Reihen2
        '
        Me.PictureBox_Reihen2.Image = CType(resources.GetObject("PictureBox_Reihen2.Image"), System.Drawing.Image)
        Me.PictureBox_Reihen2.Location = New System.Drawing.Point(587, 195)
        Me.PictureBox_Reihen2.Name = "PictureBox_Reihen2"
        Me.PictureBox_Reihen2.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox_Reihen2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Reihen2.TabIndex = 50
        Me.PictureBox_Reihen2.TabStop = False
        '
        'ComboBoxLanguage_Reihen2
        '
        Me.ComboBoxLanguage_Reihen2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Reihen2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Reihen2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage_Reihen2.DropDownWidth = 200
        Me.ComboBoxLanguage_Reihen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBoxLanguage_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Reihen2.Location = New System.Drawing.Point(18, 156)
        Me.ComboBoxLanguage_Reihen2.Name = "ComboBoxLanguage_Reihen2"
        Me.ComboBoxLanguage_Reihen2.Size = New System.Drawing.Size(316, 23)
        Me.ComboBoxLanguage_Reihen2.Sorted = True
        Me.ComboBoxLanguage_Reihen2.TabIndex = 53
        '
        'ComboBox_Reihen2
        '
        Me.ComboBox_Reihen2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_Reihen2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_Reihen2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Reihen2.DropDownWidth = 200
        Me.ComboBox_Reihen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBox_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_Reihen2.Items.AddRange(New Object() {"Eintrag 1", "Eintrag 2", "Eintrag 3", "Eintrag 4"})
        Me.ComboBox_Reihen2.Location = New System.Drawing.Point(18, 208)
        Me.ComboBox_Reihen2.Name = "ComboBox_Reihen2"
        Me.ComboBox_Reihen2.Size = New System.Drawing.Size(316, 23)
        Me.ComboBox_Reihen2.Sorted = True
        Me.ComboBox_Reihen2.TabIndex = 55
        '
        'LabelLanguage_Standardwerte
        '
        Me.LabelLanguage_Standardwerte.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Standardwerte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Standardwerte.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Standardwerte.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Standardwerte.Location = New System.Drawing.Point(18, 182)
        Me.LabelLanguage_Standardwerte.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_Standardwerte.Name = "LabelLanguage_Standardwerte"
        Me.LabelLanguage_Standardwerte.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage_Standardwerte.TabIndex = 54
        Me.LabelLanguage_Standardwerte.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Standardwerte"
        Me.LabelLanguage_Standardwerte.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Standardwerte"
        Me.LabelLanguage_Standardwerte.UseCompatibleTextRendering = True
        '
        'LabelDescriptionValueUnitLanguage_Reihen1
        '
        Me.LabelDescriptionValueUnitLanguage_Reihen1.AllowDrop = True
        Me.LabelDescriptionValueUnitLanguage_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelDescriptionValueUnitLanguage_Reihen1.Location = New System.Drawing.Point(365, 291)
        Me.LabelDescriptionValueUnitLanguage_Reihen1.Name = "LabelDescriptionValueUnitLanguage_Reihen1"
        Me.LabelDescriptionValueUnitLanguage_Reihen1.Size = New System.Drawing.Size(219, 23)
        Me.LabelDescriptionValueUnitLanguage_Reihen1.TabIndex = 40
        Me.LabelDescriptionValueUnitLanguage_Reihen1.Text = ""
        Me.LabelDescriptionValueUnitLanguage_Reihen1.TextDescription = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,BeschreibungReihen1"
        Me.LabelDescriptionValueUnitLanguage_Reihen1.TextUnit = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Einheit"
        Me.LabelDescriptionValueUnitLanguage_Reihen1.TextValue = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Wert"
        Me.LabelDescriptionValueUnitLanguage_Reihen1.TextValueDefault = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Wert"
        Me.LabelDescriptionValueUnitLanguage_Reihen1.WidthDescription = 150
        Me.LabelDescriptionValueUnitLanguage_Reihen1.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_Reihen1.WidthValue = 30
        '
        'LabelDescriptionValueUnitLanguage_Reihen2
        '
        Me.LabelDescriptionValueUnitLanguage_Reihen2.AllowDrop = True
        Me.LabelDescriptionValueUnitLanguage_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelDescriptionValueUnitLanguage_Reihen2.Location = New System.Drawing.Point(365, 262)
        Me.LabelDescriptionValueUnitLanguage_Reihen2.Name = "LabelDescriptionValueUnitLanguage_Reihen2"
        Me.LabelDescriptionValueUnitLanguage_Reihen2.Size = New System.Drawing.Size(219, 23)
        Me.LabelDescriptionValueUnitLanguage_Reihen2.TabIndex = 39
        Me.LabelDescriptionValueUnitLanguage_Reihen2.Text = ""
        Me.LabelDescriptionValueUnitLanguage_Reihen2.TextDescription = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,BeschreibungReihen2"
        Me.LabelDescriptionValueUnitLanguage_Reihen2.TextUnit = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Einheit"
        Me.LabelDescriptionValueUnitLanguage_Reihen2.TextValue = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Wert"
        Me.LabelDescriptionValueUnitLanguage_Reihen2.TextValueDefault = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Wert"
        Me.LabelDescriptionValueUnitLanguage_Reihen2.WidthDescription = 150
        Me.LabelDescriptionValueUnitLanguage_Reihen2.WidthUnit = 35
        Me.LabelDescriptionValueUnitLanguage_Reihen2.WidthValue = 30
        '
        'LabelLanguage_AnzahlAufstaenderung
        '
        Me.LabelLanguage_AnzahlAufstaenderung.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_AnzahlAufstaenderung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_AnzahlAufstaenderung.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_AnzahlAufstaenderung.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_AnzahlAufstaenderung.Location = New System.Drawing.Point(18, 53)
        Me.LabelLanguage_AnzahlAufstaenderung.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_AnzahlAufstaenderung.Name = "LabelLanguage_AnzahlAufstaenderung"
        Me.LabelLanguage_AnzahlAufstaenderung.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage_AnzahlAufstaenderung.TabIndex = 20
        Me.LabelLanguage_AnzahlAufstaenderung.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,AnzahlAufstaenderung"
        Me.LabelLanguage_AnzahlAufstaenderung.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,AnzahlAufstaenderung"
        Me.LabelLanguage_AnzahlAufstaenderung.UseCompatibleTextRendering = True
        '
        'CheckBoxLanguage_Reihen1
        '
        Me.CheckBoxLanguage_Reihen1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxLanguage_Reihen1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxLanguage_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.CheckBoxLanguage_Reihen1.Location = New System.Drawing.Point(18, 103)
        Me.CheckBoxLanguage_Reihen1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CheckBoxLanguage_Reihen1.Name = "CheckBoxLanguage_Reihen1"
        Me.CheckBoxLanguage_Reihen1.Size = New System.Drawing.Size(22, 24)
        Me.CheckBoxLanguage_Reihen1.TabIndex = 26
        Me.CheckBoxLanguage_Reihen1.Language = Nothing
        Me.CheckBoxLanguage_Reihen1.UseCompatibleTextRendering = True
        Me.CheckBoxLanguage_Reihen1.UseVisualStyleBackColor = False
        '
        'LabelLanguage_Reihen2
        '
        Me.LabelLanguage_Reihen2.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Reihen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen2.Location = New System.Drawing.Point(18, 77)
        Me.LabelLanguage_Reihen2.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_Reihen2.Name = "LabelLanguage_Reihen2"
        Me.LabelLanguage_Reihen2.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage_Reihen2.TabIndex = 24
        Me.LabelLanguage_Reihen2.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen2"
        Me.LabelLanguage_Reihen2.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen2"
        Me.LabelLanguage_Reihen2.UseCompatibleTextRendering = True
        '
        'ComboBox_Reihen1
        '
        Me.ComboBox_Reihen1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_Reihen1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_Reihen1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Reihen1.DropDownWidth = 200
        Me.ComboBox_Reihen1.Enabled = False
        Me.ComboBox_Reihen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBox_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_Reihen1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_Reihen1.Items.AddRange(New Object() {"Eintrag 1", "Eintrag 2", "Eintrag 3", "Eintrag 4"})
        Me.ComboBox_Reihen1.Location = New System.Drawing.Point(46, 103)
        Me.ComboBox_Reihen1.Name = "ComboBox_Reihen1"
        Me.ComboBox_Reihen1.Size = New System.Drawing.Size(290, 23)
        Me.ComboBox_Reihen1.Sorted = True
        Me.ComboBox_Reihen1.TabIndex = 27
        '
        'CheckBoxLanguage_Reihen2
        '
        Me.CheckBoxLanguage_Reihen2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxLanguage_Reihen2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxLanguage_Reihen2.Enabled = False
        Me.CheckBoxLanguage_Reihen2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.CheckBoxLanguage_Reihen2.Location = New System.Drawing.Point(365, 182)
        Me.CheckBoxLanguage_Reihen2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CheckBoxLanguage_Reihen2.Name = "CheckBoxLanguage_Reihen2"
        Me.CheckBoxLanguage_Reihen2.Size = New System.Drawing.Size(222, 24)
        Me.CheckBoxLanguage_Reihen2.TabIndex = 36
        Me.CheckBoxLanguage_Reihen2.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,CheckBoxReihen2"
        Me.CheckBoxLanguage_Reihen2.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,CheckBoxReihen2"
        Me.CheckBoxLanguage_Reihen2.UseCompatibleTextRendering = True
        Me.CheckBoxLanguage_Reihen2.UseVisualStyleBackColor = False
        Me.CheckBoxLanguage_Reihen2.Visible = False
        '
        'PictureBox_Reihen3
        '
        Me.PictureBox_Reihen3.Image = CType(resources.GetObject("PictureBox_Reihen3.Image"), System.Drawing.Image)
        Me.PictureBox_Reihen3.Location = New System.Drawing.Point(587, 259)
        Me.PictureBox_Reihen3.Name = "PictureBox_Reihen3"
        Me.PictureBox_Reihen3.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox_Reihen3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Reihen3.TabIndex = 25
        Me.PictureBox_Reihen3.TabStop = False
        '
        'ComboBoxLanguage_Reihen3
        '
        Me.ComboBoxLanguage_Reihen3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Reihen3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Reihen3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage_Reihen3.DropDownWidth = 200
        Me.ComboBoxLanguage_Reihen3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBoxLanguage_Reihen3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Reihen3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Reihen3.Location = New System.Drawing.Point(18, 260)
        Me.ComboBoxLanguage_Reihen3.Name = "ComboBoxLanguage_Reihen3"
        Me.ComboBoxLanguage_Reihen3.Size = New System.Drawing.Size(316, 23)
        Me.ComboBoxLanguage_Reihen3.Sorted = True
        Me.ComboBoxLanguage_Reihen3.TabIndex = 38
        '
        'LabelLanguage_Reihen4
        '
        Me.LabelLanguage_Reihen4.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Reihen4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Reihen4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen4.Location = New System.Drawing.Point(18, 234)
        Me.LabelLanguage_Reihen4.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_Reihen4.Name = "LabelLanguage_Reihen4"
        Me.LabelLanguage_Reihen4.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage_Reihen4.TabIndex = 37
        Me.LabelLanguage_Reihen4.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen4"
        Me.LabelLanguage_Reihen4.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen4"
        Me.LabelLanguage_Reihen4.UseCompatibleTextRendering = True
        '
        'ComboBox_Reihen3
        '
        Me.ComboBox_Reihen3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_Reihen3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox_Reihen3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Reihen3.DropDownWidth = 200
        Me.ComboBox_Reihen3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBox_Reihen3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_Reihen3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBox_Reihen3.Items.AddRange(New Object() {"Eintrag 1", "Eintrag 2", "Eintrag 3", "Eintrag 4"})
        Me.ComboBox_Reihen3.Location = New System.Drawing.Point(365, 233)
        Me.ComboBox_Reihen3.Name = "ComboBox_Reihen3"
        Me.ComboBox_Reihen3.Size = New System.Drawing.Size(216, 23)
        Me.ComboBox_Reihen3.Sorted = True
        Me.ComboBox_Reihen3.TabIndex = 47
        '
        'LabelLanguage_Reihen5
        '
        Me.LabelLanguage_Reihen5.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Reihen5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Reihen5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen5.Location = New System.Drawing.Point(18, 286)
        Me.LabelLanguage_Reihen5.Name = "LabelLanguage_Reihen5"
        Me.LabelLanguage_Reihen5.Size = New System.Drawing.Size(316, 40)
        Me.LabelLanguage_Reihen5.TabIndex = 48
        Me.LabelLanguage_Reihen5.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen5"
        Me.LabelLanguage_Reihen5.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen5"
        Me.LabelLanguage_Reihen5.UseCompatibleTextRendering = True
        Me.LabelLanguage_Reihen5.Visible = False
        '
        'LabelLanguage_Reihen6
        '
        Me.LabelLanguage_Reihen6.AutoSize = True
        Me.LabelLanguage_Reihen6.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Reihen6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Reihen6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen6.Location = New System.Drawing.Point(365, 214)
        Me.LabelLanguage_Reihen6.Name = "LabelLanguage_Reihen6"
        Me.LabelLanguage_Reihen6.Size = New System.Drawing.Size(223, 18)
        Me.LabelLanguage_Reihen6.TabIndex = 45
        Me.LabelLanguage_Reihen6.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen6"
        Me.LabelLanguage_Reihen6.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Reihen6"
        Me.LabelLanguage_Reihen6.UseCompatibleTextRendering = True
        '
        'LabelLanguage_Reihen3
        '
        Me.LabelLanguage_Reihen3.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Reihen3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Reihen3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Reihen3.Location = New System.Drawing.Point(18, 131)
        Me.LabelLanguage_Reihen3.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_Reihen3.Name = "LabelLanguage_Reihen3"
        Me.LabelLanguage_Reihen3.Size = New System.Drawing.Size(316, 23)
        Me.LabelLanguage_Reihen3.TabIndex = 51
        Me.LabelLanguage_Reihen3.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Beschriftung"
        Me.LabelLanguage_Reihen3.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Beschriftung"
        Me.LabelLanguage_Reihen3.UseCompatibleTextRendering = True
        '
        'PictureBox_Reihenuebersicht
        '
        Me.PictureBox_Reihenuebersicht.Location = New System.Drawing.Point(365, 0)
        Me.PictureBox_Reihenuebersicht.Name = "PictureBox_Reihenuebersicht"
        Me.PictureBox_Reihenuebersicht.Size = New System.Drawing.Size(285, 123)
        Me.PictureBox_Reihenuebersicht.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Reihenuebersicht.TabIndex = 1
        Me.PictureBox_Reihenuebersicht.TabStop = False
        '
        'UserGestellsystemkonfigurationFixZ1
        '
        Me.UserGestellsystemkonfigurationFixZ1.AllowDrop = True
        Me.UserGestellsystemkonfigurationFixZ1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserGestellsystemkonfigurationFixZ1.Anstellwinkel = 0.0R
        Me.UserGestellsystemkonfigurationFixZ1.Dacheindeckung = Nothing
        Me.UserGestellsystemkonfigurationFixZ1.FixZSystem = WelroNo.Gestellsystem.Calnovia.FixZParameter.System.FixZ7
        Me.UserGestellsystemkonfigurationFixZ1.Location = New System.Drawing.Point(365, 0)
        Me.UserGestellsystemkonfigurationFixZ1.Mindestabstand = 0.0R
        Me.UserGestellsystemkonfigurationFixZ1.Name = "UserGestellsystemkonfigurationFixZ1"
        Me.UserGestellsystemkonfigurationFixZ1.Size = New System.Drawing.Size(280, 240)
        Me.UserGestellsystemkonfigurationFixZ1.Stuetzenabstand = 0.0R
        Me.UserGestellsystemkonfigurationFixZ1.TabIndex = 1
        Me.UserGestellsystemkonfigurationFixZ1.TabStop = False
        Me.UserGestellsystemkonfigurationFixZ1.Text = Nothing
        Me.UserGestellsystemkonfigurationFixZ1.Visible = False
        '
        'PanelAufstaender
        '
        Me.PanelAufstaender.BackColor = System.Drawing.Color.Transparent
        Me.PanelAufstaender.BackColor = System.Drawing.Color.Transparent
        Me.PanelAufstaender.Controls.Add(Me.LabelLanguage_Aufstaender1)
        Me.PanelAufstaender.Controls.Add(Me.CheckBoxLanguage_Aufstaender)
        Me.PanelAufstaender.Controls.Add(Me.ComboBoxLanguage_Aufstaender1)
        Me.PanelAufstaender.Controls.Add(Me.LabelLanguage_Aufstaender2)
        Me.PanelAufstaender.Controls.Add(Me.ButtonLanguage_Aufstaender)
        Me.PanelAufstaender.Controls.Add(Me.PictureBox_Aufstaender1)
        Me.PanelAufstaender.Controls.Add(Me.ListView_Aufstaender3)
        Me.PanelAufstaender.Controls.Add(Me.ListView_Aufstaender2)
        Me.PanelAufstaender.Controls.Add(Me.ListView_Aufstaender1)
        Me.PanelAufstaender.Controls.Add(Me.PictureBox_Aufstaender2)
        Me.PanelAufstaender.Controls.Add(Me.PictureBox_Aufstaender3)
        Me.PanelAufstaender.Controls.Add(Me.ComboBoxLanguage_Aufstaender2)
        Me.PanelAufstaender.Controls.Add(Me.LabelLanguage_AnzahlReihen)
        Me.PanelAufstaender.Location = New System.Drawing.Point(0, 37)
        Me.PanelAufstaender.Name = "PanelAufstaender"
        Me.PanelAufstaender.Size = New System.Drawing.Size(653, 326)
        Me.PanelAufstaender.TabIndex = 50
        '
        'LabelLanguage_Aufstaender1
        '
        Me.LabelLanguage_Aufstaender1.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Aufstaender1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Aufstaender1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Aufstaender1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Aufstaender1.Location = New System.Drawing.Point(345, 33)
        Me.LabelLanguage_Aufstaender1.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_Aufstaender1.Name = "LabelLanguage_Aufstaender1"
        Me.LabelLanguage_Aufstaender1.Size = New System.Drawing.Size(239, 31)
        Me.LabelLanguage_Aufstaender1.TabIndex = 63
        Me.LabelLanguage_Aufstaender1.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Aufstaender1"
        Me.LabelLanguage_Aufstaender1.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Aufstaender1"
        Me.LabelLanguage_Aufstaender1.UseCompatibleTextRendering = True
        '
        'CheckBoxLanguage_Aufstaender
        '
        Me.CheckBoxLanguage_Aufstaender.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxLanguage_Aufstaender.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxLanguage_Aufstaender.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.CheckBoxLanguage_Aufstaender.Location = New System.Drawing.Point(188, 32)
        Me.CheckBoxLanguage_Aufstaender.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.CheckBoxLanguage_Aufstaender.Name = "CheckBoxLanguage_Aufstaender"
        Me.CheckBoxLanguage_Aufstaender.Size = New System.Drawing.Size(153, 24)
        Me.CheckBoxLanguage_Aufstaender.TabIndex = 62
        Me.CheckBoxLanguage_Aufstaender.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,CheckBoxAufstaender"
        Me.CheckBoxLanguage_Aufstaender.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,CheckBoxAufstaender"
        Me.CheckBoxLanguage_Aufstaender.UseCompatibleTextRendering = True
        Me.CheckBoxLanguage_Aufstaender.UseVisualStyleBackColor = False
        Me.CheckBoxLanguage_Aufstaender.Visible = False
        '
        'ComboBoxLanguage_Aufstaender1
        '
        Me.ComboBoxLanguage_Aufstaender1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Aufstaender1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Aufstaender1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBoxLanguage_Aufstaender1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage_Aufstaender1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBoxLanguage_Aufstaender1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Aufstaender1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Aufstaender1.Location = New System.Drawing.Point(473, 3)
        Me.ComboBoxLanguage_Aufstaender1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.ComboBoxLanguage_Aufstaender1.Name = "ComboBoxLanguage_Aufstaender1"
        Me.ComboBoxLanguage_Aufstaender1.Size = New System.Drawing.Size(111, 23)
        Me.ComboBoxLanguage_Aufstaender1.TabIndex = 61
        '
        'LabelLanguage_Aufstaender2
        '
        Me.LabelLanguage_Aufstaender2.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_Aufstaender2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_Aufstaender2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Aufstaender2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_Aufstaender2.Location = New System.Drawing.Point(296, 4)
        Me.LabelLanguage_Aufstaender2.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_Aufstaender2.Name = "LabelLanguage_Aufstaender2"
        Me.LabelLanguage_Aufstaender2.Size = New System.Drawing.Size(185, 23)
        Me.LabelLanguage_Aufstaender2.TabIndex = 60
        Me.LabelLanguage_Aufstaender2.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Beschriftung"
        Me.LabelLanguage_Aufstaender2.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Beschriftung"
        Me.LabelLanguage_Aufstaender2.UseCompatibleTextRendering = True
        '
        'ButtonLanguage_Aufstaender
        '
        Me.ButtonLanguage_Aufstaender.AllowDrop = True
        Me.ButtonLanguage_Aufstaender.BackColor = System.Drawing.Color.FromArgb(241, 242, 236)
        Me.ButtonLanguage_Aufstaender.BackgroundImage = CType(resources.GetObject("ButtonLanguage_Aufstaender.BackgroundImage"), System.Drawing.Image)
        Me.ButtonLanguage_Aufstaender.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLanguage_Aufstaender.DrawBorder = False
        Me.ButtonLanguage_Aufstaender.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ButtonLanguage_Aufstaender.Location = New System.Drawing.Point(9, 33)
        Me.ButtonLanguage_Aufstaender.Name = "ButtonLanguage_Aufstaender"
        Me.ButtonLanguage_Aufstaender.PictureDisabled = Nothing
        Me.ButtonLanguage_Aufstaender.PictureHover = Nothing
        Me.ButtonLanguage_Aufstaender.PicturePressed = Nothing
        Me.ButtonLanguage_Aufstaender.Size = New System.Drawing.Size(172, 23)
        Me.ButtonLanguage_Aufstaender.TabIndex = 59
        Me.ButtonLanguage_Aufstaender.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,ButtonAufstaender"
        '
        'PictureBox_Aufstaender1
        '
        Me.PictureBox_Aufstaender1.Image = CType(resources.GetObject("PictureBox_Aufstaender1.Image"), System.Drawing.Image)
        Me.PictureBox_Aufstaender1.Location = New System.Drawing.Point(590, 270)
        Me.PictureBox_Aufstaender1.Name = "PictureBox_Aufstaender1"
        Me.PictureBox_Aufstaender1.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox_Aufstaender1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Aufstaender1.TabIndex = 58
        Me.PictureBox_Aufstaender1.TabStop = False
        '
        'ListView_Aufstaender3
        '
        Me.ListView_Aufstaender3.CheckBoxes = True
        Me.ListView_Aufstaender3.FullRowSelect = True
        Me.ListView_Aufstaender3.Location = New System.Drawing.Point(299, 217)
        Me.ListView_Aufstaender3.MultiSelect = False
        Me.ListView_Aufstaender3.Name = "ListView_Aufstaender3"
        Me.ListView_Aufstaender3.Size = New System.Drawing.Size(285, 104)
        Me.ListView_Aufstaender3.TabIndex = 57
        Me.ListView_Aufstaender3.UseCompatibleStateImageBehavior = False
        Me.ListView_Aufstaender3.View = System.Windows.Forms.View.Details
        '
        'ListView_Aufstaender2
        '
        Me.ListView_Aufstaender2.CheckBoxes = True
        Me.ListView_Aufstaender2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_Aufstaender2.FullRowSelect = True
        ListViewItem1.StateImageIndex = 0
        Me.ListView_Aufstaender2.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView_Aufstaender2.Location = New System.Drawing.Point(9, 217)
        Me.ListView_Aufstaender2.MultiSelect = False
        Me.ListView_Aufstaender2.Name = "ListView_Aufstaender2"
        Me.ListView_Aufstaender2.Size = New System.Drawing.Size(285, 104)
        Me.ListView_Aufstaender2.TabIndex = 54
        Me.ListView_Aufstaender2.UseCompatibleStateImageBehavior = False
        Me.ListView_Aufstaender2.View = System.Windows.Forms.View.Details
        '
        'ListView_Aufstaender1
        '
        Me.ListView_Aufstaender1.CheckBoxes = True
        Me.ListView_Aufstaender1.FullRowSelect = True
        Me.ListView_Aufstaender1.Location = New System.Drawing.Point(9, 67)
        Me.ListView_Aufstaender1.MultiSelect = False
        Me.ListView_Aufstaender1.Name = "ListView_Aufstaender1"
        Me.ListView_Aufstaender1.Size = New System.Drawing.Size(575, 144)
        Me.ListView_Aufstaender1.TabIndex = 53
        Me.ListView_Aufstaender1.UseCompatibleStateImageBehavior = False
        Me.ListView_Aufstaender1.View = System.Windows.Forms.View.Details
        '
        'PictureBox_Aufstaender2
        '
        Me.PictureBox_Aufstaender2.Image = CType(resources.GetObject("PictureBox_Aufstaender2.Image"), System.Drawing.Image)
        Me.PictureBox_Aufstaender2.Location = New System.Drawing.Point(590, 67)
        Me.PictureBox_Aufstaender2.Name = "PictureBox_Aufstaender2"
        Me.PictureBox_Aufstaender2.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox_Aufstaender2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Aufstaender2.TabIndex = 51
        Me.PictureBox_Aufstaender2.TabStop = False
        '
        'PictureBox_Aufstaender3
        '
        Me.PictureBox_Aufstaender3.Image = CType(resources.GetObject("PictureBox_Aufstaender3.Image"), System.Drawing.Image)
        Me.PictureBox_Aufstaender3.Location = New System.Drawing.Point(590, 211)
        Me.PictureBox_Aufstaender3.Name = "PictureBox_Aufstaender3"
        Me.PictureBox_Aufstaender3.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox_Aufstaender3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Aufstaender3.TabIndex = 50
        Me.PictureBox_Aufstaender3.TabStop = False
        '
        'ComboBoxLanguage_Aufstaender2
        '
        Me.ComboBoxLanguage_Aufstaender2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Aufstaender2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxLanguage_Aufstaender2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBoxLanguage_Aufstaender2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLanguage_Aufstaender2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBoxLanguage_Aufstaender2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Aufstaender2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.ComboBoxLanguage_Aufstaender2.Location = New System.Drawing.Point(183, 4)
        Me.ComboBoxLanguage_Aufstaender2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.ComboBoxLanguage_Aufstaender2.Name = "ComboBoxLanguage_Aufstaender2"
        Me.ComboBoxLanguage_Aufstaender2.Size = New System.Drawing.Size(111, 23)
        Me.ComboBoxLanguage_Aufstaender2.TabIndex = 31
        '
        'LabelLanguage_AnzahlReihen
        '
        Me.LabelLanguage_AnzahlReihen.BackColor = System.Drawing.Color.Transparent
        Me.LabelLanguage_AnzahlReihen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLanguage_AnzahlReihen.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_AnzahlReihen.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.LabelLanguage_AnzahlReihen.Location = New System.Drawing.Point(9, 6)
        Me.LabelLanguage_AnzahlReihen.Margin = New System.Windows.Forms.Padding(20, 10, 100, 0)
        Me.LabelLanguage_AnzahlReihen.Name = "LabelLanguage_AnzahlReihen"
        Me.LabelLanguage_AnzahlReihen.Size = New System.Drawing.Size(185, 23)
        Me.LabelLanguage_AnzahlReihen.TabIndex = 30
        Me.LabelLanguage_AnzahlReihen.Text = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Beschriftung"
        Me.LabelLanguage_AnzahlReihen.Language = "LanguagePack,Language,UserGestellsystemCalnoviaAuslastung,Beschriftung"
        Me.LabelLanguage_AnzahlReihen.UseCompatibleTextRendering = True
        '
        'Registerkarten1
        '
        Me.Registerkarten1.AllowDrop = True
        Me.Registerkarten1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Registerkarten1.Location = New System.Drawing.Point(0, 0)
        Me.Registerkarten1.MinimumSize = New System.Drawing.Size(300, 30)
        Me.Registerkarten1.Name = "Registerkarten1"
        Me.Registerkarten1.SelectedFont = Nothing
        Me.Registerkarten1.Size = New System.Drawing.Size(653, 37)
        Me.Registerkarten1.TabIndex = 26
        Me.Registerkarten1.Text = Nothing
        Me.Registerkarten1.TextColor = System.Drawing.Color.Empty
        '
        'PanelRegisterkarten
        '
        Me.PanelRegisterkarten.BackColor = System.Drawing.Color.Transparent
        Me.PanelRegisterkarten.BackColor = System.Drawing.Color.Transparent
        Me.PanelRegisterkarten.Controls.Add(Me.Registerkarten1)
        Me.PanelRegisterkarten.Controls.Add(Me.PanelReihen)
        Me.PanelRegisterkarten.Controls.Add(Me.PanelAufstaender)
        Me.PanelRegisterkarten.Location = New System.Drawing.Point(0, 0)
        Me.PanelRegisterkarten.Name = "PanelRegisterkarten"
        Me.PanelRegisterkarten.Size = New System.Drawing.Size(653, 365)
        Me.PanelRegisterkarten.TabIndex = 51
        '
        'UserGestellsystemCalnoviaAuslastung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.PanelRegisterkarten)
        Me.Name = "UserGestellsystemCalnoviaAuslastung"
        Me.Size = New System.Drawing.Size(653, 365)
        Me.Text = ""
        Me.PanelReihen.ResumeLayout(False)
        Me.PanelReihen.PerformLayout()
        CType(Me.PictureBox_Reihen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Reihen2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Reihen3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Reihenuebersicht, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAufstaender.ResumeLayout(False)
        CType(Me.PictureBox_Aufstaender1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Aufstaender2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Aufstaender3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRegisterkarten.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
