Partial Class FrmModulverteiler
    Inherits FrmDatabase

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmModulverteiler))
        Me.lvServer = New Galnelio.Controls.ListView
        Me.txtAnzahlUV = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.acbxSprache = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Me.lblModulverteiler = New Galnelio.Controls.LabelLanguage
        Me.txtGarantie_allgemein = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtuxDevInstallation = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtGeldeinheit = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtRoyalty_allgemein = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtRp_Garantie_Inklusive_Versand_allgemein = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtPlanzeichnung = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtPrivatnummer = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtRp_Garantie_Royalty_allgemein = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtfixaufständerung_allgemein = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtModulzahl_allgemein = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txtBemerkung_allgemein = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.lblHersteller_allgemein = New Galnelio.Controls.LabelLanguage
        Me.chkGarantie_allgemein = New Galnelio.Controls.CheckBoxLanguage
        Me.lblModultyp_allgemein = New Galnelio.Controls.LabelLanguage
        Me.chkRoyalty_allgemein = New Galnelio.Controls.CheckBoxLanguage
        Me.lblSprache = New Galnelio.Controls.LabelLanguage
        Me.acbxHersteller_allgemein = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Me.lblGarantie_allgemein = New Galnelio.Controls.LabelLanguage
        Me.acbxModultyp_allgemein = New Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
        Me.lblRoyalty_allgemein = New Galnelio.Controls.LabelLanguage
        Me.btnNew_Modul_allgemein = New Galnelio.Controls.ButtonLanguage
        Me.btnEdit_Modul_allgemein = New Galnelio.Controls.ButtonLanguage
        Me.btnCopy_Modul_allgemein = New Galnelio.Controls.ButtonLanguage
        Me.btnRemove_Modul_allgemein = New Galnelio.Controls.ButtonLanguage
        Me.btnAdd_Server = New Galnelio.Controls.ButtonLanguage
        Me.btnEdit_Server = New Galnelio.Controls.ButtonLanguage
        Me.lvBenutzer = New Galnelio.Controls.ListView
        Me.btnCopy_Server = New Galnelio.Controls.ButtonLanguage
        Me.lvZusatzmodul = New Galnelio.Controls.ListView
        Me.btnRemove_Server = New Galnelio.Controls.ButtonLanguage
        Me.btnNew_Benutzer = New Galnelio.Controls.ButtonLanguage
        Me.btnEdit_Benutzer = New Galnelio.Controls.ButtonLanguage
        Me.btnRemove_Benutzer = New Galnelio.Controls.ButtonLanguage
        Me.btnAdd_Zusatzmodul_allgemein = New Galnelio.Controls.ButtonLanguage
        Me.btnRemove_Zusatzmodul_allgemein = New Galnelio.Controls.ButtonLanguage
        Me.grpModulverteilerCreate.SuspendLayout()
        Me.grpServer.SuspendLayout()
        Me.grpAllgemein.SuspendLayout()
        Me.grpBenutzer.SuspendLayout()
        Me.toHidePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpCancelSave
        '
        Me.grpCancelSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpCancelSave.Image = CType(resources.GetObject("grpCancelSave.Image"), System.Drawing.Image)
        Me.grpCancelSave.Size = New System.Drawing.Size(897, 37)
        '
        'grpModulverteilerCreate
        '
        Me.grpModulverteilerCreate.Size = New System.Drawing.Size(837, 403)
        '
        'grpServer
        '
        Me.grpServer.Controls.Add(Me.btnRemove_Server)
        Me.grpServer.Controls.Add(Me.btnCopy_Server)
        Me.grpServer.Controls.Add(Me.btnEdit_Server)
        Me.grpServer.Controls.Add(Me.btnAdd_Server)
        Me.grpServer.Controls.Add(Me.lvServer)
        Me.grpServer.Location = New System.Drawing.Point(0, 0)
        Me.grpServer.Size = New System.Drawing.Size(837, 403)
        '
        'grpAllgemein
        '
        Me.grpAllgemein.Controls.Add(Me.btnCopy_Modul_allgemein)
        Me.grpAllgemein.Controls.Add(Me.btnEdit_Modul_allgemein)
        Me.grpAllgemein.Controls.Add(Me.btnRemove_Modul_allgemein)
        Me.grpAllgemein.Controls.Add(Me.btnNew_Modul_allgemein)
        Me.grpAllgemein.Controls.Add(Me.acbxModultyp_allgemein)
        Me.grpAllgemein.Controls.Add(Me.lblModultyp_allgemein)
        Me.grpAllgemein.Controls.Add(Me.acbxHersteller_allgemein)
        Me.grpAllgemein.Controls.Add(Me.lblHersteller_allgemein)
        Me.grpAllgemein.Controls.Add(Me.acbxSprache)
        Me.grpAllgemein.Controls.Add(Me.lblSprache)
        Me.grpAllgemein.Controls.Add(Me.txtGeldeinheit)
        Me.grpAllgemein.Controls.Add(Me.chkRoyalty_allgemein)
        Me.grpAllgemein.Controls.Add(Me.lblGarantie_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtPrivatnummer)
        Me.grpAllgemein.Controls.Add(Me.txtPlanzeichnung)
        Me.grpAllgemein.Controls.Add(Me.chkGarantie_allgemein)
        Me.grpAllgemein.Controls.Add(Me.lblRoyalty_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtBemerkung_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtModulzahl_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtfixaufständerung_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtRp_Garantie_Royalty_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtRp_Garantie_Inklusive_Versand_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtRoyalty_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtuxDevInstallation)
        Me.grpAllgemein.Controls.Add(Me.txtGarantie_allgemein)
        Me.grpAllgemein.Controls.Add(Me.txtAnzahlUV)
        Me.grpAllgemein.Location = New System.Drawing.Point(0, 0)
        Me.grpAllgemein.Size = New System.Drawing.Size(837, 403)
        Me.grpAllgemein.TabIndex = 0
        '
        'grpBenutzer
        '
        Me.grpBenutzer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBenutzer.Controls.Add(Me.btnRemove_Benutzer)
        Me.grpBenutzer.Controls.Add(Me.btnEdit_Benutzer)
        Me.grpBenutzer.Controls.Add(Me.lvBenutzer)
        Me.grpBenutzer.Controls.Add(Me.btnNew_Benutzer)
        Me.grpBenutzer.Location = New System.Drawing.Point(0, 0)
        Me.grpBenutzer.Size = New System.Drawing.Size(837, 403)
        '
        'toHidePanel
        '
        Me.toHidePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.toHidePanel.Controls.Add(Me.btnRemove_Zusatzmodul_allgemein)
        Me.toHidePanel.Controls.Add(Me.lvZusatzmodul)
        Me.toHidePanel.Controls.Add(Me.btnAdd_Zusatzmodul_allgemein)
        Me.toHidePanel.Location = New System.Drawing.Point(0, 0)
        Me.toHidePanel.Size = New System.Drawing.Size(837, 400)
        '
        'btnBack
        '
        Me.btnBack.Image = CType(resources.GetObject("btnBack.Image"), System.Drawing.Image)
        Me.btnBack.Location = New System.Drawing.Point(514, 439)
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(618, 439)
        Me.btnSave.Text = ""
        '
        'btnClose
        '
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(722, 439)
        '
        'lvServer
        '
        Me.lvServer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvServer.Location = New System.Drawing.Point(23, 20)
        Me.lvServer.Name = "lvServer"
        Me.lvServer.RowHeight = 16
        Me.lvServer.Size = New System.Drawing.Size(789, 341)
        Me.lvServer.TabIndex = 159
        Me.lvServer.MultiSelect = False
        '
        'txtAnzahlUV
        '
        Me.txtAnzahlUV.ValueHeight = 23
        Me.txtAnzahlUV.AutoSize = True
        Me.txtAnzahlUV.BackColor = System.Drawing.Color.Transparent
        Me.txtAnzahlUV.Location = New System.Drawing.Point(20, 20)
        Me.txtAnzahlUV.UnitWidth = 30
        Me.txtAnzahlUV.Name = "txtAnzahlUV"
        Me.txtAnzahlUV.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtAnzahlUV.Size = New System.Drawing.Size(410, 23)
        Me.txtAnzahlUV.TabIndex = 0
        Me.txtAnzahlUV.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtAnzahlUV.Text = ""
        Me.txtAnzahlUV.Description = ""
        Me.txtAnzahlUV.ToolTipText = ""
        Me.txtAnzahlUV.Unit = ""
        Me.txtAnzahlUV.ValueWidth = 200
        Me.txtAnzahlUV.DescriptionWidth = 150
        '
        'acbxSprache
        '
        Me.acbxSprache.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.acbxSprache.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.acbxSprache.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.acbxSprache.FormattingEnabled = True
        Me.acbxSprache.Location = New System.Drawing.Point(230, 203)
        Me.acbxSprache.Name = "acbxSprache"
        Me.acbxSprache.Size = New System.Drawing.Size(150, 23)
        Me.acbxSprache.TabIndex = 20
        '
        'lblSprache
        '
        Me.lblSprache.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSprache.Location = New System.Drawing.Point(20, 203)
        Me.lblSprache.Name = "lblSprache"
        Me.lblSprache.Size = New System.Drawing.Size(210, 23)
        Me.lblSprache.TabIndex = 35
        Me.lblSprache.FullString = ""
        Me.lblSprache.Text = ""
        '
        'txtGarantie_allgemein
        '
        Me.txtGarantie_allgemein.ValueHeight = 23
        Me.txtGarantie_allgemein.AutoSize = True
        Me.txtGarantie_allgemein.BackColor = System.Drawing.Color.Transparent
        Me.txtGarantie_allgemein.Location = New System.Drawing.Point(20, 46)
        Me.txtGarantie_allgemein.UnitWidth = 50
        Me.txtGarantie_allgemein.Name = "txtGarantie_allgemein"
        Me.txtGarantie_allgemein.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtGarantie_allgemein.Size = New System.Drawing.Size(410, 23)
        Me.txtGarantie_allgemein.TabIndex = 1
        Me.txtGarantie_allgemein.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtGarantie_allgemein.Text = ""
        Me.txtGarantie_allgemein.Description = ""
        Me.txtGarantie_allgemein.ToolTipText = ""
        Me.txtGarantie_allgemein.Unit = ""
        Me.txtGarantie_allgemein.ValueWidth = 200
        Me.txtGarantie_allgemein.DescriptionWidth = 150
        '
        'txtuxDevInstallation
        '
        Me.txtuxDevInstallation.ValueHeight = 23
        Me.txtuxDevInstallation.AutoSize = True
        Me.txtuxDevInstallation.BackColor = System.Drawing.Color.Transparent
        Me.txtuxDevInstallation.Location = New System.Drawing.Point(432, 46)
        Me.txtuxDevInstallation.UnitWidth = 50
        Me.txtuxDevInstallation.Name = "txtuxDevInstallation"
        Me.txtuxDevInstallation.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtuxDevInstallation.Size = New System.Drawing.Size(410, 23)
        Me.txtuxDevInstallation.TabIndex = 2
        Me.txtuxDevInstallation.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtuxDevInstallation.Text = ""
        Me.txtuxDevInstallation.Description = ""
        Me.txtuxDevInstallation.ToolTipText = ""
        Me.txtuxDevInstallation.Unit = ""
        Me.txtuxDevInstallation.ValueWidth = 200
        Me.txtuxDevInstallation.DescriptionWidth = 150
        '
        'txtRoyalty_allgemein
        '
        Me.txtRoyalty_allgemein.ValueHeight = 23
        Me.txtRoyalty_allgemein.AutoSize = True
        Me.txtRoyalty_allgemein.IsNumeric = True
        Me.txtRoyalty_allgemein.BackColor = System.Drawing.Color.Transparent
        Me.txtRoyalty_allgemein.Location = New System.Drawing.Point(20, 150)
        Me.txtRoyalty_allgemein.UnitWidth = 8
        Me.txtRoyalty_allgemein.Name = "txtRoyalty_allgemein"
        Me.txtRoyalty_allgemein.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtRoyalty_allgemein.Size = New System.Drawing.Size(410, 23)
        Me.txtRoyalty_allgemein.TabIndex = 9
        Me.txtRoyalty_allgemein.Text = Nothing
        Me.txtRoyalty_allgemein.Description = ""
        Me.txtRoyalty_allgemein.ToolTipText = ""
        Me.txtRoyalty_allgemein.Unit = ""
        Me.txtRoyalty_allgemein.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtRoyalty_allgemein.ValueWidth = 200
        Me.txtRoyalty_allgemein.DescriptionWidth = 150
        '
        'txtRp_Garantie_Inklusive_Versand_allgemein
        '
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.ValueHeight = 23
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.AutoSize = True
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.IsNumeric = True
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.BackColor = System.Drawing.Color.Transparent
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Location = New System.Drawing.Point(432, 150)
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.UnitWidth = 8
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Name = "txtRp_Garantie_Inklusive_Versand_allgemein"
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Size = New System.Drawing.Size(410, 23)
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.TabIndex = 10
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Text = Nothing
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Description = "Rp./X/ Preis pro Wp Ertragsgarantie von 20 Jahre inklusive Versand und Verpackun" & _
            "g"
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.ToolTipText = ""
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Unit = ""
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.ValueWidth = 200
        Me.txtRp_Garantie_Inklusive_Versand_allgemein.DescriptionWidth = 150
        '
        'txtRp_Garantie_Royalty_allgemein
        '
        Me.txtRp_Garantie_Royalty_allgemein.ValueHeight = 23
        Me.txtRp_Garantie_Royalty_allgemein.AutoSize = True
        Me.txtRp_Garantie_Royalty_allgemein.IsNumeric = True
        Me.txtRp_Garantie_Royalty_allgemein.BackColor = System.Drawing.Color.Transparent
        Me.txtRp_Garantie_Royalty_allgemein.Location = New System.Drawing.Point(432, 203)
        Me.txtRp_Garantie_Royalty_allgemein.UnitWidth = 8
        Me.txtRp_Garantie_Royalty_allgemein.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtRp_Garantie_Royalty_allgemein.Name = "txtRp_Garantie_Royalty_allgemein"
        Me.txtRp_Garantie_Royalty_allgemein.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtRp_Garantie_Royalty_allgemein.Size = New System.Drawing.Size(410, 23)
        Me.txtRp_Garantie_Royalty_allgemein.TabIndex = 14
        Me.txtRp_Garantie_Royalty_allgemein.Text = Nothing
        Me.txtRp_Garantie_Royalty_allgemein.Description = "Rp./X/ Preis pro Wp Ertragsgarantie von 20 Jahre inklusive Installation, Versand " & _
            "und Verpackung"
        Me.txtRp_Garantie_Royalty_allgemein.ToolTipText = ""
        Me.txtRp_Garantie_Royalty_allgemein.Unit = ""
        Me.txtRp_Garantie_Royalty_allgemein.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2MitTausendertrennzeichen
        Me.txtRp_Garantie_Royalty_allgemein.ValueWidth = 200
        Me.txtRp_Garantie_Royalty_allgemein.DescriptionWidth = 150
        '
        'txtfixaufständerung_allgemein
        '
        Me.txtfixaufständerung_allgemein.ValueHeight = 23
        Me.txtfixaufständerung_allgemein.AutoSize = True
        Me.txtfixaufständerung_allgemein.BackColor = System.Drawing.Color.Transparent
        Me.txtfixaufständerung_allgemein.Location = New System.Drawing.Point(20, 228)
        Me.txtfixaufständerung_allgemein.UnitWidth = 8
        Me.txtfixaufständerung_allgemein.Name = "txtfixaufständerung_allgemein"
        Me.txtfixaufständerung_allgemein.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtfixaufständerung_allgemein.Size = New System.Drawing.Size(410, 23)
        Me.txtfixaufständerung_allgemein.TabIndex = 16
        Me.txtfixaufständerung_allgemein.Text = Nothing
        Me.txtfixaufständerung_allgemein.Description = "Anteil an Fixaufständerung:"
        Me.txtfixaufständerung_allgemein.ToolTipText = ""
        Me.txtfixaufständerung_allgemein.Unit = ""
        Me.txtfixaufständerung_allgemein.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtfixaufständerung_allgemein.UnitVisible = False
        Me.txtfixaufständerung_allgemein.ValueWidth = 200
        Me.txtfixaufständerung_allgemein.DescriptionWidth = 150
        '
        'txtModulzahl_allgemein
        '
        Me.txtModulzahl_allgemein.ValueHeight = 23
        Me.txtModulzahl_allgemein.AutoSize = True
        Me.txtModulzahl_allgemein.BackColor = System.Drawing.Color.Transparent
        Me.txtModulzahl_allgemein.Location = New System.Drawing.Point(432, 228)
        Me.txtModulzahl_allgemein.UnitWidth = 8
        Me.txtModulzahl_allgemein.Name = "txtModulzahl_allgemein"
        Me.txtModulzahl_allgemein.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtModulzahl_allgemein.Size = New System.Drawing.Size(410, 23)
        Me.txtModulzahl_allgemein.TabIndex = 17
        Me.txtModulzahl_allgemein.Text = Nothing
        Me.txtModulzahl_allgemein.Description = "Modulzahl:"
        Me.txtModulzahl_allgemein.ToolTipText = ""
        Me.txtModulzahl_allgemein.Unit = ""
        Me.txtModulzahl_allgemein.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtModulzahl_allgemein.UnitVisible = True
        Me.txtModulzahl_allgemein.ValueWidth = 200
        Me.txtModulzahl_allgemein.DescriptionWidth = 150
        '
        'txtBemerkung_allgemein
        '
        Me.txtBemerkung_allgemein.ValueHeight = 23
        Me.txtBemerkung_allgemein.AutoSize = True
        Me.txtBemerkung_allgemein.BackColor = System.Drawing.Color.Transparent
        Me.txtBemerkung_allgemein.Location = New System.Drawing.Point(20, 254)
        Me.txtBemerkung_allgemein.UnitWidth = 8
        Me.txtBemerkung_allgemein.Name = "txtBemerkung_allgemein"
        Me.txtBemerkung_allgemein.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtBemerkung_allgemein.Size = New System.Drawing.Size(410, 23)
        Me.txtBemerkung_allgemein.TabIndex = 18
        Me.txtBemerkung_allgemein.Text = Nothing
        Me.txtBemerkung_allgemein.Description = ""
        Me.txtBemerkung_allgemein.ToolTipText = ""
        Me.txtBemerkung_allgemein.Unit = ""
        Me.txtBemerkung_allgemein.UnitVisible = True
        Me.txtBemerkung_allgemein.ValueWidth = 200
        Me.txtBemerkung_allgemein.DescriptionWidth = 150
        '
        'txtPlanzeichnung
        '
        Me.txtPlanzeichnung.ValueHeight = 23
        Me.txtPlanzeichnung.AutoSize = True
        Me.txtPlanzeichnung.IsNumeric = True
        Me.txtPlanzeichnung.BackColor = System.Drawing.Color.Transparent
        Me.txtPlanzeichnung.Location = New System.Drawing.Point(21, 176)
        Me.txtPlanzeichnung.UnitWidth = 8
        Me.txtPlanzeichnung.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtPlanzeichnung.Name = "txtPlanzeichnung"
        Me.txtPlanzeichnung.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtPlanzeichnung.Size = New System.Drawing.Size(410, 23)
        Me.txtPlanzeichnung.TabIndex = 11
        Me.txtPlanzeichnung.Text = Nothing
        Me.txtPlanzeichnung.Description = "Planzeichnungsnummer:"
        Me.txtPlanzeichnung.ToolTipText = ""
        Me.txtPlanzeichnung.Unit = ""
        Me.txtPlanzeichnung.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtPlanzeichnung.ValueWidth = 200
        Me.txtPlanzeichnung.DescriptionWidth = 150
        '
        'txtPrivatnummer
        '
        Me.txtPrivatnummer.ValueHeight = 23
        Me.txtPrivatnummer.AutoSize = True
        Me.txtPrivatnummer.IsNumeric = True
        Me.txtPrivatnummer.BackColor = System.Drawing.Color.Transparent
        Me.txtPrivatnummer.Location = New System.Drawing.Point(432, 176)
        Me.txtPrivatnummer.UnitWidth = 8
        Me.txtPrivatnummer.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtPrivatnummer.Name = "txtPrivatnummer"
        Me.txtPrivatnummer.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtPrivatnummer.Size = New System.Drawing.Size(410, 23)
        Me.txtPrivatnummer.TabIndex = 12
        Me.txtPrivatnummer.Text = Nothing
        Me.txtPrivatnummer.Description = ""
        Me.txtPrivatnummer.ToolTipText = ""
        Me.txtPrivatnummer.Unit = ""
        Me.txtPrivatnummer.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtPrivatnummer.ValueWidth = 200
        Me.txtPrivatnummer.DescriptionWidth = 150
        '
        'txtGeldeinheit
        '
        Me.txtGeldeinheit.ValueHeight = 23
        Me.txtGeldeinheit.AutoSize = True
        Me.txtGeldeinheit.BackColor = System.Drawing.Color.Transparent
        Me.txtGeldeinheit.Location = New System.Drawing.Point(432, 98)
        Me.txtGeldeinheit.Name = "txtGeldeinheit"
        Me.txtGeldeinheit.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtGeldeinheit.Size = New System.Drawing.Size(410, 23)
        Me.txtGeldeinheit.TabIndex = 6
        Me.txtGeldeinheit.Text = Nothing
        Me.txtGeldeinheit.Description = "Geldeinheit:"
        Me.txtGeldeinheit.ToolTipText = ""
        Me.txtGeldeinheit.Unit = ""
        Me.txtGeldeinheit.Maske = Galnelio.Globals.Enums.Maske.ZahlNachStellen2
        Me.txtGeldeinheit.ValueWidth = 200
        Me.txtGeldeinheit.DescriptionWidth = 150
        '
        'chkRoyalty_allgemein
        '
        Me.chkRoyalty_allgemein.Name = "chkRoyalty_allgemein"
        Me.chkRoyalty_allgemein.Location = New System.Drawing.Point(642, 124)
        Me.chkRoyalty_allgemein.FullString = ""
        Me.chkRoyalty_allgemein.Text = ""
        '
        'lblGarantie_allgemein
        '
        Me.lblGarantie_allgemein.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGarantie_allgemein.Location = New System.Drawing.Point(20, 124)
        Me.lblGarantie_allgemein.Name = "lblGarantie_allgemein"
        Me.lblGarantie_allgemein.Size = New System.Drawing.Size(210, 23)
        Me.lblGarantie_allgemein.TabIndex = 35
        Me.lblGarantie_allgemein.FullString = ""
        Me.lblGarantie_allgemein.Text = "Ertragsgarantie für 25 Jahre /Jahre:"
        '
        'chkGarantie_allgemein
        '
        Me.chkGarantie_allgemein.Name = "chkGarantie_allgemein"
        Me.chkGarantie_allgemein.Location = New System.Drawing.Point(230, 124)
        Me.chkGarantie_allgemein.FullString = ""
        Me.chkGarantie_allgemein.Text = ""
        '
        'lblRoyalty_allgemein
        '
        Me.lblRoyalty_allgemein.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRoyalty_allgemein.Location = New System.Drawing.Point(432, 124)
        Me.lblRoyalty_allgemein.Name = "lblRoyalty_allgemein"
        Me.lblRoyalty_allgemein.Size = New System.Drawing.Size(210, 23)
        Me.lblRoyalty_allgemein.TabIndex = 35
        Me.lblRoyalty_allgemein.FullString = "Rp./X/ Royalty pro Wp refinanziert an Kunden bei Erfüllung der Vertragsbedingunge" & _
            "n"
        Me.lblRoyalty_allgemein.Text = ""
        '
        'acbxHersteller_allgemein
        '
        Me.acbxHersteller_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.acbxHersteller_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.acbxHersteller_allgemein.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.acbxHersteller_allgemein.FormattingEnabled = True
        Me.acbxHersteller_allgemein.Location = New System.Drawing.Point(230, 72)
        Me.acbxHersteller_allgemein.Name = "acbxHersteller_allgemein"
        Me.acbxHersteller_allgemein.Size = New System.Drawing.Size(150, 23)
        Me.acbxHersteller_allgemein.TabIndex = 22
        '
        'lblHersteller_allgemein
        '
        Me.lblHersteller_allgemein.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHersteller_allgemein.Location = New System.Drawing.Point(20, 72)
        Me.lblHersteller_allgemein.Name = "lblHersteller_allgemein"
        Me.lblHersteller_allgemein.Size = New System.Drawing.Size(150, 23)
        Me.lblHersteller_allgemein.TabIndex = 35
        Me.lblHersteller_allgemein.FullString = "Hersteller:"
        Me.lblHersteller_allgemein.Text = "Hersteller:"
        '
        'acbxModultyp_allgemein
        '
        Me.acbxModultyp_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.acbxModultyp_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.acbxModultyp_allgemein.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.acbxModultyp_allgemein.FormattingEnabled = True
        Me.acbxModultyp_allgemein.Location = New System.Drawing.Point(642, 72)
        Me.acbxModultyp_allgemein.Name = "acbxModultyp_allgemein"
        Me.acbxModultyp_allgemein.Size = New System.Drawing.Size(150, 23)
        Me.acbxModultyp_allgemein.TabIndex = 21
        '
        'lblModultyp_allgemein
        '
        Me.lblModultyp_allgemein.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModultyp_allgemein.Location = New System.Drawing.Point(432, 72)
        Me.lblModultyp_allgemein.Name = "lblModultyp_allgemein"
        Me.lblModultyp_allgemein.Size = New System.Drawing.Size(150, 23)
        Me.lblModultyp_allgemein.TabIndex = 37
        Me.lblModultyp_allgemein.FullString = "Modultyp:"
        Me.lblModultyp_allgemein.Text = "Modultyp:"
        '
        'btnAdd_Server
        '
        Me.btnAdd_Server.AutoSize = True
        Me.btnAdd_Server.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnAdd_Server.Image = CType(resources.GetObject("btnAdd_Server.Image"), System.Drawing.Image)
        Me.btnAdd_Server.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd_Server.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd_Server.Location = New System.Drawing.Point(21, 368)
        Me.btnAdd_Server.Name = "btnAdd_Server"
        Me.btnAdd_Server.Size = New System.Drawing.Size(105, 23)
        Me.btnAdd_Server.TabIndex = 160
        Me.btnAdd_Server.Text = "Hinzufügen"
        Me.btnAdd_Server.FullString = Nothing
        '
        'btnEdit_Server
        '
        Me.btnEdit_Server.AutoSize = True
        Me.btnEdit_Server.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnEdit_Server.Image = CType(resources.GetObject("btnEdit_Server.Image"), System.Drawing.Image)
        Me.btnEdit_Server.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit_Server.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEdit_Server.Location = New System.Drawing.Point(132, 368)
        Me.btnEdit_Server.Name = "btnEdit_Server"
        Me.btnEdit_Server.Size = New System.Drawing.Size(105, 23)
        Me.btnEdit_Server.TabIndex = 161
        Me.btnEdit_Server.Text = ""
        Me.btnEdit_Server.FullString = Nothing
        '
        'btnNew_Modul_allgemein
        '
        Me.btnNew_Modul_allgemein.AutoSize = True
        Me.btnNew_Modul_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnNew_Modul_allgemein.Image = CType(resources.GetObject("btnNew_Modul_allgemein.Image"), System.Drawing.Image)
        Me.btnNew_Modul_allgemein.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNew_Modul_allgemein.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNew_Modul_allgemein.Location = New System.Drawing.Point(21, 368)
        Me.btnNew_Modul_allgemein.Name = "btnNew_Modul_allgemein"
        Me.btnNew_Modul_allgemein.Size = New System.Drawing.Size(105, 23)
        Me.btnNew_Modul_allgemein.TabIndex = 23
        Me.btnNew_Modul_allgemein.Text = "Neues Modul"
        Me.btnNew_Modul_allgemein.FullString = Nothing
        '
        'btnCopy_Server
        '
        Me.btnCopy_Server.AutoSize = True
        Me.btnCopy_Server.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnCopy_Server.Image = CType(resources.GetObject("btnCopy_Server.Image"), System.Drawing.Image)
        Me.btnCopy_Server.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopy_Server.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCopy_Server.Location = New System.Drawing.Point(243, 368)
        Me.btnCopy_Server.Name = "btnCopy_Server"
        Me.btnCopy_Server.Size = New System.Drawing.Size(105, 23)
        Me.btnCopy_Server.TabIndex = 162
        Me.btnCopy_Server.Text = ""
        Me.btnCopy_Server.FullString = Nothing
        '
        'btnNew_Benutzer
        '
        Me.btnNew_Benutzer.AutoSize = True
        Me.btnNew_Benutzer.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnNew_Benutzer.Image = CType(resources.GetObject("btnNew_Benutzer.Image"), System.Drawing.Image)
        Me.btnNew_Benutzer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNew_Benutzer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNew_Benutzer.Location = New System.Drawing.Point(21, 368)
        Me.btnNew_Benutzer.Name = "btnNew_Benutzer"
        Me.btnNew_Benutzer.Size = New System.Drawing.Size(105, 23)
        Me.btnNew_Benutzer.TabIndex = 163
        Me.btnNew_Benutzer.Text = ""
        Me.btnNew_Benutzer.FullString = Nothing
        Me.btnNew_Benutzer.UseVisualStyleBackColor = False
        '
        'btnEdit_Benutzer
        '
        Me.btnEdit_Benutzer.AutoSize = True
        Me.btnEdit_Benutzer.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnEdit_Benutzer.Image = CType(resources.GetObject("btnEdit_Benutzer.Image"), System.Drawing.Image)
        Me.btnEdit_Benutzer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit_Benutzer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEdit_Benutzer.Location = New System.Drawing.Point(132, 368)
        Me.btnEdit_Benutzer.Name = "btnEdit_Benutzer"
        Me.btnEdit_Benutzer.Size = New System.Drawing.Size(105, 23)
        Me.btnEdit_Benutzer.TabIndex = 164
        Me.btnEdit_Benutzer.Text = ""
        Me.btnEdit_Benutzer.FullString = Nothing
        Me.btnEdit_Benutzer.UseVisualStyleBackColor = False
        '
        'lvBenutzer
        '
        Me.lvBenutzer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvBenutzer.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvBenutzer.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvBenutzer.Location = New System.Drawing.Point(23, 20)
        Me.lvBenutzer.Name = "lvBenutzer"
        Me.lvBenutzer.RowHeight = 16
        Me.lvBenutzer.Size = New System.Drawing.Size(789, 341)
        Me.lvBenutzer.TabIndex = 160
        Me.lvBenutzer.MultiSelect = False
        '
        'btnAdd_Zusatzmodul_allgemein
        '
        Me.btnAdd_Zusatzmodul_allgemein.AutoSize = True
        Me.btnAdd_Zusatzmodul_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnAdd_Zusatzmodul_allgemein.Image = CType(resources.GetObject("btnAdd_Zusatzmodul_allgemein.Image"), System.Drawing.Image)
        Me.btnAdd_Zusatzmodul_allgemein.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd_Zusatzmodul_allgemein.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd_Zusatzmodul_allgemein.Location = New System.Drawing.Point(21, 368)
        Me.btnAdd_Zusatzmodul_allgemein.Name = "btnAdd_Zusatzmodul_allgemein"
        Me.btnAdd_Zusatzmodul_allgemein.Size = New System.Drawing.Size(105, 23)
        Me.btnAdd_Zusatzmodul_allgemein.TabIndex = 165
        Me.btnAdd_Zusatzmodul_allgemein.Text = "Hinzufügen"
        Me.btnAdd_Zusatzmodul_allgemein.FullString = Nothing
        Me.btnAdd_Zusatzmodul_allgemein.UseVisualStyleBackColor = False
        '
        'lvZusatzmodul
        '
        Me.lvZusatzmodul.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvZusatzmodul.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvZusatzmodul.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lvZusatzmodul.Location = New System.Drawing.Point(23, 20)
        Me.lvZusatzmodul.Name = "lvZusatzmodul"
        Me.lvZusatzmodul.RowHeight = 16
        Me.lvZusatzmodul.Size = New System.Drawing.Size(789, 341)
        Me.lvZusatzmodul.TabIndex = 166
        Me.lvZusatzmodul.MultiSelect = False
        '
        'btnRemove_Benutzer
        '
        Me.btnRemove_Benutzer.AutoSize = True
        Me.btnRemove_Benutzer.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnRemove_Benutzer.Image = CType(resources.GetObject("btnRemove_Benutzer.Image"), System.Drawing.Image)
        Me.btnRemove_Benutzer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemove_Benutzer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRemove_Benutzer.Location = New System.Drawing.Point(707, 368)
        Me.btnRemove_Benutzer.Name = "btnRemove_Benutzer"
        Me.btnRemove_Benutzer.Size = New System.Drawing.Size(105, 23)
        Me.btnRemove_Benutzer.TabIndex = 165
        Me.btnRemove_Benutzer.Text = "Entfernen"
        Me.btnRemove_Benutzer.FullString = Nothing
        '
        'btnRemove_Server
        '
        Me.btnRemove_Server.AutoSize = True
        Me.btnRemove_Server.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnRemove_Server.Image = CType(resources.GetObject("btnRemove_Server.Image"), System.Drawing.Image)
        Me.btnRemove_Server.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemove_Server.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRemove_Server.Location = New System.Drawing.Point(707, 368)
        Me.btnRemove_Server.Name = "btnRemove_Server"
        Me.btnRemove_Server.Size = New System.Drawing.Size(105, 23)
        Me.btnRemove_Server.TabIndex = 166
        Me.btnRemove_Server.Text = "Entfernen"
        Me.btnRemove_Server.FullString = Nothing
        '
        'btnRemove_Modul_allgemein
        '
        Me.btnRemove_Modul_allgemein.AutoSize = True
        Me.btnRemove_Modul_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnRemove_Modul_allgemein.Image = CType(resources.GetObject("btnRemove_Modul_allgemein.Image"), System.Drawing.Image)
        Me.btnRemove_Modul_allgemein.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemove_Modul_allgemein.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRemove_Modul_allgemein.Location = New System.Drawing.Point(707, 368)
        Me.btnRemove_Modul_allgemein.Name = "btnRemove_Modul_allgemein"
        Me.btnRemove_Modul_allgemein.Size = New System.Drawing.Size(105, 23)
        Me.btnRemove_Modul_allgemein.TabIndex = 26
        Me.btnRemove_Modul_allgemein.Text = "Entfernen"
        Me.btnRemove_Modul_allgemein.FullString = Nothing
        '
        'btnEdit_Modul_allgemein
        '
        Me.btnEdit_Modul_allgemein.AutoSize = True
        Me.btnEdit_Modul_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnEdit_Modul_allgemein.Image = CType(resources.GetObject("btnEdit_Modul_allgemein.Image"), System.Drawing.Image)
        Me.btnEdit_Modul_allgemein.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit_Modul_allgemein.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEdit_Modul_allgemein.Location = New System.Drawing.Point(132, 368)
        Me.btnEdit_Modul_allgemein.Name = "btnEdit_Modul_allgemein"
        Me.btnEdit_Modul_allgemein.Size = New System.Drawing.Size(105, 23)
        Me.btnEdit_Modul_allgemein.TabIndex = 24
        Me.btnEdit_Modul_allgemein.Text = ""
        Me.btnEdit_Modul_allgemein.FullString = Nothing
        '
        'btnCopy_Modul_allgemein
        '
        Me.btnCopy_Modul_allgemein.AutoSize = True
        Me.btnCopy_Modul_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnCopy_Modul_allgemein.Image = CType(resources.GetObject("btnCopy_Modul_allgemein.Image"), System.Drawing.Image)
        Me.btnCopy_Modul_allgemein.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopy_Modul_allgemein.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCopy_Modul_allgemein.Location = New System.Drawing.Point(243, 368)
        Me.btnCopy_Modul_allgemein.Name = "btnCopy_Modul_allgemein"
        Me.btnCopy_Modul_allgemein.Size = New System.Drawing.Size(105, 23)
        Me.btnCopy_Modul_allgemein.TabIndex = 25
        Me.btnCopy_Modul_allgemein.Text = ""
        Me.btnCopy_Modul_allgemein.FullString = Nothing
        '
        'btnRemove_Zusatzmodul_allgemein
        '
        Me.btnRemove_Zusatzmodul_allgemein.AutoSize = True
        Me.btnRemove_Zusatzmodul_allgemein.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.btnRemove_Zusatzmodul_allgemein.Image = CType(resources.GetObject("btnRemove_Zusatzmodul_allgemein.Image"), System.Drawing.Image)
        Me.btnRemove_Zusatzmodul_allgemein.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemove_Zusatzmodul_allgemein.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRemove_Zusatzmodul_allgemein.Location = New System.Drawing.Point(707, 368)
        Me.btnRemove_Zusatzmodul_allgemein.Name = "btnRemove_Zusatzmodul_allgemein"
        Me.btnRemove_Zusatzmodul_allgemein.Size = New System.Drawing.Size(105, 23)
        Me.btnRemove_Zusatzmodul_allgemein.TabIndex = 166
        Me.btnRemove_Zusatzmodul_allgemein.Text = "Entfernen"
        Me.btnRemove_Zusatzmodul_allgemein.FullString = Nothing
        '
        'FrmModulverteiler
        '
        Me.ClientSize = New System.Drawing.Size(837, 472)
        Me.Name = "FrmModulverteiler"
        Me.MakeScrollable = True
        Me.KeyPreview = True
        Me.grpModulverteilerCreate.ResumeLayout(False)
        Me.grpServer.ResumeLayout(False)
        Me.grpAllgemein.ResumeLayout(False)
        Me.grpBenutzer.ResumeLayout(False)
        Me.toHidePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvServer As Galnelio.Controls.ListView
    Friend WithEvents txtAnzahlUV As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents acbxSprache As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents lblModulverteiler As Galnelio.Controls.LabelLanguage
    Friend WithEvents txtGarantie_allgemein As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtuxDevInstallation As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtGeldeinheit As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtRoyalty_allgemein As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtRp_Garantie_Inklusive_Versand_allgemein As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtPlanzeichnung As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtPrivatnummer As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtRp_Garantie_Royalty_allgemein As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtfixaufständerung_allgemein As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtModulzahl_allgemein As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents txtBemerkung_allgemein As Galnelio.Controls.TextBoxDescValueUnitLanguage
    Friend WithEvents lblHersteller_allgemein As Galnelio.Controls.LabelLanguage
    Friend WithEvents chkGarantie_allgemein As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents lblModultyp_allgemein As Galnelio.Controls.LabelLanguage
    Friend WithEvents chkRoyalty_allgemein As Galnelio.Controls.CheckBoxLanguage
    Friend WithEvents lblSprache As Galnelio.Controls.LabelLanguage
    Friend WithEvents acbxHersteller_allgemein As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents lblGarantie_allgemein As Galnelio.Controls.LabelLanguage
    Friend WithEvents acbxModultyp_allgemein As Galnelio.Controls.ComboBoxLanguageSelfTranslatedClass
    Friend WithEvents lblRoyalty_allgemein As Galnelio.Controls.LabelLanguage
    Friend WithEvents btnNew_Modul_allgemein As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnEdit_Modul_allgemein As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnCopy_Modul_allgemein As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnRemove_Modul_allgemein As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnAdd_Server As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnEdit_Server As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lvBenutzer As Galnelio.Controls.ListView
    Friend WithEvents btnCopy_Server As Galnelio.Controls.ButtonLanguage
    Friend WithEvents lvZusatzmodul As Galnelio.Controls.ListView
    Friend WithEvents btnRemove_Server As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnNew_Benutzer As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnEdit_Benutzer As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnRemove_Benutzer As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnAdd_Zusatzmodul_allgemein As Galnelio.Controls.ButtonLanguage
    Friend WithEvents btnRemove_Zusatzmodul_allgemein As Galnelio.Controls.ButtonLanguage
End Class
