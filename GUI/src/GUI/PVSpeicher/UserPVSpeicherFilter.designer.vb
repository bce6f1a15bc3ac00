Namespace GUI.PVSpeicher
Partial Class UserPVSpeicherFilter
    Inherits Galnelio.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserPVSpeicherFilter))
        Me.components = New System.ComponentModel.Container
        Me.cmsContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsbNew = New Galnelio.Controls.ButtonLanguage
        Me.tsbAdoptCatalogue = New Galnelio.Controls.ButtonLanguage
        Me.tsbOfferte = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbZFaktor = New System.Windows.Forms.ToolStripMenuItem
        Me.pnbTop = New System.Windows.Forms.Panel
        Me.cbxHersteller = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxSuchen = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxNurAusschreibungen = New Galnelio.Controls.CheckBoxLanguage
        Me.pnbHersteller = New System.Windows.Forms.Panel
        Me.cbxProduktionslandExport = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxL30AlternativeDefinition = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxGefilterteMediane = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxL0SubsidiarFilter = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxPrüfen = New Galnelio.Controls.CheckBoxLanguage
        Me.pnbSuchergebnisse = New System.Windows.Forms.Panel
        Me.cbxTest = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxUeMPercentage = New Galnelio.Controls.CheckBoxLanguage
        Me.pnbFavorit = New System.Windows.Forms.Panel
        Me.lblTitle = New Galnelio.Controls.LabelLanguage
        Me.pnbBottom = New System.Windows.Forms.Panel
        Me.tbcUebersicht = New System.Windows.Forms.TabControl
        Me.pnbSuchkriterienVorlage = New System.Windows.Forms.Panel
        Me.tbcFilter = New System.Windows.Forms.TabControl
        Me.pnlKonfiguration = New System.Windows.Forms.TabPage
        Me.btnKonfYliefVoll = New System.Windows.Forms.Button
        Me.btnHistorische_Kollektoren = New Galnelio.Controls.ButtonLanguage
        Me.cbxEinspeisevergütungMitNebenkosten = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxMultiuser = New Galnelio.Controls.CheckBoxLanguage
        Me.btnNeuigkeiten = New Galnelio.Controls.ButtonLanguage
        Me.btnAbstandshalter = New Galnelio.Controls.ButtonLanguage
        Me.cbxDeutschlandPlus = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxOffertVorschlag = New Galnelio.Controls.CheckBoxLanguage
        Me.btnCheckBox = New System.Windows.Forms.Button
        Me.cbxBOSStromOhneFörderung = New System.Windows.Forms.CheckBox
        Me.cbxSMAStromOhneFörderung = New System.Windows.Forms.CheckBox
        Me.cbxKlassifizierung = New System.Windows.Forms.CheckBox
        Me.txbPort = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.txbServername = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.cbxDirectAdd = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxL0L120AlternativeDefinition = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxEmpfaenger = New Galnelio.Controls.ComboBoxLanguage
        Me.cbxL30SubsidiarFilter = New Galnelio.Controls.CheckBoxLanguage
        Me.pnbBackground = New System.Windows.Forms.Panel
        Me.tbcUp = New System.Windows.Forms.TabControl
        Me.pnbAuswahl = New System.Windows.Forms.Panel
        Me.cbxAutostart = New System.Windows.Forms.CheckBox
        Me.btnSurvey = New Galnelio.Controls.ButtonLanguage
        Me.cbxAutosort = New System.Windows.Forms.CheckBox
        Me.btnFirstStepGuide = New Galnelio.Controls.ButtonLanguage
        Me.lblLanguage = New Galnelio.Controls.LabelLanguage
        Me.cbxSprache = New Galnelio.Controls.ComboBoxLanguage
        Me.btnVideo = New Galnelio.Controls.ButtonLanguage
        Me.btnBedienungsanleitung = New Galnelio.Controls.ButtonLanguage
        Me.btnScheinwerfer = New Galnelio.Controls.ButtonLanguage
        Me.btnInfos = New Galnelio.Controls.ButtonLanguage
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel
        Me.lblPeriod = New Galnelio.Controls.LabelLanguage
        Me.cbxPeriod = New Galnelio.Controls.ComboBoxLanguage
        Me.btnDefaultUnderstructure = New Galnelio.Controls.ButtonLanguage
        Me.btnDefaultProjectType = New Galnelio.Controls.ButtonLanguage
        Me.cbxYear = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.btnTitleChanger = New Galnelio.Controls.ButtonLanguage
        Me.btnAddUser = New Galnelio.Controls.ButtonLanguage
        Me.cbxWaehrung = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.cmsFavoritContextMenuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsFavoritContextMenuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelBottomCheckBoxes = New System.Windows.Forms.Panel
        Me.cbx12MonatsfaktorUseMomentaneProduktion = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxL0120Produktionsland = New Galnelio.Controls.CheckBoxLanguage
        Me.pnbSuchen = New System.Windows.Forms.Panel
        Me.cbxKundennummer = New Galnelio.Controls.CheckBoxLanguage
        Me.tbpFavoriten = New System.Windows.Forms.TabPage
        Me.tlpFavoritenVorlagen = New System.Windows.Forms.TableLayoutPanel
        Me.pnlShowTBL = New System.Windows.Forms.Panel
        Me.cbxTBLZoomLevel = New Galnelio.Controls.ComboBoxLanguage
        Me.lblZoomLevel = New Galnelio.Controls.LabelLanguage
        Me.pnlFavoritVorlagen = New System.Windows.Forms.Panel
        Me.pnlMainFavoritVorlagen = New System.Windows.Forms.ToolStrip
        Me.btnMainFavoritVorlagenNew = New System.Windows.Forms.ToolStripButton
        Me.btnMainFavoritVorlagenEdit = New System.Windows.Forms.ToolStripButton
        Me.lblFavoritVorlagen = New Galnelio.Controls.LabelLanguage
        Me.cmsGezeigtesContextMenuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsGezeigtesContextMenuVorlagen = New System.Windows.Forms.ToolStripMenuItem
        Me.tbpSuche = New System.Windows.Forms.TabPage
        Me.cbxZertifikat = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.cmsFavoritContextMenuSaveAsHTML = New System.Windows.Forms.ToolStripMenuItem
        Me.cbxEnergie = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.cbxStromverbrauch = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.btnTransfer = New Galnelio.Controls.ButtonLanguage
        Me.cbxLeistung = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.cbxL0L120Produktionsland = New Galnelio.Controls.CheckBoxLanguage
        Me.tbpSuchergebnisse = New System.Windows.Forms.TabPage
        Me.tlpSuchergebnisse = New System.Windows.Forms.TableLayoutPanel
        Me.pnlSuSection = New System.Windows.Forms.Panel
        Me.pnlSuPanel = New System.Windows.Forms.Panel
        Me.pnlSuMain = New System.Windows.Forms.ToolStrip
        Me.btnSuNew = New System.Windows.Forms.ToolStripButton
        Me.btnARTSave = New System.Windows.Forms.ToolStripButton
        Me.btnARTSaveAs = New System.Windows.Forms.ToolStripButton
        Me.btnKolHistorischNew = New System.Windows.Forms.ToolStripButton
        Me.btnV12Artikel = New System.Windows.Forms.ToolStripButton
        Me.btnOpen = New System.Windows.Forms.ToolStripButton
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.lsvSuchergebnisse = New Galnelio.Controls.ListView
        Me.cbxL0L120SubsidiarFilter = New Galnelio.Controls.CheckBoxLanguage
        Me.tbpFilter = New System.Windows.Forms.TabPage
        Me.pnbInstallationsart = New System.Windows.Forms.Panel
        Me.cbxL30NurPreiseAusschreibung = New System.Windows.Forms.CheckBox
        Me.cbxNurPreise = New System.Windows.Forms.CheckBox
        Me.cbxL30KundeVorhanden = New System.Windows.Forms.CheckBox
        Me.pnbProdukt = New System.Windows.Forms.Panel
        Me.pnbShownNumber = New System.Windows.Forms.Panel
        Me.scn6 = New Galnelio.Controls.Spinner
        Me.scn0 = New Galnelio.Controls.Spinner
        Me.cbxL0120Favorit = New System.Windows.Forms.CheckBox
        Me.rdbShownNumber = New Galnelio.Controls.RadioButtonLanguage
        Me.rdbShownL0120 = New Galnelio.Controls.RadioButtonLanguage
        Me.rdbShownL30 = New Galnelio.Controls.RadioButtonLanguage
        Me.pnbProduktionsland = New System.Windows.Forms.Panel
        Me.cbxL0120protProdland = New System.Windows.Forms.CheckBox
        Me.pnlSuchmodus = New System.Windows.Forms.Panel
        Me.pnlL30 = New System.Windows.Forms.Panel
        Me.cbx12MFP = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxL30Favorit = New Galnelio.Controls.CheckBoxLanguage
        Me.cbxL30Produktionsland = New Galnelio.Controls.CheckBoxLanguage
        Me.pnbMonat = New System.Windows.Forms.Panel
        Me.tbpWirtschaftlichkeit = New System.Windows.Forms.TabPage
        Me.tlpWirtschaftlichkeit = New System.Windows.Forms.TableLayoutPanel
        Me.pnbWirtschaftlichkeitCH = New System.Windows.Forms.Panel
        Me.cbxBundesstromverteuerung = New Galnelio.Controls.TextBoxDescValueUnitLanguage
        Me.cbxNetzbetreiber = New Galnelio.Controls.ComboBoxLanguage
        Me.lblNetzbetreiber = New Galnelio.Controls.LabelLanguage
        Me.lblÜbergabepunkt = New Galnelio.Controls.LabelLanguage
        Me.cbxÜbergabepunkt = New Galnelio.Controls.ComboBoxLanguage
        Me.pnbLeftFilter = New System.Windows.Forms.Panel
        Me.pnbLeft = New System.Windows.Forms.Panel
        Me.btnClear = New Galnelio.Controls.ButtonLanguage
        Me.cmsSuchenContextMenuSetzen = New System.Windows.Forms.ToolStripMenuItem
        Me.tbpEigene = New System.Windows.Forms.TabPage
        Me.pnbRight = New System.Windows.Forms.Panel
        Me.pnbMinMaxLimit = New System.Windows.Forms.Panel
        Me.rdbDefault = New Galnelio.Controls.RadioButtonLanguage
        Me.rdbMaxLimit = New Galnelio.Controls.RadioButtonLanguage
        Me.rdbMinLimit = New Galnelio.Controls.RadioButtonLanguage
        Me.pnbTypKlasse = New System.Windows.Forms.Panel
        Me.NbTypenklasse = New Galnelio.Controls.Spinner
        Me.cwcBackPicture = New Infragistics.Win.UltraWinChart.UltraChart
        Me.cmsInstallationsartContextMenuLimit = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsFavoritContextMenuShowTitleInformation = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsGezeigtesContextMenuFavorit = New System.Windows.Forms.ToolStripMenuItem
        Me.pnbBottom.SuspendLayout()
        Me.tbcUebersicht.SuspendLayout()
        Me.tbcFilter.SuspendLayout()
        Me.pnlKonfiguration.SuspendLayout()
        Me.pnbBackground.SuspendLayout()
        Me.pnbAuswahl.SuspendLayout()
        Me.tlpBottom.SuspendLayout()
        Me.pnbTop.SuspendLayout()
        Me.pnbHersteller.SuspendLayout()
        Me.pnbSuchergebnisse.SuspendLayout()
        Me.pnbFavorit.SuspendLayout()
        Me.tbpFavoriten.SuspendLayout()
        Me.tlpFavoritenVorlagen.SuspendLayout()
        Me.pnlShowTBL.SuspendLayout()
        Me.pnlFavoritVorlagen.SuspendLayout()
        Me.pnlMainFavoritVorlagen.SuspendLayout()
        Me.tbpSuche.SuspendLayout()
        Me.tbpSuchergebnisse.SuspendLayout()
        Me.tlpSuchergebnisse.SuspendLayout()
        Me.pnlSuSection.SuspendLayout()
        Me.pnlSuPanel.SuspendLayout()
        Me.pnlSuMain.SuspendLayout()
        Me.tbpFilter.SuspendLayout()
        Me.pnbInstallationsart.SuspendLayout()
        Me.pnbProdukt.SuspendLayout()
        Me.pnbShownNumber.SuspendLayout()
        Me.pnbProduktionsland.SuspendLayout()
        Me.pnlSuchmodus.SuspendLayout()
        Me.pnlL30.SuspendLayout()
        Me.pnbMonat.SuspendLayout()
        Me.tbpWirtschaftlichkeit.SuspendLayout()
        Me.tlpWirtschaftlichkeit.SuspendLayout()
        Me.pnbWirtschaftlichkeitCH.SuspendLayout()
        Me.pnbLeftFilter.SuspendLayout()
        Me.pnbLeft.SuspendLayout()
        Me.tbpEigene.SuspendLayout()
        Me.pnbRight.SuspendLayout()
        Me.pnbMinMaxLimit.SuspendLayout()
        Me.pnbTypKlasse.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsContext
        '
        Me.cmsContext.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmsContext.Size = New System.Drawing.Size(61, 4)
        '
        'tsbNew
        '
        Me.tsbNew.BackColor = System.Drawing.Color.Transparent
        Me.tsbNew.BackgroundImage = CType(resources.GetObject("tsbNew.BackgroundImage"), System.Drawing.Image)
        Me.tsbNew.FlatAppearance.BorderSize = 0
        Me.tsbNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tsbNew.Location = New System.Drawing.Point(71, 627)
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(199, 23)
        Me.tsbNew.TabIndex = 36
        Me.tsbNew.TextId = 228148
        '
        'tsbAdoptCatalogue
        '
        Me.tsbAdoptCatalogue.BackColor = System.Drawing.Color.Transparent
        Me.tsbAdoptCatalogue.BackgroundImage = CType(resources.GetObject("tsbAdoptCatalogue.BackgroundImage"), System.Drawing.Image)
        Me.tsbAdoptCatalogue.Enabled = False
        Me.tsbAdoptCatalogue.FlatAppearance.BorderSize = 0
        Me.tsbAdoptCatalogue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tsbAdoptCatalogue.Location = New System.Drawing.Point(199, 0)
        Me.tsbAdoptCatalogue.Name = "tsbAdoptCatalogue"
        Me.tsbAdoptCatalogue.Size = New System.Drawing.Size(193, 23)
        Me.tsbAdoptCatalogue.TabIndex = 37
        Me.tsbAdoptCatalogue.TextId = 228082
        '
        'tsbOfferte
        '
        Me.tsbOfferte.Name = "tsbOfferte"
        Me.tsbOfferte.Size = New System.Drawing.Size(61, 4)
        Me.tsbOfferte.Tag = "14"
        '
        'tsbZFaktor
        '
        Me.tsbZFaktor.Name = "tsbZFaktor"
        Me.tsbZFaktor.Size = New System.Drawing.Size(61, 4)
        Me.tsbZFaktor.Tag = "17"
        '
        'pnbTop
        '
        Me.pnbTop.Controls.Add(Me.cbxHersteller)
        Me.pnbTop.Controls.Add(Me.cbxSuchen)
        Me.pnbTop.Controls.Add(Me.cbxNurAusschreibungen)
        Me.pnbTop.Controls.Add(Me.pnbHersteller)
        Me.pnbTop.Controls.Add(Me.cbxL30AlternativeDefinition)
        Me.pnbTop.Controls.Add(Me.cbxGefilterteMediane)
        Me.pnbTop.Controls.Add(Me.cbxL0SubsidiarFilter)
        Me.pnbTop.Controls.Add(Me.cbxPrüfen)
        Me.pnbTop.Controls.Add(Me.pnbSuchergebnisse)
        Me.pnbTop.Controls.Add(Me.cbxTest)
        Me.pnbTop.Controls.Add(Me.cbxUeMPercentage)
        Me.pnbTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnbTop.Location = New System.Drawing.Point(0, 0)
        Me.pnbTop.Name = "pnbTop"
        Me.pnbTop.Size = New System.Drawing.Size(943, 55)
        Me.pnbTop.TabIndex = 34
        '
        'cbxHersteller
        '
        Me.cbxHersteller.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxHersteller.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxHersteller.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxHersteller.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxHersteller.Location = New System.Drawing.Point(0, 0)
        Me.cbxHersteller.Name = "cbxHersteller"
        Me.cbxHersteller.Size = New System.Drawing.Size(60, 23)
        Me.cbxHersteller.TabIndex = 2
        Me.cbxHersteller.TextId = 228524
        Me.cbxHersteller.UseVisualStyleBackColor = True
        '
        'cbxSuchen
        '
        Me.cbxSuchen.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxSuchen.Checked = True
        Me.cbxSuchen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxSuchen.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cbxSuchen.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxSuchen.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxSuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSuchen.Location = New System.Drawing.Point(708, 0)
        Me.cbxSuchen.Name = "cbxSuchen"
        Me.cbxSuchen.Size = New System.Drawing.Size(60, 23)
        Me.cbxSuchen.TabIndex = 12
        Me.cbxSuchen.TextId = 228578
        Me.cbxSuchen.UseVisualStyleBackColor = True
        '
        'cbxNurAusschreibungen
        '
        Me.cbxNurAusschreibungen.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxNurAusschreibungen.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxNurAusschreibungen.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxNurAusschreibungen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxNurAusschreibungen.Location = New System.Drawing.Point(348, 0)
        Me.cbxNurAusschreibungen.Name = "cbxNurAusschreibungen"
        Me.cbxNurAusschreibungen.Size = New System.Drawing.Size(160, 23)
        Me.cbxNurAusschreibungen.TabIndex = 7
        Me.cbxNurAusschreibungen.TextId = 228064
        Me.cbxNurAusschreibungen.UseVisualStyleBackColor = True
        '
        'pnbHersteller
        '
        Me.pnbHersteller.Controls.Add(Me.cbxProduktionslandExport)
        Me.pnbHersteller.Location = New System.Drawing.Point(0, 23)
        Me.pnbHersteller.Name = "pnbHersteller"
        Me.pnbHersteller.Size = New System.Drawing.Size(200, 23)
        Me.pnbHersteller.TabIndex = 0
        '
        'cbxProduktionslandExport
        '
        Me.cbxProduktionslandExport.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxProduktionslandExport.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxProduktionslandExport.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxProduktionslandExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxProduktionslandExport.Location = New System.Drawing.Point(0, 0)
        Me.cbxProduktionslandExport.Name = "cbxProduktionslandExport"
        Me.cbxProduktionslandExport.Size = New System.Drawing.Size(200, 23)
        Me.cbxProduktionslandExport.TabIndex = 0
        Me.cbxProduktionslandExport.TextId = 228032
        Me.cbxProduktionslandExport.UseVisualStyleBackColor = True
        '
        'cbxL30AlternativeDefinition
        '
        Me.cbxL30AlternativeDefinition.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL30AlternativeDefinition.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL30AlternativeDefinition.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL30AlternativeDefinition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL30AlternativeDefinition.Location = New System.Drawing.Point(689, 29)
        Me.cbxL30AlternativeDefinition.Name = "cbxL30AlternativeDefinition"
        Me.cbxL30AlternativeDefinition.Size = New System.Drawing.Size(239, 23)
        Me.cbxL30AlternativeDefinition.TabIndex = 19
        Me.cbxL30AlternativeDefinition.TextId = 228238
        Me.cbxL30AlternativeDefinition.UseVisualStyleBackColor = True
        Me.cbxL30AlternativeDefinition.Visible = False
        '
        'cbxGefilterteMediane
        '
        Me.cbxGefilterteMediane.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxGefilterteMediane.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxGefilterteMediane.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxGefilterteMediane.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxGefilterteMediane.Location = New System.Drawing.Point(689, 29)
        Me.cbxGefilterteMediane.Name = "cbxGefilterteMediane"
        Me.cbxGefilterteMediane.Size = New System.Drawing.Size(239, 23)
        Me.cbxGefilterteMediane.TabIndex = 18
        Me.cbxGefilterteMediane.TextId = 228066
        Me.cbxGefilterteMediane.UseVisualStyleBackColor = True
        Me.cbxGefilterteMediane.Visible = False
        '
        'cbxL0SubsidiarFilter
        '
        Me.cbxL0SubsidiarFilter.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL0SubsidiarFilter.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL0SubsidiarFilter.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL0SubsidiarFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL0SubsidiarFilter.Location = New System.Drawing.Point(689, 0)
        Me.cbxL0SubsidiarFilter.Name = "cbxL0SubsidiarFilter"
        Me.cbxL0SubsidiarFilter.Size = New System.Drawing.Size(239, 23)
        Me.cbxL0SubsidiarFilter.TabIndex = 16
        Me.cbxL0SubsidiarFilter.TextId = 228022
        Me.cbxL0SubsidiarFilter.UseVisualStyleBackColor = True
        Me.cbxL0SubsidiarFilter.Visible = False
        '
        'cbxPrüfen
        '
        Me.cbxPrüfen.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxPrüfen.Checked = True
        Me.cbxPrüfen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxPrüfen.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cbxPrüfen.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxPrüfen.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxPrüfen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxPrüfen.Location = New System.Drawing.Point(618, 0)
        Me.cbxPrüfen.Name = "cbxPrüfen"
        Me.cbxPrüfen.Size = New System.Drawing.Size(90, 23)
        Me.cbxPrüfen.TabIndex = 11
        Me.cbxPrüfen.TextId = 228566
        Me.cbxPrüfen.UseVisualStyleBackColor = True
        '
        'pnbSuchergebnisse
        '
        Me.pnbSuchergebnisse.Controls.Add(Me.pnbFavorit)
        Me.pnbSuchergebnisse.Location = New System.Drawing.Point(0, 23)
        Me.pnbSuchergebnisse.Name = "pnbSuchergebnisse"
        Me.pnbSuchergebnisse.Size = New System.Drawing.Size(488, 23)
        Me.pnbSuchergebnisse.TabIndex = 1
        '
        'cbxTest
        '
        Me.cbxTest.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxTest.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxTest.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxTest.ForeColor = System.Drawing.Color.DarkGray
        Me.cbxTest.Location = New System.Drawing.Point(649, 29)
        Me.cbxTest.Name = "cbxTest"
        Me.cbxTest.Size = New System.Drawing.Size(40, 23)
        Me.cbxTest.TabIndex = 17
        Me.cbxTest.TextId = 228024
        Me.cbxTest.UseVisualStyleBackColor = True
        Me.cbxTest.Visible = False
        '
        'cbxUeMPercentage
        '
        Me.cbxUeMPercentage.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxUeMPercentage.Checked = True
        Me.cbxUeMPercentage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxUeMPercentage.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cbxUeMPercentage.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxUeMPercentage.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxUeMPercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxUeMPercentage.Location = New System.Drawing.Point(789, 0)
        Me.cbxUeMPercentage.Name = "cbxUeMPercentage"
        Me.cbxUeMPercentage.Size = New System.Drawing.Size(50, 23)
        Me.cbxUeMPercentage.TabIndex = 15
        Me.cbxUeMPercentage.TextId = 228522
        Me.cbxUeMPercentage.UseVisualStyleBackColor = True
        Me.cbxUeMPercentage.Visible = False
        '
        'pnbFavorit
        '
        Me.pnbFavorit.Controls.Add(Me.lblTitle)
        Me.pnbFavorit.Location = New System.Drawing.Point(0, 0)
        Me.pnbFavorit.Name = "pnbFavorit"
        Me.pnbFavorit.Size = New System.Drawing.Size(200, 23)
        Me.pnbFavorit.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(200, 23)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.TextId = 227640
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnbBottom
        '
        Me.pnbBottom.BackColor = System.Drawing.Color.White
        Me.pnbBottom.Controls.Add(Me.tbcUebersicht)
        Me.pnbBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnbBottom.Location = New System.Drawing.Point(0, 55)
        Me.pnbBottom.Name = "pnbBottom"
        Me.pnbBottom.Padding = New System.Windows.Forms.Padding(3, 0, 1, 3)
        Me.pnbBottom.Size = New System.Drawing.Size(943, 634)
        Me.pnbBottom.TabIndex = 36
        '
        'tbcUebersicht
        '
        Me.tbcUebersicht.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbcUebersicht.Controls.Add(Me.tbpFavoriten)
        Me.tbcUebersicht.Controls.Add(Me.tbpSuche)
        Me.tbcUebersicht.Controls.Add(Me.tbpSuchergebnisse)
        Me.tbcUebersicht.Controls.Add(Me.tbpFilter)
        Me.tbcUebersicht.Controls.Add(Me.tbpWirtschaftlichkeit)
        Me.tbcUebersicht.Controls.Add(Me.tbpEigene)
        Me.tbcUebersicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcUebersicht.Location = New System.Drawing.Point(3, 0)
        Me.tbcUebersicht.Name = "tbcUebersicht"
        Me.tbcUebersicht.SelectedIndex = 0
        Me.tbcUebersicht.Size = New System.Drawing.Size(939, 631)
        Me.tbcUebersicht.TabIndex = 18
        '
        'pnbSuchkriterienVorlage
        '
        Me.pnbSuchkriterienVorlage.BackColor = System.Drawing.Color.White
        Me.pnbSuchkriterienVorlage.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnbSuchkriterienVorlage.Location = New System.Drawing.Point(0, 23)
        Me.pnbSuchkriterienVorlage.Name = "pnbSuchkriterienVorlage"
        Me.pnbSuchkriterienVorlage.Size = New System.Drawing.Size(373, 561)
        Me.pnbSuchkriterienVorlage.TabIndex = 17
        '
        'tbcFilter
        '
        Me.tbcFilter.Controls.Add(Me.pnlKonfiguration)
        Me.tbcFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbcFilter.Location = New System.Drawing.Point(0, 0)
        Me.tbcFilter.Name = "tbcFilter"
        Me.tbcFilter.SelectedIndex = 0
        Me.tbcFilter.Size = New System.Drawing.Size(939, 23)
        Me.tbcFilter.TabIndex = 20
        '
        'pnlKonfiguration
        '
        Me.pnlKonfiguration.Controls.Add(Me.btnKonfYliefVoll)
        Me.pnlKonfiguration.Controls.Add(Me.btnHistorische_Kollektoren)
        Me.pnlKonfiguration.Controls.Add(Me.cbxEinspeisevergütungMitNebenkosten)
        Me.pnlKonfiguration.Controls.Add(Me.cbxMultiuser)
        Me.pnlKonfiguration.Controls.Add(Me.btnNeuigkeiten)
        Me.pnlKonfiguration.Controls.Add(Me.btnAbstandshalter)
        Me.pnlKonfiguration.Controls.Add(Me.cbxDeutschlandPlus)
        Me.pnlKonfiguration.Controls.Add(Me.cbxOffertVorschlag)
        Me.pnlKonfiguration.Controls.Add(Me.btnCheckBox)
        Me.pnlKonfiguration.Controls.Add(Me.cbxBOSStromOhneFörderung)
        Me.pnlKonfiguration.Controls.Add(Me.cbxSMAStromOhneFörderung)
        Me.pnlKonfiguration.Controls.Add(Me.cbxKlassifizierung)
        Me.pnlKonfiguration.Controls.Add(Me.txbPort)
        Me.pnlKonfiguration.Controls.Add(Me.txbServername)
        Me.pnlKonfiguration.Controls.Add(Me.cbxDirectAdd)
        Me.pnlKonfiguration.Controls.Add(Me.cbxL0L120AlternativeDefinition)
        Me.pnlKonfiguration.Controls.Add(Me.cbxEmpfaenger)
        Me.pnlKonfiguration.Controls.Add(Me.cbxL30SubsidiarFilter)
        Me.pnlKonfiguration.Location = New System.Drawing.Point(4, 22)
        Me.pnlKonfiguration.Name = "pnlKonfiguration"
        Me.pnlKonfiguration.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlKonfiguration.Size = New System.Drawing.Size(931, 597)
        Me.pnlKonfiguration.TabIndex = 4
        Me.pnlKonfiguration.UseVisualStyleBackColor = True
        '
        'btnKonfYliefVoll
        '
        Me.btnKonfYliefVoll.Location = New System.Drawing.Point(220, 481)
        Me.btnKonfYliefVoll.Name = "btnKonfYliefVoll"
        Me.btnKonfYliefVoll.Size = New System.Drawing.Size(203, 23)
        Me.btnKonfYliefVoll.TabIndex = 16
        Me.btnKonfYliefVoll.Text = "MUSTER: alle Ylief 120+"
        Me.btnKonfYliefVoll.UseVisualStyleBackColor = True
        Me.btnKonfYliefVoll.Visible = False
        '
        'btnHistorische_Kollektoren
        '
        Me.btnHistorische_Kollektoren.Location = New System.Drawing.Point(220, 106)
        Me.btnHistorische_Kollektoren.Name = "btnHistorische_Kollektoren"
        Me.btnHistorische_Kollektoren.Size = New System.Drawing.Size(203, 23)
        Me.btnHistorische_Kollektoren.TabIndex = 15
        Me.btnHistorische_Kollektoren.TextId = 228420
        Me.btnHistorische_Kollektoren.UseVisualStyleBackColor = True
        '
        'cbxEinspeisevergütungMitNebenkosten
        '
        Me.cbxEinspeisevergütungMitNebenkosten.Location = New System.Drawing.Point(6, 433)
        Me.cbxEinspeisevergütungMitNebenkosten.Name = "cbxEinspeisevergütungMitNebenkosten"
        Me.cbxEinspeisevergütungMitNebenkosten.Size = New System.Drawing.Size(217, 23)
        Me.cbxEinspeisevergütungMitNebenkosten.TabIndex = 14
        Me.cbxEinspeisevergütungMitNebenkosten.TextId = 228374
        Me.cbxEinspeisevergütungMitNebenkosten.UseVisualStyleBackColor = True
        '
        'cbxMultiuser
        '
        Me.cbxMultiuser.Location = New System.Drawing.Point(6, 481)
        Me.cbxMultiuser.Name = "cbxMultiuser"
        Me.cbxMultiuser.Size = New System.Drawing.Size(187, 23)
        Me.cbxMultiuser.TabIndex = 13
        Me.cbxMultiuser.TextId = 228384
        Me.cbxMultiuser.UseVisualStyleBackColor = True
        '
        'btnNeuigkeiten
        '
        Me.btnNeuigkeiten.Location = New System.Drawing.Point(6, 52)
        Me.btnNeuigkeiten.Name = "btnNeuigkeiten"
        Me.btnNeuigkeiten.Size = New System.Drawing.Size(203, 23)
        Me.btnNeuigkeiten.TabIndex = 6
        Me.btnNeuigkeiten.TextId = 228342
        Me.btnNeuigkeiten.UseVisualStyleBackColor = True
        '
        'btnAbstandshalter
        '
        Me.btnAbstandshalter.Location = New System.Drawing.Point(6, 106)
        Me.btnAbstandshalter.Name = "btnAbstandshalter"
        Me.btnAbstandshalter.Size = New System.Drawing.Size(203, 23)
        Me.btnAbstandshalter.TabIndex = 8
        Me.btnAbstandshalter.TextId = 228394
        Me.btnAbstandshalter.UseVisualStyleBackColor = True
        '
        'cbxDeutschlandPlus
        '
        Me.cbxDeutschlandPlus.Location = New System.Drawing.Point(6, 409)
        Me.cbxDeutschlandPlus.Name = "cbxDeutschlandPlus"
        Me.cbxDeutschlandPlus.Size = New System.Drawing.Size(217, 23)
        Me.cbxDeutschlandPlus.TabIndex = 4
        Me.cbxDeutschlandPlus.TextId = 228406
        Me.cbxDeutschlandPlus.UseVisualStyleBackColor = True
        '
        'cbxOffertVorschlag
        '
        Me.cbxOffertVorschlag.Location = New System.Drawing.Point(6, 79)
        Me.cbxOffertVorschlag.Name = "cbxOffertVorschlag"
        Me.cbxOffertVorschlag.Size = New System.Drawing.Size(177, 23)
        Me.cbxOffertVorschlag.TabIndex = 7
        Me.cbxOffertVorschlag.TextId = 228398
        Me.cbxOffertVorschlag.UseVisualStyleBackColor = True
        '
        'btnCheckBox
        '
        Me.btnCheckBox.Location = New System.Drawing.Point(220, 25)
        Me.btnCheckBox.Name = "btnCheckBox"
        Me.btnCheckBox.Size = New System.Drawing.Size(203, 23)
        Me.btnCheckBox.TabIndex = 12
        Me.btnCheckBox.UseVisualStyleBackColor = True
        '
        'cbxBOSStromOhneFörderung
        '
        Me.cbxBOSStromOhneFörderung.Location = New System.Drawing.Point(3, 313)
        Me.cbxBOSStromOhneFörderung.Name = "cbxBOSStromOhneFörderung"
        Me.cbxBOSStromOhneFörderung.Size = New System.Drawing.Size(238, 30)
        Me.cbxBOSStromOhneFörderung.TabIndex = 5
        Me.cbxBOSStromOhneFörderung.Text = "BOS Strom ohne Förderung"
        Me.cbxBOSStromOhneFörderung.UseVisualStyleBackColor = True
        '
        'cbxSMAStromOhneFörderung
        '
        Me.cbxSMAStromOhneFörderung.Location = New System.Drawing.Point(3, 269)
        Me.cbxSMAStromOhneFörderung.Name = "cbxSMAStromOhneFörderung"
        Me.cbxSMAStromOhneFörderung.Size = New System.Drawing.Size(155, 38)
        Me.cbxSMAStromOhneFörderung.TabIndex = 4
        Me.cbxSMAStromOhneFörderung.Text = "SMA Strom ohne Förderung"
        Me.cbxSMAStromOhneFörderung.UseVisualStyleBackColor = True
        '
        'cbxKlassifizierung
        '
        Me.cbxKlassifizierung.Location = New System.Drawing.Point(3, 241)
        Me.cbxKlassifizierung.Name = "cbxKlassifizierung"
        Me.cbxKlassifizierung.Size = New System.Drawing.Size(203, 23)
        Me.cbxKlassifizierung.TabIndex = 3
        Me.cbxKlassifizierung.Text = "PowerOne Klassifizierung ohne D+"
        Me.cbxKlassifizierung.UseVisualStyleBackColor = True
        '
        'txbPort
        '
        Me.txbPort.AllowEmpty = True
        Me.txbPort.AllowMinus = False
        Me.txbPort.Location = New System.Drawing.Point(361, 167)
        Me.txbPort.Mask = Galnelio.Globals.Enums.Maske.NichtDefiniert
        Me.txbPort.Name = "txbPort"
        Me.txbPort.Size = New System.Drawing.Size(410, 33)
        Me.txbPort.TabIndex = 1
        Me.txbPort.TextId = 12960
        '
        'txbServername
        '
        Me.txbServername.AllowEmpty = True
        Me.txbServername.AllowMinus = False
        Me.txbServername.Location = New System.Drawing.Point(361, 133)
        Me.txbServername.Mask = Galnelio.Globals.Enums.Maske.NichtDefiniert
        Me.txbServername.Name = "txbServername"
        Me.txbServername.Size = New System.Drawing.Size(410, 33)
        Me.txbServername.TabIndex = 1
        Me.txbServername.TextId = 12959
        '
        'cbxDirectAdd
        '
        Me.cbxDirectAdd.Location = New System.Drawing.Point(6, 25)
        Me.cbxDirectAdd.Name = "cbxDirectAdd"
        Me.cbxDirectAdd.Size = New System.Drawing.Size(132, 23)
        Me.cbxDirectAdd.TabIndex = 5
        Me.cbxDirectAdd.TextId = 228334
        Me.cbxDirectAdd.UseVisualStyleBackColor = True
        '
        'cbxL0L120AlternativeDefinition
        '
        Me.cbxL0L120AlternativeDefinition.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL0L120AlternativeDefinition.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL0L120AlternativeDefinition.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL0L120AlternativeDefinition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL0L120AlternativeDefinition.Location = New System.Drawing.Point(547, 441)
        Me.cbxL0L120AlternativeDefinition.Name = "cbxL0L120AlternativeDefinition"
        Me.cbxL0L120AlternativeDefinition.Size = New System.Drawing.Size(196, 23)
        Me.cbxL0L120AlternativeDefinition.TabIndex = 17
        Me.cbxL0L120AlternativeDefinition.TextId = 228238
        Me.cbxL0L120AlternativeDefinition.UseVisualStyleBackColor = True
        Me.cbxL0L120AlternativeDefinition.Visible = False
        '
        'cbxEmpfaenger
        '
        Me.cbxEmpfaenger.Location = New System.Drawing.Point(361, 105)
        Me.cbxEmpfaenger.Name = "cbxEmpfaenger"
        Me.cbxEmpfaenger.Size = New System.Drawing.Size(410, 25)
        Me.cbxEmpfaenger.TabIndex = 0
        '
        'cbxL30SubsidiarFilter
        '
        Me.cbxL30SubsidiarFilter.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL30SubsidiarFilter.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL30SubsidiarFilter.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL30SubsidiarFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL30SubsidiarFilter.Location = New System.Drawing.Point(594, 470)
        Me.cbxL30SubsidiarFilter.Name = "cbxL30SubsidiarFilter"
        Me.cbxL30SubsidiarFilter.Size = New System.Drawing.Size(200, 23)
        Me.cbxL30SubsidiarFilter.TabIndex = 21
        Me.cbxL30SubsidiarFilter.TextId = 228012
        Me.cbxL30SubsidiarFilter.UseVisualStyleBackColor = True
        Me.cbxL30SubsidiarFilter.Visible = False
        '
        'pnbBackground
        '
        Me.pnbBackground.BackColor = System.Drawing.Color.White
        Me.pnbBackground.Controls.Add(Me.tbcUp)
        Me.pnbBackground.Controls.Add(Me.pnbSuchkriterienVorlage)
        Me.pnbBackground.Controls.Add(Me.pnbBottom)
        Me.pnbBackground.Controls.Add(Me.pnbTop)
        Me.pnbBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnbBackground.Location = New System.Drawing.Point(0, 0)
        Me.pnbBackground.Name = "pnbBackground"
        Me.pnbBackground.Size = New System.Drawing.Size(943, 689)
        Me.pnbBackground.TabIndex = 0
        '
        'tbcUp
        '
        Me.tbcUp.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbcUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbcUp.Location = New System.Drawing.Point(0, 20)
        Me.tbcUp.Name = "tbcUp"
        Me.tbcUp.SelectedIndex = 0
        Me.tbcUp.Size = New System.Drawing.Size(943, 3)
        Me.tbcUp.TabIndex = 18
        '
        'pnbAuswahl
        '
        Me.pnbAuswahl.BackColor = System.Drawing.Color.White
        Me.pnbAuswahl.Controls.Add(Me.cbxAutostart)
        Me.pnbAuswahl.Controls.Add(Me.btnSurvey)
        Me.pnbAuswahl.Controls.Add(Me.cbxAutosort)
        Me.pnbAuswahl.Controls.Add(Me.btnFirstStepGuide)
        Me.pnbAuswahl.Controls.Add(Me.lblLanguage)
        Me.pnbAuswahl.Controls.Add(Me.cbxSprache)
        Me.pnbAuswahl.Controls.Add(Me.btnVideo)
        Me.pnbAuswahl.Controls.Add(Me.btnBedienungsanleitung)
        Me.pnbAuswahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnbAuswahl.Location = New System.Drawing.Point(0, 0)
        Me.pnbAuswahl.Name = "pnbAuswahl"
        Me.pnbAuswahl.Padding = New System.Windows.Forms.Padding(0, 170, 0, 0)
        Me.pnbAuswahl.Size = New System.Drawing.Size(25, 651)
        Me.pnbAuswahl.TabIndex = 18
        '
        'cbxAutostart
        '
        Me.cbxAutostart.Location = New System.Drawing.Point(3, 0)
        Me.cbxAutostart.Name = "cbxAutostart"
        Me.cbxAutostart.Size = New System.Drawing.Size(20, 14)
        Me.cbxAutostart.TabIndex = 8
        '
        'btnSurvey
        '
        Me.btnSurvey.Location = New System.Drawing.Point(1, 76)
        Me.btnSurvey.Name = "btnSurvey"
        Me.btnSurvey.Size = New System.Drawing.Size(245, 24)
        Me.btnSurvey.TabIndex = 7
        Me.btnSurvey.UseVisualStyleBackColor = True
        '
        'cbxAutosort
        '
        Me.cbxAutosort.Location = New System.Drawing.Point(3, 19)
        Me.cbxAutosort.Name = "cbxAutosort"
        Me.cbxAutosort.Size = New System.Drawing.Size(16, 14)
        Me.cbxAutosort.TabIndex = 2
        '
        'btnFirstStepGuide
        '
        Me.btnFirstStepGuide.Location = New System.Drawing.Point(1, 34)
        Me.btnFirstStepGuide.Name = "btnFirstStepGuide"
        Me.btnFirstStepGuide.Size = New System.Drawing.Size(245, 23)
        Me.btnFirstStepGuide.TabIndex = 6
        Me.btnFirstStepGuide.UseVisualStyleBackColor = True
        '
        'lblLanguage
        '
        Me.lblLanguage.Location = New System.Drawing.Point(0, 0)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(100, 23)
        Me.lblLanguage.TabIndex = 0
        '
        'cbxSprache
        '
        Me.cbxSprache.Location = New System.Drawing.Point(0, 17)
        Me.cbxSprache.Name = "cbxSprache"
        Me.cbxSprache.Size = New System.Drawing.Size(189, 21)
        Me.cbxSprache.TabIndex = 1
        '
        'btnVideo
        '
        Me.btnVideo.Location = New System.Drawing.Point(1, 118)
        Me.btnVideo.Name = "btnVideo"
        Me.btnVideo.Size = New System.Drawing.Size(245, 23)
        Me.btnVideo.TabIndex = 5
        Me.btnVideo.UseVisualStyleBackColor = True
        '
        'btnBedienungsanleitung
        '
        Me.btnBedienungsanleitung.Location = New System.Drawing.Point(1, 466)
        Me.btnBedienungsanleitung.Name = "btnBedienungsanleitung"
        Me.btnBedienungsanleitung.Size = New System.Drawing.Size(245, 28)
        Me.btnBedienungsanleitung.TabIndex = 4
        Me.btnBedienungsanleitung.UseVisualStyleBackColor = True
        '
        'btnScheinwerfer
        '
        Me.btnScheinwerfer.Location = New System.Drawing.Point(1, 488)
        Me.btnScheinwerfer.Name = "btnScheinwerfer"
        Me.btnScheinwerfer.Size = New System.Drawing.Size(245, 23)
        Me.btnScheinwerfer.TabIndex = 4
        Me.btnScheinwerfer.UseVisualStyleBackColor = True
        '
        'btnInfos
        '
        Me.btnInfos.Location = New System.Drawing.Point(1, 512)
        Me.btnInfos.Name = "btnInfos"
        Me.btnInfos.Size = New System.Drawing.Size(245, 23)
        Me.btnInfos.TabIndex = 4
        Me.btnInfos.UseVisualStyleBackColor = True
        '
        'tlpBottom
        '
        Me.tlpBottom.ColumnCount = 4
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.tlpBottom.Controls.Add(Me.lblPeriod, 0, 0)
        Me.tlpBottom.Controls.Add(Me.cbxPeriod, 1, 0)
        Me.tlpBottom.Controls.Add(Me.btnDefaultUnderstructure, 0, 1)
        Me.tlpBottom.Controls.Add(Me.btnDefaultProjectType, 0, 2)
        Me.tlpBottom.Controls.Add(Me.cbxYear, 0, 3)
        Me.tlpBottom.Controls.Add(Me.btnTitleChanger, 0, 4)
        Me.tlpBottom.Controls.Add(Me.btnAddUser, 0, 5)
        Me.tlpBottom.Controls.Add(Me.cbxWaehrung, 0, 6)
        Me.tlpBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpBottom.Location = New System.Drawing.Point(0, 0)
        Me.tlpBottom.Name = "tlpBottom"
        Me.tlpBottom.RowCount = 7
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpBottom.Size = New System.Drawing.Size(249, 226)
        Me.tlpBottom.TabIndex = 0
        '
        'lblPeriod
        '
        Me.lblPeriod.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblPeriod.Location = New System.Drawing.Point(0, 0)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(121, 30)
        Me.lblPeriod.TabIndex = 0
        Me.lblPeriod.TextId = 227350
        Me.lblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxPeriod
        '
        Me.tlpBottom.SetColumnSpan(Me.cbxPeriod, 2)
        Me.cbxPeriod.Location = New System.Drawing.Point(131, 3)
        Me.cbxPeriod.Name = "cbxPeriod"
        Me.cbxPeriod.Size = New System.Drawing.Size(124, 24)
        Me.cbxPeriod.TabIndex = 1
        '
        'btnDefaultUnderstructure
        '
        Me.tlpBottom.SetColumnSpan(Me.btnDefaultUnderstructure, 4)
        Me.btnDefaultUnderstructure.Location = New System.Drawing.Point(0, 30)
        Me.btnDefaultUnderstructure.Name = "btnDefaultUnderstructure"
        Me.btnDefaultUnderstructure.Size = New System.Drawing.Size(249, 30)
        Me.btnDefaultUnderstructure.TabIndex = 2
        Me.btnDefaultUnderstructure.TextId = 227340
        Me.btnDefaultUnderstructure.UseVisualStyleBackColor = True
        '
        'btnDefaultProjectType
        '
        Me.tlpBottom.SetColumnSpan(Me.btnDefaultProjectType, 4)
        Me.btnDefaultProjectType.Location = New System.Drawing.Point(0, 60)
        Me.btnDefaultProjectType.Name = "btnDefaultProjectType"
        Me.btnDefaultProjectType.Size = New System.Drawing.Size(249, 30)
        Me.btnDefaultProjectType.TabIndex = 4
        Me.btnDefaultProjectType.TextId = 227341
        Me.btnDefaultProjectType.UseVisualStyleBackColor = True
        '
        'cbxYear
        '
        Me.tlpBottom.SetColumnSpan(Me.cbxYear, 4)
        Me.cbxYear.Location = New System.Drawing.Point(0, 90)
        Me.cbxYear.Name = "cbxYear"
        Me.cbxYear.Size = New System.Drawing.Size(249, 33)
        Me.cbxYear.TabIndex = 5
        Me.cbxYear.TextId = 5275
        '
        'btnTitleChanger
        '
        Me.tlpBottom.SetColumnSpan(Me.btnTitleChanger, 4)
        Me.btnTitleChanger.Location = New System.Drawing.Point(0, 123)
        Me.btnTitleChanger.Name = "btnTitleChanger"
        Me.btnTitleChanger.Size = New System.Drawing.Size(249, 23)
        Me.btnTitleChanger.TabIndex = 6
        Me.btnTitleChanger.TextId = 228082
        Me.btnTitleChanger.UseVisualStyleBackColor = True
        '
        'btnAddUser
        '
        Me.tlpBottom.SetColumnSpan(Me.btnAddUser, 4)
        Me.btnAddUser.Location = New System.Drawing.Point(0, 146)
        Me.btnAddUser.Name = "btnAddUser"
        Me.btnAddUser.Size = New System.Drawing.Size(249, 23)
        Me.btnAddUser.TabIndex = 7
        Me.btnAddUser.TextId = 228084
        Me.btnAddUser.UseVisualStyleBackColor = True
        '
        'cbxWaehrung
        '
        Me.tlpBottom.SetColumnSpan(Me.cbxWaehrung, 4)
        Me.cbxWaehrung.Location = New System.Drawing.Point(0, 169)
        Me.cbxWaehrung.Name = "cbxWaehrung"
        Me.cbxWaehrung.Size = New System.Drawing.Size(255, 33)
        Me.cbxWaehrung.TabIndex = 3
        Me.cbxWaehrung.TextId = 14482
        '
        'cmsFavoritContextMenuSave
        '
        Me.cmsFavoritContextMenuSave.Name = "cmsFavoritContextMenuSave"
        Me.cmsFavoritContextMenuSave.Size = New System.Drawing.Size(61, 4)
        Me.cmsFavoritContextMenuSave.Tag = "20"
        '
        'cmsFavoritContextMenuSaveAs
        '
        Me.cmsFavoritContextMenuSaveAs.Name = "cmsFavoritContextMenuSaveAs"
        Me.cmsFavoritContextMenuSaveAs.Size = New System.Drawing.Size(61, 4)
        Me.cmsFavoritContextMenuSaveAs.Tag = "22"
        '
        'PanelBottomCheckBoxes
        '
        Me.PanelBottomCheckBoxes.Location = New System.Drawing.Point(0, 0)
        Me.PanelBottomCheckBoxes.Name = "PanelBottomCheckBoxes"
        Me.PanelBottomCheckBoxes.Size = New System.Drawing.Size(250, 170)
        Me.PanelBottomCheckBoxes.TabIndex = 0
        '
        'cbx12MonatsfaktorUseMomentaneProduktion
        '
        Me.cbx12MonatsfaktorUseMomentaneProduktion.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbx12MonatsfaktorUseMomentaneProduktion.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbx12MonatsfaktorUseMomentaneProduktion.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbx12MonatsfaktorUseMomentaneProduktion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbx12MonatsfaktorUseMomentaneProduktion.Location = New System.Drawing.Point(553, 463)
        Me.cbx12MonatsfaktorUseMomentaneProduktion.Name = "cbx12MonatsfaktorUseMomentaneProduktion"
        Me.cbx12MonatsfaktorUseMomentaneProduktion.Size = New System.Drawing.Size(226, 23)
        Me.cbx12MonatsfaktorUseMomentaneProduktion.TabIndex = 17
        Me.cbx12MonatsfaktorUseMomentaneProduktion.TextId = 113974
        Me.cbx12MonatsfaktorUseMomentaneProduktion.UseVisualStyleBackColor = True
        Me.cbx12MonatsfaktorUseMomentaneProduktion.Visible = False
        '
        'cbxL0120Produktionsland
        '
        Me.cbxL0120Produktionsland.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL0120Produktionsland.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL0120Produktionsland.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL0120Produktionsland.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL0120Produktionsland.Location = New System.Drawing.Point(454, 492)
        Me.cbxL0120Produktionsland.Name = "cbxL0120Produktionsland"
        Me.cbxL0120Produktionsland.Size = New System.Drawing.Size(320, 23)
        Me.cbxL0120Produktionsland.TabIndex = 18
        Me.cbxL0120Produktionsland.TextId = 228522
        Me.cbxL0120Produktionsland.UseVisualStyleBackColor = True
        Me.cbxL0120Produktionsland.Visible = False
        '
        'pnbSuchen
        '
        Me.pnbSuchen.Location = New System.Drawing.Point(0, 0)
        Me.pnbSuchen.Name = "pnbSuchen"
        Me.pnbSuchen.Size = New System.Drawing.Size(200, 23)
        Me.pnbSuchen.TabIndex = 0
        '
        'cbxKundennummer
        '
        Me.cbxKundennummer.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxKundennummer.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxKundennummer.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxKundennummer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxKundennummer.ForeColor = System.Drawing.Color.DarkGray
        Me.cbxKundennummer.Location = New System.Drawing.Point(594, 493)
        Me.cbxKundennummer.Name = "cbxKundennummer"
        Me.cbxKundennummer.Size = New System.Drawing.Size(200, 23)
        Me.cbxKundennummer.TabIndex = 20
        Me.cbxKundennummer.TextId = 228374
        Me.cbxKundennummer.UseVisualStyleBackColor = True
        Me.cbxKundennummer.Visible = False
        '
        'tbpFavoriten
        '
        Me.tbpFavoriten.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tbpFavoriten.Controls.Add(Me.tlpFavoritenVorlagen)
        Me.tbpFavoriten.Location = New System.Drawing.Point(4, 22)
        Me.tbpFavoriten.Name = "tbpFavoriten"
        Me.tbpFavoriten.Padding = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.tbpFavoriten.Size = New System.Drawing.Size(931, 605)
        Me.tbpFavoriten.TabIndex = 0
        Me.tbpFavoriten.Text = "tbpFavoriten"
        Me.tbpFavoriten.UseVisualStyleBackColor = True
        '
        'tlpFavoritenVorlagen
        '
        Me.tlpFavoritenVorlagen.ColumnCount = 2
        Me.tlpFavoritenVorlagen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.tlpFavoritenVorlagen.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 373.0!))
        Me.tlpFavoritenVorlagen.Controls.Add(Me.pnlFavoritVorlagen, 1, 0)
        Me.tlpFavoritenVorlagen.Controls.Add(Me.pnlShowTBL, 0, 1)
        Me.tlpFavoritenVorlagen.Controls.Add(Me.cbxPeriod, 0, 0)
        Me.tlpFavoritenVorlagen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFavoritenVorlagen.Location = New System.Drawing.Point(0, 3)
        Me.tlpFavoritenVorlagen.Name = "tlpFavoritenVorlagen"
        Me.tlpFavoritenVorlagen.RowCount = 2
        Me.tlpFavoritenVorlagen.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpFavoritenVorlagen.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.tlpFavoritenVorlagen.Size = New System.Drawing.Size(928, 599)
        Me.tlpFavoritenVorlagen.TabIndex = 21
        '
        'pnlShowTBL
        '
        Me.tlpFavoritenVorlagen.SetColumnSpan(Me.pnlShowTBL, 2)
        Me.pnlShowTBL.Controls.Add(Me.cbxTBLZoomLevel)
        Me.pnlShowTBL.Controls.Add(Me.lblZoomLevel)
        Me.pnlShowTBL.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlShowTBL.Location = New System.Drawing.Point(0, 509)
        Me.pnlShowTBL.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlShowTBL.Name = "pnlShowTBL"
        Me.pnlShowTBL.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlShowTBL.Size = New System.Drawing.Size(928, 90)
        Me.pnlShowTBL.TabIndex = 0
        '
        'cbxTBLZoomLevel
        '
        Me.cbxTBLZoomLevel.Location = New System.Drawing.Point(6, 60)
        Me.cbxTBLZoomLevel.Name = "cbxTBLZoomLevel"
        Me.cbxTBLZoomLevel.Size = New System.Drawing.Size(198, 24)
        Me.cbxTBLZoomLevel.TabIndex = 22
        '
        'lblZoomLevel
        '
        Me.lblZoomLevel.Location = New System.Drawing.Point(3, 34)
        Me.lblZoomLevel.Name = "lblZoomLevel"
        Me.lblZoomLevel.Size = New System.Drawing.Size(100, 23)
        Me.lblZoomLevel.TabIndex = 23
        Me.lblZoomLevel.TextId = 228498
        '
        'pnlFavoritVorlagen
        '
        Me.pnlFavoritVorlagen.Controls.Add(Me.pnlMainFavoritVorlagen)
        Me.pnlFavoritVorlagen.Controls.Add(Me.lblFavoritVorlagen)
        Me.pnlFavoritVorlagen.Location = New System.Drawing.Point(555, 0)
        Me.pnlFavoritVorlagen.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlFavoritVorlagen.Name = "pnlFavoritVorlagen"
        Me.tlpFavoritenVorlagen.SetRowSpan(Me.pnlFavoritVorlagen, 2)
        Me.pnlFavoritVorlagen.Size = New System.Drawing.Size(373, 599)
        Me.pnlFavoritVorlagen.TabIndex = 1
        '
        'pnlMainFavoritVorlagen
        '
        Me.pnlMainFavoritVorlagen.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMainFavoritVorlagen.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.pnlMainFavoritVorlagen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMainFavoritVorlagenNew, Me.btnMainFavoritVorlagenEdit})
        Me.pnlMainFavoritVorlagen.Location = New System.Drawing.Point(0, 23)
        Me.pnlMainFavoritVorlagen.Name = "pnlMainFavoritVorlagen"
        Me.pnlMainFavoritVorlagen.Size = New System.Drawing.Size(371, 25)
        Me.pnlMainFavoritVorlagen.TabIndex = 0
        '
        'btnMainFavoritVorlagenNew
        '
        Me.btnMainFavoritVorlagenNew.Image = CType(resources.GetObject("btnMainFavoritVorlagenNew.Image"), System.Drawing.Image)
        Me.btnMainFavoritVorlagenNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMainFavoritVorlagenNew.Name = "btnMainFavoritVorlagenNew"
        Me.btnMainFavoritVorlagenNew.Size = New System.Drawing.Size(23, 22)
        Me.btnMainFavoritVorlagenNew.Tag = "0"
        '
        'btnMainFavoritVorlagenEdit
        '
        Me.btnMainFavoritVorlagenEdit.Image = CType(resources.GetObject("btnMainFavoritVorlagenEdit.Image"), System.Drawing.Image)
        Me.btnMainFavoritVorlagenEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMainFavoritVorlagenEdit.Name = "btnMainFavoritVorlagenEdit"
        Me.btnMainFavoritVorlagenEdit.Size = New System.Drawing.Size(23, 22)
        Me.btnMainFavoritVorlagenEdit.Tag = "0"
        '
        'lblFavoritVorlagen
        '
        Me.lblFavoritVorlagen.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFavoritVorlagen.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFavoritVorlagen.Location = New System.Drawing.Point(0, 0)
        Me.lblFavoritVorlagen.Name = "lblFavoritVorlagen"
        Me.lblFavoritVorlagen.Size = New System.Drawing.Size(371, 23)
        Me.lblFavoritVorlagen.TabIndex = 1
        Me.lblFavoritVorlagen.TextId = 228690
        Me.lblFavoritVorlagen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmsGezeigtesContextMenuDelete
        '
        Me.cmsGezeigtesContextMenuDelete.Name = "cmsGezeigtesContextMenuDelete"
        Me.cmsGezeigtesContextMenuDelete.Size = New System.Drawing.Size(61, 4)
        Me.cmsGezeigtesContextMenuDelete.Tag = "18"
        '
        'cmsGezeigtesContextMenuVorlagen
        '
        Me.cmsGezeigtesContextMenuVorlagen.Name = "cmsGezeigtesContextMenuVorlagen"
        Me.cmsGezeigtesContextMenuVorlagen.Size = New System.Drawing.Size(61, 4)
        Me.cmsGezeigtesContextMenuVorlagen.Tag = "0"
        '
        'tbpSuche
        '
        Me.tbpSuche.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tbpSuche.Controls.Add(Me.cbxZertifikat)
        Me.tbpSuche.Controls.Add(Me.cbxEnergie)
        Me.tbpSuche.Controls.Add(Me.cbxStromverbrauch)
        Me.tbpSuche.Controls.Add(Me.btnTransfer)
        Me.tbpSuche.Controls.Add(Me.cbxLeistung)
        Me.tbpSuche.Location = New System.Drawing.Point(4, 22)
        Me.tbpSuche.Name = "tbpSuche"
        Me.tbpSuche.Padding = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.tbpSuche.Size = New System.Drawing.Size(931, 605)
        Me.tbpSuche.TabIndex = 3
        Me.tbpSuche.Text = "tbpSuche"
        Me.tbpSuche.UseVisualStyleBackColor = True
        '
        'cbxZertifikat
        '
        Me.cbxZertifikat.AllowEmpty = True
        Me.cbxZertifikat.AllowMinus = False
        Me.cbxZertifikat.Location = New System.Drawing.Point(362, 141)
        Me.cbxZertifikat.Mask = Galnelio.Globals.Enums.Maske.NichtDefiniert
        Me.cbxZertifikat.Name = "cbxZertifikat"
        Me.cbxZertifikat.Size = New System.Drawing.Size(366, 33)
        Me.cbxZertifikat.TabIndex = 4
        Me.cbxZertifikat.TextId = 228406
        '
        'cmsFavoritContextMenuSaveAsHTML
        '
        Me.cmsFavoritContextMenuSaveAsHTML.Name = "cmsFavoritContextMenuSaveAsHTML"
        Me.cmsFavoritContextMenuSaveAsHTML.Size = New System.Drawing.Size(61, 4)
        Me.cmsFavoritContextMenuSaveAsHTML.Tag = "21"
        '
        'cbxEnergie
        '
        Me.cbxEnergie.AllowEmpty = True
        Me.cbxEnergie.AllowMinus = False
        Me.cbxEnergie.Location = New System.Drawing.Point(362, 106)
        Me.cbxEnergie.Mask = Galnelio.Globals.Enums.Maske.NichtDefiniert
        Me.cbxEnergie.Name = "cbxEnergie"
        Me.cbxEnergie.Size = New System.Drawing.Size(366, 33)
        Me.cbxEnergie.TabIndex = 3
        Me.cbxEnergie.TextId = 14940
        '
        'cbxStromverbrauch
        '
        Me.cbxStromverbrauch.AllowEmpty = True
        Me.cbxStromverbrauch.AllowMinus = False
        Me.cbxStromverbrauch.Location = New System.Drawing.Point(362, 71)
        Me.cbxStromverbrauch.Mask = Galnelio.Globals.Enums.Maske.NichtDefiniert
        Me.cbxStromverbrauch.Name = "cbxStromverbrauch"
        Me.cbxStromverbrauch.Size = New System.Drawing.Size(366, 33)
        Me.cbxStromverbrauch.TabIndex = 2
        Me.cbxStromverbrauch.TextId = 59602
        '
        'btnTransfer
        '
        Me.btnTransfer.Location = New System.Drawing.Point(362, 185)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(140, 23)
        Me.btnTransfer.TabIndex = 0
        Me.btnTransfer.TextId = 228582
        Me.btnTransfer.UseVisualStyleBackColor = True
        '
        'cbxLeistung
        '
        Me.cbxLeistung.AllowEmpty = True
        Me.cbxLeistung.AllowMinus = False
        Me.cbxLeistung.Location = New System.Drawing.Point(362, 35)
        Me.cbxLeistung.Mask = Galnelio.Globals.Enums.Maske.NichtDefiniert
        Me.cbxLeistung.Name = "cbxLeistung"
        Me.cbxLeistung.Size = New System.Drawing.Size(366, 33)
        Me.cbxLeistung.TabIndex = 1
        Me.cbxLeistung.TextId = 89308
        '
        'cbxL0L120Produktionsland
        '
        Me.cbxL0L120Produktionsland.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL0L120Produktionsland.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL0L120Produktionsland.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL0L120Produktionsland.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL0L120Produktionsland.Location = New System.Drawing.Point(554, 463)
        Me.cbxL0L120Produktionsland.Name = "cbxL0L120Produktionsland"
        Me.cbxL0L120Produktionsland.Size = New System.Drawing.Size(320, 23)
        Me.cbxL0L120Produktionsland.TabIndex = 20
        Me.cbxL0L120Produktionsland.TextId = 228522
        Me.cbxL0L120Produktionsland.UseVisualStyleBackColor = True
        Me.cbxL0L120Produktionsland.Visible = False
        '
        'tbpSuchergebnisse
        '
        Me.tbpSuchergebnisse.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tbpSuchergebnisse.Controls.Add(Me.tlpSuchergebnisse)
        Me.tbpSuchergebnisse.Controls.Add(Me.lsvSuchergebnisse)
        Me.tbpSuchergebnisse.Location = New System.Drawing.Point(4, 22)
        Me.tbpSuchergebnisse.Name = "tbpSuchergebnisse"
        Me.tbpSuchergebnisse.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.tbpSuchergebnisse.Size = New System.Drawing.Size(931, 605)
        Me.tbpSuchergebnisse.TabIndex = 2
        Me.tbpSuchergebnisse.Text = "tbpSuchergebnisse"
        Me.tbpSuchergebnisse.UseVisualStyleBackColor = True
        '
        'tlpSuchergebnisse
        '
        Me.tlpSuchergebnisse.ColumnCount = 2
        Me.tlpSuchergebnisse.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.tlpSuchergebnisse.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpSuchergebnisse.Controls.Add(Me.pnlSuSection, 1, 0)
        Me.tlpSuchergebnisse.Controls.Add(Me.pnlSuPanel, 0, 0)
        Me.tlpSuchergebnisse.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpSuchergebnisse.Location = New System.Drawing.Point(3, 0)
        Me.tlpSuchergebnisse.Name = "tlpSuchergebnisse"
        Me.tlpSuchergebnisse.RowCount = 1
        Me.tlpSuchergebnisse.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.tlpSuchergebnisse.Size = New System.Drawing.Size(925, 35)
        Me.tlpSuchergebnisse.TabIndex = 23
        '
        'pnlSuSection
        '
        Me.pnlSuSection.Controls.Add(Me.cbxPrüfen)
        Me.pnlSuSection.Controls.Add(Me.cbxTest)
        Me.pnlSuSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSuSection.Location = New System.Drawing.Point(828, 0)
        Me.pnlSuSection.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlSuSection.Name = "pnlSuSection"
        Me.pnlSuSection.Size = New System.Drawing.Size(97, 35)
        Me.pnlSuSection.TabIndex = 0
        '
        'pnlSuPanel
        '
        Me.tlpSuchergebnisse.SetColumnSpan(Me.pnlSuPanel, 2)
        Me.pnlSuPanel.Controls.Add(Me.pnlSuMain)
        Me.pnlSuPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSuPanel.Location = New System.Drawing.Point(0, 0)
        Me.pnlSuPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlSuPanel.Name = "pnlSuPanel"
        Me.pnlSuPanel.Size = New System.Drawing.Size(925, 35)
        Me.pnlSuPanel.TabIndex = 1
        '
        'pnlSuMain
        '
        Me.pnlSuMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSuNew, Me.btnARTSave, Me.btnARTSaveAs, Me.btnKolHistorischNew, Me.btnV12Artikel, Me.btnOpen, Me.btnClose})
        Me.pnlSuMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlSuMain.Name = "pnlSuMain"
        Me.pnlSuMain.Size = New System.Drawing.Size(536, 35)
        Me.pnlSuMain.TabIndex = 0
        '
        'btnSuNew
        '
        Me.btnSuNew.Image = CType(resources.GetObject("btnSuNew.Image"), System.Drawing.Image)
        Me.btnSuNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSuNew.Name = "btnSuNew"
        Me.btnSuNew.Size = New System.Drawing.Size(23, 32)
        Me.btnSuNew.Tag = "10"
        Me.btnSuNew.Text = "ToolStripButton5"
        '
        'btnARTSave
        '
        Me.btnARTSave.Image = CType(resources.GetObject("btnARTSave.Image"), System.Drawing.Image)
        Me.btnARTSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnARTSave.Name = "btnARTSave"
        Me.btnARTSave.Size = New System.Drawing.Size(23, 32)
        Me.btnARTSave.Tag = "20"
        Me.btnARTSave.Text = "ToolStripButton1"
        '
        'btnARTSaveAs
        '
        Me.btnARTSaveAs.Image = CType(resources.GetObject("btnARTSaveAs.Image"), System.Drawing.Image)
        Me.btnARTSaveAs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnARTSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnARTSaveAs.Name = "btnARTSaveAs"
        Me.btnARTSaveAs.Size = New System.Drawing.Size(23, 32)
        Me.btnARTSaveAs.Tag = "20"
        Me.btnARTSaveAs.Text = "ToolStripButton7"
        '
        'btnKolHistorischNew
        '
        Me.btnKolHistorischNew.Image = CType(resources.GetObject("btnKolHistorischNew.Image"), System.Drawing.Image)
        Me.btnKolHistorischNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnKolHistorischNew.Name = "btnKolHistorischNew"
        Me.btnKolHistorischNew.Size = New System.Drawing.Size(33, 32)
        Me.btnKolHistorischNew.Tag = "20"
        Me.btnKolHistorischNew.Text = "ToolStripButton4"
        '
        'btnV12Artikel
        '
        Me.btnV12Artikel.Image = CType(resources.GetObject("btnV12Artikel.Image"), System.Drawing.Image)
        Me.btnV12Artikel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnV12Artikel.Name = "btnV12Artikel"
        Me.btnV12Artikel.Size = New System.Drawing.Size(33, 32)
        Me.btnV12Artikel.Tag = "20"
        '
        'btnOpen
        '
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(41, 32)
        Me.btnOpen.Tag = "20"
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(35, 35)
        Me.btnClose.Tag = "4"
        Me.btnClose.Text = "ToolStripButton9"
        '
        'lsvSuchergebnisse
        '
        Me.lsvSuchergebnisse.HideSelection = False
        Me.lsvSuchergebnisse.Location = New System.Drawing.Point(3, 105)
        Me.lsvSuchergebnisse.MultiSelect = False
        Me.lsvSuchergebnisse.Name = "lsvSuchergebnisse"
        Me.lsvSuchergebnisse.ShowItemToolTips = True
        Me.lsvSuchergebnisse.Size = New System.Drawing.Size(925, 497)
        Me.lsvSuchergebnisse.TabIndex = 22
        Me.lsvSuchergebnisse.View = System.Windows.Forms.View.Details
        '
        'cbxL0L120SubsidiarFilter
        '
        Me.cbxL0L120SubsidiarFilter.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL0L120SubsidiarFilter.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL0L120SubsidiarFilter.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL0L120SubsidiarFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL0L120SubsidiarFilter.Location = New System.Drawing.Point(554, 492)
        Me.cbxL0L120SubsidiarFilter.Name = "cbxL0L120SubsidiarFilter"
        Me.cbxL0L120SubsidiarFilter.Size = New System.Drawing.Size(320, 23)
        Me.cbxL0L120SubsidiarFilter.TabIndex = 19
        Me.cbxL0L120SubsidiarFilter.TextId = 228012
        Me.cbxL0L120SubsidiarFilter.UseVisualStyleBackColor = True
        Me.cbxL0L120SubsidiarFilter.Visible = False
        '
        'tbpFilter
        '
        Me.tbpFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tbpFilter.Controls.Add(Me.pnbInstallationsart)
        Me.tbpFilter.Controls.Add(Me.pnbProduktionsland)
        Me.tbpFilter.Controls.Add(Me.pnlSuchmodus)
        Me.tbpFilter.Controls.Add(Me.pnbMonat)
        Me.tbpFilter.Location = New System.Drawing.Point(4, 22)
        Me.tbpFilter.Name = "tbpFilter"
        Me.tbpFilter.Size = New System.Drawing.Size(931, 605)
        Me.tbpFilter.TabIndex = 4
        Me.tbpFilter.Text = "tbpFilter"
        Me.tbpFilter.UseVisualStyleBackColor = True
        '
        'pnbInstallationsart
        '
        Me.pnbInstallationsart.Controls.Add(Me.cbxL30NurPreiseAusschreibung)
        Me.pnbInstallationsart.Controls.Add(Me.cbxNurPreise)
        Me.pnbInstallationsart.Controls.Add(Me.cbxL30KundeVorhanden)
        Me.pnbInstallationsart.Controls.Add(Me.pnbProdukt)
        Me.pnbInstallationsart.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnbInstallationsart.Location = New System.Drawing.Point(0, 118)
        Me.pnbInstallationsart.Name = "pnbInstallationsart"
        Me.pnbInstallationsart.Size = New System.Drawing.Size(931, 88)
        Me.pnbInstallationsart.TabIndex = 0
        '
        'cbxL30NurPreiseAusschreibung
        '
        Me.cbxL30NurPreiseAusschreibung.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL30NurPreiseAusschreibung.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL30NurPreiseAusschreibung.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL30NurPreiseAusschreibung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL30NurPreiseAusschreibung.Location = New System.Drawing.Point(392, 27)
        Me.cbxL30NurPreiseAusschreibung.Name = "cbxL30NurPreiseAusschreibung"
        Me.cbxL30NurPreiseAusschreibung.Size = New System.Drawing.Size(172, 23)
        Me.cbxL30NurPreiseAusschreibung.TabIndex = 22
        Me.cbxL30NurPreiseAusschreibung.Text = "Nur Preise Ausschreibung"
        Me.cbxL30NurPreiseAusschreibung.UseVisualStyleBackColor = True
        Me.cbxL30NurPreiseAusschreibung.Visible = False
        '
        'cbxNurPreise
        '
        Me.cbxNurPreise.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxNurPreise.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxNurPreise.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxNurPreise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxNurPreise.Location = New System.Drawing.Point(360, 0)
        Me.cbxNurPreise.Name = "cbxNurPreise"
        Me.cbxNurPreise.Size = New System.Drawing.Size(90, 25)
        Me.cbxNurPreise.TabIndex = 21
        Me.cbxNurPreise.Text = "Nur Preise"
        Me.cbxNurPreise.UseVisualStyleBackColor = True
        Me.cbxNurPreise.Visible = False
        '
        'cbxL30KundeVorhanden
        '
        Me.cbxL30KundeVorhanden.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL30KundeVorhanden.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL30KundeVorhanden.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL30KundeVorhanden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL30KundeVorhanden.Location = New System.Drawing.Point(360, 27)
        Me.cbxL30KundeVorhanden.Name = "cbxL30KundeVorhanden"
        Me.cbxL30KundeVorhanden.Size = New System.Drawing.Size(26, 23)
        Me.cbxL30KundeVorhanden.TabIndex = 23
        Me.cbxL30KundeVorhanden.UseVisualStyleBackColor = True
        Me.cbxL30KundeVorhanden.Visible = False
        '
        'pnbProdukt
        '
        Me.pnbProdukt.Controls.Add(Me.pnbShownNumber)
        Me.pnbProdukt.Controls.Add(Me.rdbShownNumber)
        Me.pnbProdukt.Controls.Add(Me.rdbShownL0120)
        Me.pnbProdukt.Controls.Add(Me.rdbShownL30)
        Me.pnbProdukt.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnbProdukt.Location = New System.Drawing.Point(0, 0)
        Me.pnbProdukt.Name = "pnbProdukt"
        Me.pnbProdukt.Size = New System.Drawing.Size(360, 88)
        Me.pnbProdukt.TabIndex = 0
        '
        'pnbShownNumber
        '
        Me.pnbShownNumber.Controls.Add(Me.scn6)
        Me.pnbShownNumber.Controls.Add(Me.scn0)
        Me.pnbShownNumber.Controls.Add(Me.cbxL0120Favorit)
        Me.pnbShownNumber.Location = New System.Drawing.Point(0, 52)
        Me.pnbShownNumber.Name = "pnbShownNumber"
        Me.pnbShownNumber.Size = New System.Drawing.Size(464, 35)
        Me.pnbShownNumber.TabIndex = 25
        '
        'scn6
        '
        Me.scn6.BackColor = System.Drawing.Color.Transparent
        Me.scn6.Location = New System.Drawing.Point(183, 4)
        Me.scn6.Name = "scn6"
        Me.scn6.Size = New System.Drawing.Size(144, 24)
        Me.scn6.TabIndex = 19
        '
        'scn0
        '
        Me.scn0.BackColor = System.Drawing.Color.Transparent
        Me.scn0.Location = New System.Drawing.Point(0, 7)
        Me.scn0.Name = "scn0"
        Me.scn0.Size = New System.Drawing.Size(177, 24)
        Me.scn0.TabIndex = 18
        '
        'cbxL0120Favorit
        '
        Me.cbxL0120Favorit.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL0120Favorit.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL0120Favorit.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL0120Favorit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL0120Favorit.Location = New System.Drawing.Point(0, 7)
        Me.cbxL0120Favorit.Name = "cbxL0120Favorit"
        Me.cbxL0120Favorit.Size = New System.Drawing.Size(21, 24)
        Me.cbxL0120Favorit.TabIndex = 23
        Me.cbxL0120Favorit.UseVisualStyleBackColor = True
        '
        'rdbShownNumber
        '
        Me.rdbShownNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.rdbShownNumber.Location = New System.Drawing.Point(0, 52)
        Me.rdbShownNumber.Name = "rdbShownNumber"
        Me.rdbShownNumber.Size = New System.Drawing.Size(360, 34)
        Me.rdbShownNumber.TabIndex = 2
        Me.rdbShownNumber.TextId = 228388
        '
        'rdbShownL0120
        '
        Me.rdbShownL0120.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.rdbShownL0120.Location = New System.Drawing.Point(0, 0)
        Me.rdbShownL0120.Name = "rdbShownL0120"
        Me.rdbShownL0120.Size = New System.Drawing.Size(360, 25)
        Me.rdbShownL0120.TabIndex = 26
        Me.rdbShownL0120.TextId = 228016
        '
        'rdbShownL30
        '
        Me.rdbShownL30.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.rdbShownL30.Location = New System.Drawing.Point(0, 24)
        Me.rdbShownL30.Name = "rdbShownL30"
        Me.rdbShownL30.Size = New System.Drawing.Size(360, 25)
        Me.rdbShownL30.TabIndex = 3
        Me.rdbShownL30.TextId = 228014
        '
        'pnbProduktionsland
        '
        Me.pnbProduktionsland.Controls.Add(Me.cbxL0120protProdland)
        Me.pnbProduktionsland.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnbProduktionsland.Location = New System.Drawing.Point(0, 50)
        Me.pnbProduktionsland.Name = "pnbProduktionsland"
        Me.pnbProduktionsland.Size = New System.Drawing.Size(931, 68)
        Me.pnbProduktionsland.TabIndex = 1
        Me.pnbProduktionsland.Visible = False
        '
        'cbxL0120protProdland
        '
        Me.cbxL0120protProdland.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL0120protProdland.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL0120protProdland.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL0120protProdland.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL0120protProdland.Location = New System.Drawing.Point(0, 0)
        Me.cbxL0120protProdland.Name = "cbxL0120protProdland"
        Me.cbxL0120protProdland.Size = New System.Drawing.Size(155, 23)
        Me.cbxL0120protProdland.TabIndex = 19
        Me.cbxL0120protProdland.Text = "protokollieren Produktionsland"
        Me.cbxL0120protProdland.UseVisualStyleBackColor = True
        '
        'pnlSuchmodus
        '
        Me.pnlSuchmodus.Controls.Add(Me.pnlL30)
        Me.pnlSuchmodus.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSuchmodus.Location = New System.Drawing.Point(0, 0)
        Me.pnlSuchmodus.Name = "pnlSuchmodus"
        Me.pnlSuchmodus.Size = New System.Drawing.Size(931, 50)
        Me.pnlSuchmodus.TabIndex = 2
        '
        'pnlL30
        '
        Me.pnlL30.Controls.Add(Me.cbx12MonatsfaktorUseMomentaneProduktion)
        Me.pnlL30.Controls.Add(Me.cbxL30Favorit)
        Me.pnlL30.Controls.Add(Me.cbxL30Produktionsland)
        Me.pnlL30.Controls.Add(Me.cbxL30AlternativeDefinition)
        Me.pnlL30.Controls.Add(Me.cbxL30SubsidiarFilter)
        Me.pnlL30.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlL30.Location = New System.Drawing.Point(0, 0)
        Me.pnlL30.Name = "pnlL30"
        Me.pnlL30.Size = New System.Drawing.Size(931, 50)
        Me.pnlL30.TabIndex = 0
        Me.pnlL30.Visible = False
        '
        'cbx12MFP
        '
        Me.cbx12MFP.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbx12MFP.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbx12MFP.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbx12MFP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbx12MFP.Location = New System.Drawing.Point(125, 0)
        Me.cbx12MFP.Name = "cbx12MFP"
        Me.cbx12MFP.Size = New System.Drawing.Size(120, 23)
        Me.cbx12MFP.TabIndex = 1
        Me.cbx12MFP.TextId = 227198
        Me.cbx12MFP.UseVisualStyleBackColor = True
        '
        'cbxL30Favorit
        '
        Me.cbxL30Favorit.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL30Favorit.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL30Favorit.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL30Favorit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL30Favorit.Location = New System.Drawing.Point(245, 0)
        Me.cbxL30Favorit.Name = "cbxL30Favorit"
        Me.cbxL30Favorit.Size = New System.Drawing.Size(114, 23)
        Me.cbxL30Favorit.TabIndex = 18
        Me.cbxL30Favorit.TextId = 228014
        Me.cbxL30Favorit.UseVisualStyleBackColor = True
        '
        'cbxL30Produktionsland
        '
        Me.cbxL30Produktionsland.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxL30Produktionsland.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cbxL30Produktionsland.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxL30Produktionsland.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxL30Produktionsland.Location = New System.Drawing.Point(0, 0)
        Me.cbxL30Produktionsland.Name = "cbxL30Produktionsland"
        Me.cbxL30Produktionsland.Size = New System.Drawing.Size(120, 23)
        Me.cbxL30Produktionsland.TabIndex = 0
        Me.cbxL30Produktionsland.TextId = 228016
        Me.cbxL30Produktionsland.UseVisualStyleBackColor = True
        '
        'pnbMonat
        '
        Me.pnbMonat.Controls.Add(Me.cbx12MFP)
        Me.pnbMonat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnbMonat.Location = New System.Drawing.Point(0, 588)
        Me.pnbMonat.Name = "pnbMonat"
        Me.pnbMonat.Size = New System.Drawing.Size(931, 50)
        Me.pnbMonat.TabIndex = 0
        '
        'tbpWirtschaftlichkeit
        '
        Me.tbpWirtschaftlichkeit.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tbpWirtschaftlichkeit.Controls.Add(Me.tlpWirtschaftlichkeit)
        Me.tbpWirtschaftlichkeit.Location = New System.Drawing.Point(4, 22)
        Me.tbpWirtschaftlichkeit.Name = "tbpWirtschaftlichkeit"
        Me.tbpWirtschaftlichkeit.Size = New System.Drawing.Size(931, 605)
        Me.tbpWirtschaftlichkeit.TabIndex = 5
        Me.tbpWirtschaftlichkeit.Text = "tbpWirtschaftlichkeit"
        Me.tbpWirtschaftlichkeit.UseVisualStyleBackColor = True
        '
        'tlpWirtschaftlichkeit
        '
        Me.tlpWirtschaftlichkeit.ColumnCount = 2
        Me.tlpWirtschaftlichkeit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 374.0!))
        Me.tlpWirtschaftlichkeit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpWirtschaftlichkeit.Controls.Add(Me.pnbWirtschaftlichkeitCH, 0, 0)
        Me.tlpWirtschaftlichkeit.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpWirtschaftlichkeit.Location = New System.Drawing.Point(0, 0)
        Me.tlpWirtschaftlichkeit.Name = "tlpWirtschaftlichkeit"
        Me.tlpWirtschaftlichkeit.RowCount = 2
        Me.tlpWirtschaftlichkeit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpWirtschaftlichkeit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpWirtschaftlichkeit.Size = New System.Drawing.Size(931, 585)
        Me.tlpWirtschaftlichkeit.TabIndex = 2
        '
        'pnbWirtschaftlichkeitCH
        '
        Me.pnbWirtschaftlichkeitCH.Controls.Add(Me.cbxBundesstromverteuerung)
        Me.pnbWirtschaftlichkeitCH.Controls.Add(Me.cbxNetzbetreiber)
        Me.pnbWirtschaftlichkeitCH.Controls.Add(Me.lblNetzbetreiber)
        Me.pnbWirtschaftlichkeitCH.Controls.Add(Me.lblÜbergabepunkt)
        Me.pnbWirtschaftlichkeitCH.Controls.Add(Me.cbxÜbergabepunkt)
        Me.pnbWirtschaftlichkeitCH.Location = New System.Drawing.Point(0, 0)
        Me.pnbWirtschaftlichkeitCH.Margin = New System.Windows.Forms.Padding(0)
        Me.pnbWirtschaftlichkeitCH.Name = "pnbWirtschaftlichkeitCH"
        Me.pnbWirtschaftlichkeitCH.Size = New System.Drawing.Size(371, 60)
        Me.pnbWirtschaftlichkeitCH.TabIndex = 1
        '
        'cbxBundesstromverteuerung
        '
        Me.cbxBundesstromverteuerung.AllowEmpty = True
        Me.cbxBundesstromverteuerung.AllowMinus = False
        Me.cbxBundesstromverteuerung.Location = New System.Drawing.Point(0, 30)
        Me.cbxBundesstromverteuerung.Mask = Galnelio.Globals.Enums.Maske.NichtDefiniert
        Me.cbxBundesstromverteuerung.Name = "cbxBundesstromverteuerung"
        Me.cbxBundesstromverteuerung.Size = New System.Drawing.Size(367, 30)
        Me.cbxBundesstromverteuerung.TabIndex = 5
        Me.cbxBundesstromverteuerung.TextId = 228280
        '
        'cbxNetzbetreiber
        '
        Me.cbxNetzbetreiber.Location = New System.Drawing.Point(124, 3)
        Me.cbxNetzbetreiber.Name = "cbxNetzbetreiber"
        Me.cbxNetzbetreiber.Size = New System.Drawing.Size(244, 24)
        Me.cbxNetzbetreiber.TabIndex = 4
        '
        'lblNetzbetreiber
        '
        Me.lblNetzbetreiber.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.lblNetzbetreiber.Location = New System.Drawing.Point(2, 2)
        Me.lblNetzbetreiber.Name = "lblNetzbetreiber"
        Me.lblNetzbetreiber.Size = New System.Drawing.Size(120, 25)
        Me.lblNetzbetreiber.TabIndex = 9
        Me.lblNetzbetreiber.TextId = 113177
        Me.lblNetzbetreiber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblÜbergabepunkt
        '
        Me.lblÜbergabepunkt.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.lblÜbergabepunkt.Location = New System.Drawing.Point(124, 2)
        Me.lblÜbergabepunkt.Name = "lblÜbergabepunkt"
        Me.lblÜbergabepunkt.Size = New System.Drawing.Size(120, 25)
        Me.lblÜbergabepunkt.TabIndex = 10
        Me.lblÜbergabepunkt.TextId = 8963
        Me.lblÜbergabepunkt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxÜbergabepunkt
        '
        Me.cbxÜbergabepunkt.Location = New System.Drawing.Point(0, 3)
        Me.cbxÜbergabepunkt.Name = "cbxÜbergabepunkt"
        Me.cbxÜbergabepunkt.Size = New System.Drawing.Size(124, 24)
        Me.cbxÜbergabepunkt.TabIndex = 3
        '
        'pnbLeftFilter
        '
        Me.pnbLeftFilter.Controls.Add(Me.pnbLeft)
        Me.pnbLeftFilter.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnbLeftFilter.Location = New System.Drawing.Point(0, 0)
        Me.pnbLeftFilter.Name = "pnbLeftFilter"
        Me.pnbLeftFilter.Size = New System.Drawing.Size(25, 651)
        Me.pnbLeftFilter.TabIndex = 36
        '
        'pnbLeft
        '
        Me.pnbLeft.Controls.Add(Me.pnbAuswahl)
        Me.pnbLeft.Controls.Add(Me.btnInfos)
        Me.pnbLeft.Controls.Add(Me.btnScheinwerfer)
        Me.pnbLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnbLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnbLeft.Name = "pnbLeft"
        Me.pnbLeft.Size = New System.Drawing.Size(25, 651)
        Me.pnbLeft.TabIndex = 36
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(594, 434)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(200, 23)
        Me.btnClear.TabIndex = 0
        '
        'cmsSuchenContextMenuSetzen
        '
        Me.cmsSuchenContextMenuSetzen.Name = "cmsSuchenContextMenuSetzen"
        Me.cmsSuchenContextMenuSetzen.Size = New System.Drawing.Size(61, 4)
        Me.cmsSuchenContextMenuSetzen.Tag = "10"
        '
        'tbpEigene
        '
        Me.tbpEigene.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tbpEigene.Controls.Add(Me.pnbRight)
        Me.tbpEigene.Location = New System.Drawing.Point(4, 22)
        Me.tbpEigene.Name = "tbpEigene"
        Me.tbpEigene.Size = New System.Drawing.Size(931, 605)
        Me.tbpEigene.TabIndex = 6
        Me.tbpEigene.Text = "tbpEigene"
        Me.tbpEigene.UseVisualStyleBackColor = True
        '
        'pnbRight
        '
        Me.pnbRight.Controls.Add(Me.pnbMinMaxLimit)
        Me.pnbRight.Controls.Add(Me.pnbTypKlasse)
        Me.pnbRight.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnbRight.Location = New System.Drawing.Point(0, 0)
        Me.pnbRight.Name = "pnbRight"
        Me.pnbRight.Size = New System.Drawing.Size(244, 605)
        Me.pnbRight.TabIndex = 4
        '
        'pnbMinMaxLimit
        '
        Me.pnbMinMaxLimit.Controls.Add(Me.rdbDefault)
        Me.pnbMinMaxLimit.Controls.Add(Me.rdbMaxLimit)
        Me.pnbMinMaxLimit.Controls.Add(Me.rdbMinLimit)
        Me.pnbMinMaxLimit.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnbMinMaxLimit.Location = New System.Drawing.Point(0, 66)
        Me.pnbMinMaxLimit.Name = "pnbMinMaxLimit"
        Me.pnbMinMaxLimit.Size = New System.Drawing.Size(244, 520)
        Me.pnbMinMaxLimit.TabIndex = 6
        '
        'rdbDefault
        '
        Me.rdbDefault.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdbDefault.Location = New System.Drawing.Point(0, 44)
        Me.rdbDefault.Name = "rdbDefault"
        Me.rdbDefault.Size = New System.Drawing.Size(244, 22)
        Me.rdbDefault.TabIndex = 5
        Me.rdbDefault.TextId = 227588
        '
        'rdbMaxLimit
        '
        Me.rdbMaxLimit.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdbMaxLimit.Location = New System.Drawing.Point(0, 22)
        Me.rdbMaxLimit.Name = "rdbMaxLimit"
        Me.rdbMaxLimit.Size = New System.Drawing.Size(244, 22)
        Me.rdbMaxLimit.TabIndex = 6
        Me.rdbMaxLimit.TextId = 228212
        '
        'rdbMinLimit
        '
        Me.rdbMinLimit.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdbMinLimit.Location = New System.Drawing.Point(0, 0)
        Me.rdbMinLimit.Name = "rdbMinLimit"
        Me.rdbMinLimit.Size = New System.Drawing.Size(244, 22)
        Me.rdbMinLimit.TabIndex = 7
        Me.rdbMinLimit.TextId = 228548
        '
        'pnbTypKlasse
        '
        Me.pnbTypKlasse.Controls.Add(Me.NbTypenklasse)
        Me.pnbTypKlasse.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnbTypKlasse.Location = New System.Drawing.Point(0, 0)
        Me.pnbTypKlasse.Name = "pnbTypKlasse"
        Me.pnbTypKlasse.Size = New System.Drawing.Size(244, 66)
        Me.pnbTypKlasse.TabIndex = 5
        '
        'NbTypenklasse
        '
        Me.NbTypenklasse.Location = New System.Drawing.Point(128, 21)
        Me.NbTypenklasse.Name = "NbTypenklasse"
        Me.NbTypenklasse.Size = New System.Drawing.Size(110, 24)
        Me.NbTypenklasse.TabIndex = 4
        '
        'cwcBackPicture
        '
        Me.cwcBackPicture.Location = New System.Drawing.Point(0, 0)
        Me.cwcBackPicture.Name = "cwcBackPicture"
        Me.cwcBackPicture.Size = New System.Drawing.Size(300, 119)
        Me.cwcBackPicture.TabIndex = 0
        '
        'cmsInstallationsartContextMenuLimit
        '
        Me.cmsInstallationsartContextMenuLimit.Name = "cmsInstallationsartContextMenuLimit"
        Me.cmsInstallationsartContextMenuLimit.Size = New System.Drawing.Size(61, 4)
        Me.cmsInstallationsartContextMenuLimit.Tag = "12"
        '
        'cmsFavoritContextMenuShowTitleInformation
        '
        Me.cmsFavoritContextMenuShowTitleInformation.Name = "cmsFavoritContextMenuShowTitleInformation"
        Me.cmsFavoritContextMenuShowTitleInformation.Size = New System.Drawing.Size(61, 4)
        Me.cmsFavoritContextMenuShowTitleInformation.Tag = "23"
        '
        'cmsGezeigtesContextMenuFavorit
        '
        Me.cmsGezeigtesContextMenuFavorit.Name = "cmsGezeigtesContextMenuFavorit"
        Me.cmsGezeigtesContextMenuFavorit.Size = New System.Drawing.Size(61, 4)
        Me.cmsGezeigtesContextMenuFavorit.Tag = "0"
        '
        'UserPVSpeicherFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnbBackground)
        Me.Name = "UserPVSpeicherFilter"
        Me.Size = New System.Drawing.Size(943, 689)
        Me.pnbBottom.ResumeLayout(False)
        Me.tbcUebersicht.ResumeLayout(False)
        Me.tbcFilter.ResumeLayout(False)
        Me.pnlKonfiguration.ResumeLayout(False)
        Me.pnbBackground.ResumeLayout(False)
        Me.pnbAuswahl.ResumeLayout(False)
        Me.tlpBottom.ResumeLayout(False)
        Me.pnbTop.ResumeLayout(False)
        Me.pnbHersteller.ResumeLayout(False)
        Me.pnbSuchergebnisse.ResumeLayout(False)
        Me.pnbFavorit.ResumeLayout(False)
        Me.tbpFavoriten.ResumeLayout(False)
        Me.tlpFavoritenVorlagen.ResumeLayout(False)
        Me.pnlShowTBL.ResumeLayout(False)
        Me.pnlFavoritVorlagen.ResumeLayout(False)
        Me.pnlMainFavoritVorlagen.ResumeLayout(False)
        Me.pnlMainFavoritVorlagen.PerformLayout()
        Me.tbpSuche.ResumeLayout(False)
        Me.tbpSuchergebnisse.ResumeLayout(False)
        Me.tlpSuchergebnisse.ResumeLayout(False)
        Me.pnlSuSection.ResumeLayout(False)
        Me.pnlSuPanel.ResumeLayout(False)
        Me.pnlSuMain.ResumeLayout(False)
        Me.pnlSuMain.PerformLayout()
        Me.tbpFilter.ResumeLayout(False)
        Me.pnbInstallationsart.ResumeLayout(False)
        Me.pnbProdukt.ResumeLayout(False)
        Me.pnbShownNumber.ResumeLayout(False)
        Me.pnbProduktionsland.ResumeLayout(False)
        Me.pnlSuchmodus.ResumeLayout(False)
        Me.pnlL30.ResumeLayout(False)
        Me.pnbMonat.ResumeLayout(False)
        Me.tbpWirtschaftlichkeit.ResumeLayout(False)
        Me.tlpWirtschaftlichkeit.ResumeLayout(False)
        Me.pnbWirtschaftlichkeitCH.ResumeLayout(False)
        Me.pnbLeftFilter.ResumeLayout(False)
        Me.pnbLeft.ResumeLayout(False)
        Me.tbpEigene.ResumeLayout(False)
        Me.pnbRight.ResumeLayout(False)
        Me.pnbMinMaxLimit.ResumeLayout(False)
        Me.pnbTypKlasse.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
