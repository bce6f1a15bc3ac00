Imports Galnelio.Controls.Menue

''' <summary>
''' The menu bar of the main window: InitializeComponent builds its entries under generic names,
''' and they stand here under the names that tell what each does. An entry that names a screen
''' opens it; an entry whose work lies with the program's controller raises its event.
''' </summary>
Partial Public Class FrmMain

    Public Sub New()
        InitializeComponent()
        benenneMenu()
        initNavigation()
    End Sub

    Private Shared Function Eintrag(Of T As ToolStripMenuItemLanguage)(ByVal p_Eintrag As T, ByVal p_Name As String, ByVal p_Text As String) As T
        p_Eintrag.Name = p_Name
        p_Eintrag.DefaultText = p_Text
        p_Eintrag.TextKey = p_Name
        Return p_Eintrag
    End Function

    Private Shared Sub Unterpunkte(ByVal p_Menu As ToolStripMenuItem, ByVal ParamArray p_Eintraege As ToolStripItem())
        p_Menu.DropDownItems.Clear()
        p_Menu.DropDownItems.AddRange(p_Eintraege)
    End Sub

    Private Sub benenneMenu()
        menuBarMI = MenuStripMain
        mIDatei = Eintrag(ToolStripTopMenuItemLanguage1, "mIDatei", "Datei")
        mIDateiProjektNeu = Eintrag(ToolStripMenuItemLanguage1, "mIDateiProjektNeu", "Neues Projekt")
        miDateiProjektOeffnenWelroNo = Eintrag(ToolStripMenuItemLanguage2, "miDateiProjektOeffnenWelroNo", "Projekt öffnen")
        mIDateiProjektSpeichern = Eintrag(ToolStripMenuItemLanguage3, "mIDateiProjektSpeichern", "Projekt speichern")
        mIDateiSpeichernUnter = Eintrag(ToolStripMenuItemLanguage4, "mIDateiSpeichernUnter", "Speichern unter")
        mIDateiSepProjektVerlauf = ToolStripSeparator1
        mIDateiProjektVerlauf = Eintrag(ToolStripMenuItemLanguage5, "mIDateiProjektVerlauf", "Zuletzt geöffnete Projekte")
        mIDateiSepImport = ToolStripSeparator2
        mIDateiImport = Eintrag(ToolStripMenuItemLanguage6, "mIDateiImport", "Import")
        mIDateiImport_pv_web_Projekt = Eintrag(ToolStripMenuItemLanguage7, "mIDateiImport_pv_web_Projekt", "pv-web Projekt")
        mIDateiImportIpadDaten = Eintrag(ToolStripMenuItemLanguage8, "mIDateiImportIpadDaten", "iPad-Daten")
        mIDateiSepExport = ToolStripSeparator3
        mIDateiExport = Eintrag(ToolStripMenuItemLanguage9, "mIDateiExport", "Export")
        mIDateiExport_Adulo = Eintrag(ToolStripMenuItemLanguage39, "mIDateiExport_Adulo", "Adulo")
        mIDateiExport_Renusol = Eintrag(ToolStripMenuItemLanguage40, "mIDateiExport_Renusol", "Renusol")
        mIDateiExportWelroNoStueckliste = Eintrag(ToolStripMenuItemLanguage41, "mIDateiExportWelroNoStueckliste", "Stückliste")
        mIDateiExportWelroNoBestellliste = Eintrag(ToolStripMenuItemLanguage42, "mIDateiExportWelroNoBestellliste", "Bestellliste")
        mIDateiExportCADDatei = Eintrag(ToolStripMenuItemLanguage43, "mIDateiExportCADDatei", "CAD-Datei")
        mIDateiExportPVModuleiPad = Eintrag(ToolStripMenuItemLanguage45, "mIDateiExportPVModuleiPad", "PV-Module für iPad")
        mIDateiExport_Obrotor = Eintrag(ToolStripMenuItemLanguage46, "mIDateiExport_Obrotor", "Obrotor")
        mIDateiExport_ZenlalioArtikelstamm = Eintrag(ToolStripMenuItemLanguage47, "mIDateiExport_ZenlalioArtikelstamm", "Zenlalio Artikelstamm")
        mIDateiERPBestellungAbschliessen = Eintrag(ToolStripMenuItemLanguage48, "mIDateiERPBestellungAbschliessen", "ERP-Bestellung abschließen")
        Unterpunkte(mIDateiExport, mIDateiExport_Adulo, mIDateiExport_Renusol, mIDateiExportWelroNoStueckliste, mIDateiExportWelroNoBestellliste, mIDateiExportCADDatei,
                    mIDateiExportPVModuleiPad, mIDateiExport_Obrotor, mIDateiExport_ZenlalioArtikelstamm, mIDateiERPBestellungAbschliessen)
        mIDateiSepDrucken = ToolStripSeparator4
        mIDateiDruckenVorschau = Eintrag(ToolStripMenuItemLanguage10, "mIDateiDruckenVorschau", "Druckvorschau")
        mIDateiProjektDrucken = Eintrag(ToolStripMenuItemLanguage11, "mIDateiProjektDrucken", "Projekt drucken")
        mIDateiSepBeenden = ToolStripSeparator5
        mIDateiBeenden = Eintrag(ToolStripMenuItemLanguage12, "mIDateiBeenden", "Beenden")

        mIBearbeiten = Eintrag(ToolStripTopMenuItemLanguage2, "mIBearbeiten", "Bearbeiten")
        mIBearbeitenDatenbanken = Eintrag(ToolStripMenuItemLanguage13, "mIBearbeitenDatenbanken", "Datenbanken")
        mIBearbeitenDatenbankenPVModule = Eintrag(ToolStripMenuItemLanguage14, "mIBearbeitenDatenbankenPVModule", "PV-Module")
        mIBearbeitenDatenbankenPVSpeicher = Eintrag(ToolStripMenuItemLanguage15, "mIBearbeitenDatenbankenPVSpeicher", "PV-Speicher")
        mIBearbeitenDatenbankenWechselrichter = Eintrag(ToolStripMenuItemLanguage16, "mIBearbeitenDatenbankenWechselrichter", "Wechselrichter")
        mIBearbeitenDatenbankenKundendaten = Eintrag(ToolStripMenuItemLanguage17, "mIBearbeitenDatenbankenKundendaten", "Kundendaten")
        mIBearbeitenDatenbankenAnsprechpartner = Eintrag(ToolStripMenuItemLanguage18, "mIBearbeitenDatenbankenAnsprechpartner", "Ansprechpartner")
        mIBearbeitenDatenbankenModulverteiler = Eintrag(ToolStripMenuItemLanguage19, "mIBearbeitenDatenbankenModulverteiler", "Modulverteiler")
        mIBearbeitenDatenbankenAngebotsdaten = Eintrag(ToolStripMenuItemLanguage44, "mIBearbeitenDatenbankenAngebotsdaten", "Angebotsdaten")
        mIBearbeitenDatenbankenAngebotsdaten.Visible = True
        mIBearbeitenDatenbanken.DropDownItems.Add(mIBearbeitenDatenbankenAngebotsdaten)

        mIAnsicht = Eintrag(ToolStripTopMenuItemLanguage3, "mIAnsicht", "Ansicht")

        mIEinstellungen = Eintrag(ToolStripTopMenuItemLanguage4, "mIEinstellungen", "Einstellungen")
        mIEinstellungenProgramm = Eintrag(ToolStripMenuItemLanguage20, "mIEinstellungenProgramm", "Programm")
        mIEinstellungenProxy = Eintrag(ToolStripMenuItemLanguage21, "mIEinstellungenProxy", "Proxy-Server")
        mIEinstellungenProjekt = Eintrag(ToolStripMenuItemLanguage22, "mIEinstellungenProjekt", "Projekt")
        mIEinstellungenBenutzer = Eintrag(ToolStripMenuItemLanguage23, "mIEinstellungenBenutzer", "Benutzer")
        mIEinstellungenStueckliste = Eintrag(ToolStripMenuItemLanguage24, "mIEinstellungenStueckliste", "Stückliste")
        mIEinstellungenAnwenderdaten = Eintrag(ToolStripMenuItemLanguage25, "mIEinstellungenAnwenderdaten", "Anwenderdaten")
        mIEinstellungenSepLanguage = ToolStripSeparator6
        mIEinstellungenLanguage = Eintrag(ToolStripMenuItemLanguageEntry1, "mIEinstellungenLanguage", "Deutsch")
        Unterpunkte(mIEinstellungen, mIEinstellungenProgramm, mIEinstellungenProxy, mIEinstellungenProjekt, mIEinstellungenBenutzer, mIEinstellungenStueckliste,
                    mIEinstellungenAnwenderdaten, mIEinstellungenSepLanguage, mIEinstellungenLanguage)

        mIHilfe = Eintrag(ToolStripTopMenuItemLanguage5, "mIHilfe", "Hilfe")
        mIHilfeHandbuch = Eintrag(ToolStripMenuItemLanguage27, "mIHilfeHandbuch", "Handbuch")
        mIHilfeAufnahmebogen = Eintrag(ToolStripMenuItemLanguage28, "mIHilfeAufnahmebogen", "Aufnahmebogen")
        mIHilfeAufnahmebogenErgaenzung = Eintrag(ToolStripMenuItemLanguage29, "mIHilfeAufnahmebogenErgaenzung", "Aufnahmebogen Ergänzung")
        mIHilfeSep1 = ToolStripSeparator7
        mIHilfeChangelog = Eintrag(ToolStripMenuItemLanguage30, "mIHilfeChangelog", "Änderungen")
        mIHilfeLinks = Eintrag(ToolStripMenuItemLanguage31, "mIHilfeLinks", "Links")
        mIHilfeLinksWebShop = Eintrag(ToolStripMenuItemLanguage32, "mIHilfeLinksWebShop", "Web-Shop")
        mIHilfeLinksWelroNoInternetseite = Eintrag(ToolStripMenuItemLanguage33, "mIHilfeLinksWelroNoInternetseite", "Internetseite")
        mIHilfeSep2 = ToolStripSeparator8
        mIHilfeInternetUpdate = Eintrag(ToolStripMenuItemLanguage34, "mIHilfeInternetUpdate", "Internet-Update")
        mIHilfeSep3 = ToolStripSeparator9
        miHilfeSupport = Eintrag(ToolStripMenuItemLanguage35, "miHilfeSupport", "Support")
        miHilfeSupportTeamViewer = Eintrag(ToolStripMenuItemLanguage26, "miHilfeSupportTeamViewer", "TeamViewer")
        Unterpunkte(miHilfeSupport, miHilfeSupportTeamViewer)
        mIHilfeInfo = Eintrag(ToolStripMenuItemLanguage36, "mIHilfeInfo", "Info")
        mIHilfeEula = Eintrag(ToolStripMenuItemLanguage37, "mIHilfeEula", "Lizenzvertrag")
        mIHilfeLizenzverwaltung = Eintrag(ToolStripMenuItemLanguage38, "mIHilfeLizenzverwaltung", "Lizenzverwaltung")

        miDachauswahl = Eintrag(ToolStripTopMenuItemLanguage6, "miDachauswahl", "Dachauswahl")
        miUpdate = Eintrag(ToolStripTopMenuItemLanguage7, "miUpdate", "Update")
    End Sub

    ''' <summary>Opens p_Dialog modally over the main window and disposes of it when it closes.</summary>
    Friend Sub oeffneDialog(ByVal p_Dialog As Form)
        Using p_Dialog
            p_Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mIBearbeitenDatenbankenPVModule_Click(sender As Object, e As EventArgs) Handles mIBearbeitenDatenbankenPVModule.Click
        oeffneDialog(New FrmPVModule())
    End Sub

    Private Sub mIBearbeitenDatenbankenPVSpeicher_Click(sender As Object, e As EventArgs) Handles mIBearbeitenDatenbankenPVSpeicher.Click
        oeffneDialog(New Galnelio.FrmPVSpeicher())
    End Sub

    Private Sub mIBearbeitenDatenbankenWechselrichter_Click(sender As Object, e As EventArgs) Handles mIBearbeitenDatenbankenWechselrichter.Click
        oeffneDialog(New Galnelio.FrmWechselrichter())
    End Sub

    Private Sub mIBearbeitenDatenbankenKundendaten_Click(sender As Object, e As EventArgs) Handles mIBearbeitenDatenbankenKundendaten.Click
        oeffneDialog(New Galnelio.Controls.FrmKundendaten())
    End Sub

    Private Sub mIBearbeitenDatenbankenAnsprechpartner_Click(sender As Object, e As EventArgs) Handles mIBearbeitenDatenbankenAnsprechpartner.Click
        oeffneDialog(New FrmAnsprechpartner())
    End Sub

    Private Sub mIBearbeitenDatenbankenModulverteiler_Click(sender As Object, e As EventArgs) Handles mIBearbeitenDatenbankenModulverteiler.Click
        oeffneDialog(New FrmModulverteiler())
    End Sub

    Private Sub mIBearbeitenDatenbankenAngebotsdaten_Click(sender As Object, e As EventArgs) Handles mIBearbeitenDatenbankenAngebotsdaten.Click
        oeffneDialog(New FrmAngebotdaten())
    End Sub

    Private Sub mIEinstellungenProgramm_Click(sender As Object, e As EventArgs) Handles mIEinstellungenProgramm.Click
        oeffneDialog(New Galnelio.FrmProgrammSetting())
    End Sub

    Private Sub mIEinstellungenAnwenderdaten_Click(sender As Object, e As EventArgs) Handles mIEinstellungenAnwenderdaten.Click
        oeffneDialog(New Galnelio.Forms.FrmAnwenderdaten())
    End Sub

    Private Sub mIHilfeInternetUpdate_Click(sender As Object, e As EventArgs) Handles mIHilfeInternetUpdate.Click, miUpdate.Click
        oeffneDialog(New FrmInternetUpdate())
    End Sub

    Private Sub mIHilfeLizenzverwaltung_Click(sender As Object, e As EventArgs) Handles mIHilfeLizenzverwaltung.Click
        Galnelio.Lizenz.ModProgrammstart.showAktivierungsAssistent(Application.CompanyName, Application.ProductName, Application.ProductVersion, IO.File.GetCreationTime(Application.ExecutablePath))
    End Sub

    Private Sub mIDateiBeenden_Click(sender As Object, e As EventArgs) Handles mIDateiBeenden.Click
        Close()
    End Sub

    Private Sub mIDateiProjektNeu_Click(sender As Object, e As EventArgs) Handles mIDateiProjektNeu.Click
        RaiseEvent neuesProjektAnlegen()
    End Sub

    Private Sub miDateiProjektOeffnenWelroNo_Click(sender As Object, e As EventArgs) Handles miDateiProjektOeffnenWelroNo.Click
        RaiseEvent oeffneProjekt()
    End Sub

    Private Sub mIDateiImport_pv_web_Projekt_Click(sender As Object, e As EventArgs) Handles mIDateiImport_pv_web_Projekt.Click
        RaiseEvent eventImportPV_Web_Projekt()
    End Sub

    Private Sub mIDateiImportIpadDaten_Click(sender As Object, e As EventArgs) Handles mIDateiImportIpadDaten.Click
        RaiseEvent eventImportIpadDatenStart()
    End Sub

    Private Sub mIDateiExport_Renusol_Click(sender As Object, e As EventArgs) Handles mIDateiExport_Renusol.Click
        RaiseEvent eventRenusolExport()
    End Sub

    Private Sub mIDateiExportWelroNoStueckliste_Click(sender As Object, e As EventArgs) Handles mIDateiExportWelroNoStueckliste.Click
        RaiseEvent eventStuecklisteStuecklistenExportStart()
    End Sub

    Private Sub mIDateiExportCADDatei_Click(sender As Object, e As EventArgs) Handles mIDateiExportCADDatei.Click
        RaiseEvent eventCADExportStart()
    End Sub

    Private Sub mIDateiExportPVModuleiPad_Click(sender As Object, e As EventArgs) Handles mIDateiExportPVModuleiPad.Click
        RaiseEvent eventPVModuleiPadExportStart()
    End Sub

    Private Sub mIDateiExport_Obrotor_Click(sender As Object, e As EventArgs) Handles mIDateiExport_Obrotor.Click
        RaiseEvent eventObrotorExport()
    End Sub

    Private Sub mIDateiERPBestellungAbschliessen_Click(sender As Object, e As EventArgs) Handles mIDateiERPBestellungAbschliessen.Click
        RaiseEvent eventERPExportStart()
    End Sub

    Private Sub mIDateiDrucken_Click(sender As Object, e As EventArgs) Handles mIDateiDruckenVorschau.Click, mIDateiProjektDrucken.Click
        RaiseEvent starteAusdruckVomMenuItemAus()
    End Sub

    Private Sub mIEinstellungenProxy_Click(sender As Object, e As EventArgs) Handles mIEinstellungenProxy.Click
        RaiseEvent SetzeProxyServer()
    End Sub

    Private Sub mIEinstellungenProjekt_Click(sender As Object, e As EventArgs) Handles mIEinstellungenProjekt.Click
        RaiseEvent SetzeEinstellungenProjekt()
    End Sub

    Private Sub mIEinstellungenBenutzer_Click(sender As Object, e As EventArgs) Handles mIEinstellungenBenutzer.Click
        RaiseEvent SetzeEinstellungenBenutzer()
    End Sub

    Private Sub mIEinstellungenStueckliste_Click(sender As Object, e As EventArgs) Handles mIEinstellungenStueckliste.Click
        RaiseEvent SetzeEinstellungenStuecklistenExport()
    End Sub

    Private Sub mIHilfeHandbuch_Click(sender As Object, e As EventArgs) Handles mIHilfeHandbuch.Click
        RaiseEvent HandbuchOeffnen()
    End Sub

    Private Sub mIHilfeAufnahmebogen_Click(sender As Object, e As EventArgs) Handles mIHilfeAufnahmebogen.Click
        RaiseEvent AufnahmebogenOeffnen()
    End Sub

    Private Sub mIHilfeAufnahmebogenErgaenzung_Click(sender As Object, e As EventArgs) Handles mIHilfeAufnahmebogenErgaenzung.Click
        RaiseEvent AufnahmebogenErgaenzungOeffnen()
    End Sub

    Private Sub mIHilfeChangelog_Click(sender As Object, e As EventArgs) Handles mIHilfeChangelog.Click
        RaiseEvent ChangelogOeffnen()
    End Sub

    Private Sub mIHilfeEula_Click(sender As Object, e As EventArgs) Handles mIHilfeEula.Click
        RaiseEvent EulaOeffnen()
    End Sub

End Class
