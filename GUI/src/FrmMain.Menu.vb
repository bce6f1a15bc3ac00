Imports Galnelio.Controls.Menue

''' <summary>
''' The menu bar of the main window: InitializeComponent builds its entries under generic names,
''' and they stand here under the names that tell what each does. An entry that names a screen
''' opens it; an entry whose work lies with the program's controller raises its event.
''' </summary>
Partial Public Class FrmMain

    ''' <summary>
    ''' The order matters: InitializeComponent creates the designer's items, benenneMenu then fills
    ''' the named fields and regroups the entries, verbindeMenu attaches click handlers to those
    ''' same fields, and initNavigation fills the navigation list last. If verbindeMenu ran before
    ''' benenneMenu, it would attach handlers to fields that benenneMenu has not yet filled.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        benenneMenu()
        verbindeMenu()
        initNavigation()
    End Sub

    ''' <summary>
    ''' Sets Name and TextKey to the same string and DefaultText to the German caption. It returns
    ''' the same item, typed as T, so the caller can assign it to a field of the specific item type.
    ''' For example, Eintrag(ToolStripMenuItemLanguage1, "mIDateiProjektNeu", "Neues Projekt")
    ''' yields an item whose Name and TextKey are both "mIDateiProjektNeu".
    ''' </summary>
    Private Shared Function Eintrag(Of T As ToolStripMenuItemLanguage)(ByVal p_Eintrag As T, ByVal p_Name As String, ByVal p_Text As String) As T
        p_Eintrag.Name = p_Name
        p_Eintrag.DefaultText = p_Text
        p_Eintrag.TextKey = p_Name
        Return p_Eintrag
    End Function

    ''' <summary>
    ''' Replaces the whole drop-down of p_Menu with p_Eintraege, in the order they are passed, so
    ''' that order is the order the user sees.
    ''' </summary>
    Private Shared Sub Unterpunkte(ByVal p_Menu As ToolStripMenuItem, ByVal ParamArray p_Eintraege As ToolStripItem())
        ' Clearing first drops every child the designer placed here. An entry that should stay
        ' must therefore be passed again.
        p_Menu.DropDownItems.Clear()
        ' Each entry leaves the menu that held it: under Mono, adding it here doesn't take it from there.
        For Each eintrag As ToolStripItem In p_Eintraege
            ' An entry with no Owner yet is skipped by the null-conditional, so new items and
            ' items already held elsewhere both work.
            eintrag.Owner?.Items.Remove(eintrag)
        Next
        ' AddRange appends in array order after the Clear above, so the drop-down holds exactly
        ' p_Eintraege.
        p_Menu.DropDownItems.AddRange(p_Eintraege)
    End Sub

    ''' <summary>
    ''' Renames the designer's generic items to meaningful fields. Only Export, Einstellungen and
    ''' Support get their drop-downs rebuilt here, and Datenbanken gets one entry appended. Every
    ''' other entry keeps the place the designer gave it.
    ''' </summary>
    Private Sub benenneMenu()
        ' The menu strip itself has no language text, so it is only aliased and not passed through
        ' Eintrag.
        menuBarMI = MenuStripMain
        mIDatei = Eintrag(ToolStripTopMenuItemLanguage1, "mIDatei", "Datei")
        mIDateiProjektNeu = Eintrag(ToolStripMenuItemLanguage1, "mIDateiProjektNeu", "Neues Projekt")
        miDateiProjektOeffnenWelroNo = Eintrag(ToolStripMenuItemLanguage2, "miDateiProjektOeffnenWelroNo", "Projekt öffnen")
        mIDateiProjektSpeichern = Eintrag(ToolStripMenuItemLanguage3, "mIDateiProjektSpeichern", "Projekt speichern")
        mIDateiSpeichernUnter = Eintrag(ToolStripMenuItemLanguage4, "mIDateiSpeichernUnter", "Speichern unter")
        ' Separators are assigned directly because Eintrag accepts only ToolStripMenuItemLanguage
        ' items.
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
        ' This fixes the Export submenu to these nine entries in this order, from Adulo to the ERP
        ' order entry. Anything else the designer had put under Export is removed.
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
        ' Made visible explicitly before it is attached below.
        mIBearbeitenDatenbankenAngebotsdaten.Visible = True
        ' Add is used instead of Unterpunkte so that the other Datenbanken entries stay in place.
        ' Angebotsdaten ends up after them.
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
        ' This is the only entry of type ToolStripMenuItemLanguageEntry. Its default caption is a
        ' language name, "Deutsch", rather than a command.
        mIEinstellungenLanguage = Eintrag(ToolStripMenuItemLanguageEntry1, "mIEinstellungenLanguage", "Deutsch")
        ' In the rebuilt settings menu, the separator keeps the language entry apart from the six
        ' settings dialogs above it.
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
        ' The Support submenu is rebuilt to hold TeamViewer alone.
        Unterpunkte(miHilfeSupport, miHilfeSupportTeamViewer)
        mIHilfeInfo = Eintrag(ToolStripMenuItemLanguage36, "mIHilfeInfo", "Info")
        mIHilfeEula = Eintrag(ToolStripMenuItemLanguage37, "mIHilfeEula", "Lizenzvertrag")
        mIHilfeLizenzverwaltung = Eintrag(ToolStripMenuItemLanguage38, "mIHilfeLizenzverwaltung", "Lizenzverwaltung")

        ' Dachauswahl and Update are top-level items set up through Eintrag like the menus above.
        ' Only Update gets a click handler in verbindeMenu.
        miDachauswahl = Eintrag(ToolStripTopMenuItemLanguage6, "miDachauswahl", "Dachauswahl")
        miUpdate = Eintrag(ToolStripTopMenuItemLanguage7, "miUpdate", "Update")
    End Sub

    ''' <summary>Opens p_Dialog modally over the main window and disposes of it when it closes.</summary>
    Friend Sub oeffneDialog(ByVal p_Dialog As Form)
        ' Using disposes the dialog once ShowDialog returns. Because each handler passes a new
        ' instance, nothing a dialog holds carries over to its next opening.
        Using p_Dialog
            ' Passing Me makes the main window the owner, and the call blocks until the dialog
            ' closes.
            p_Dialog.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>What each entry does when it is clicked.</summary>
    Private Sub verbindeMenu()
        ' The lambdas take no parameters, so VB's relaxed delegate conversion lets them serve as
        ' Click handlers that ignore sender and e. Every click builds a fresh form for
        ' oeffneDialog.
        AddHandler mIBearbeitenDatenbankenPVModule.Click, Sub() oeffneDialog(New FrmPVModule())
        AddHandler mIBearbeitenDatenbankenPVSpeicher.Click, Sub() oeffneDialog(New Galnelio.FrmPVSpeicher())
        AddHandler mIBearbeitenDatenbankenWechselrichter.Click, Sub() oeffneDialog(New Galnelio.FrmWechselrichter())
        AddHandler mIBearbeitenDatenbankenKundendaten.Click, Sub() oeffneDialog(New Galnelio.Controls.FrmKundendaten())
        AddHandler mIBearbeitenDatenbankenAnsprechpartner.Click, Sub() oeffneDialog(New FrmAnsprechpartner())
        AddHandler mIBearbeitenDatenbankenModulverteiler.Click, Sub() oeffneDialog(New FrmModulverteiler())
        AddHandler mIBearbeitenDatenbankenAngebotsdaten.Click, Sub() oeffneDialog(New FrmAngebotdaten())
        AddHandler mIEinstellungenProgramm.Click, Sub() oeffneDialog(New Galnelio.FrmProgrammSetting())
        AddHandler mIEinstellungenAnwenderdaten.Click, Sub() oeffneDialog(New Galnelio.Forms.FrmAnwenderdaten())
        ' The Help entry and the top-level Update item open the same update dialog, each as its
        ' own new instance.
        AddHandler mIHilfeInternetUpdate.Click, Sub() oeffneDialog(New FrmInternetUpdate())
        AddHandler miUpdate.Click, Sub() oeffneDialog(New FrmInternetUpdate())
        ' The license assistant is called directly, not through oeffneDialog. It gets the
        ' application's company, product and version, plus the executable's file creation time
        ' read at the moment of the click.
        AddHandler mIHilfeLizenzverwaltung.Click, Sub() Galnelio.Lizenz.ModProgrammstart.showAktivierungsAssistent(Application.CompanyName, Application.ProductName, Application.ProductVersion, IO.File.GetCreationTime(Application.ExecutablePath))
        ' Close runs the form's normal closing sequence, so any FormClosing handling still
        ' applies.
        AddHandler mIDateiBeenden.Click, Sub() Close()
        ' From here on, the entries only raise events and leave the work to whoever subscribes to
        ' them. If an event has no subscriber, RaiseEvent does nothing and the click has no
        ' effect.
        AddHandler mIDateiProjektNeu.Click, Sub() RaiseEvent neuesProjektAnlegen()
        AddHandler miDateiProjektOeffnenWelroNo.Click, Sub() RaiseEvent oeffneProjekt()
        AddHandler mIDateiImport_pv_web_Projekt.Click, Sub() RaiseEvent eventImportPV_Web_Projekt()
        AddHandler mIDateiImportIpadDaten.Click, Sub() RaiseEvent eventImportIpadDatenStart()
        AddHandler mIDateiExport_Renusol.Click, Sub() RaiseEvent eventRenusolExport()
        AddHandler mIDateiExportWelroNoStueckliste.Click, Sub() RaiseEvent eventStuecklisteStuecklistenExportStart()
        AddHandler mIDateiExportCADDatei.Click, Sub() RaiseEvent eventCADExportStart()
        AddHandler mIDateiExportPVModuleiPad.Click, Sub() RaiseEvent eventPVModuleiPadExportStart()
        AddHandler mIDateiExport_Obrotor.Click, Sub() RaiseEvent eventObrotorExport()
        AddHandler mIDateiERPBestellungAbschliessen.Click, Sub() RaiseEvent eventERPExportStart()
        ' Print preview and Projekt drucken raise the same event, so a listener cannot tell which
        ' of the two entries was clicked.
        AddHandler mIDateiDruckenVorschau.Click, Sub() RaiseEvent starteAusdruckVomMenuItemAus()
        AddHandler mIDateiProjektDrucken.Click, Sub() RaiseEvent starteAusdruckVomMenuItemAus()
        ' The proxy, project, user and parts-list settings are raised as events, unlike Programm
        ' and Anwenderdaten above, which open their dialogs directly.
        AddHandler mIEinstellungenProxy.Click, Sub() RaiseEvent SetzeProxyServer()
        AddHandler mIEinstellungenProjekt.Click, Sub() RaiseEvent SetzeEinstellungenProjekt()
        AddHandler mIEinstellungenBenutzer.Click, Sub() RaiseEvent SetzeEinstellungenBenutzer()
        AddHandler mIEinstellungenStueckliste.Click, Sub() RaiseEvent SetzeEinstellungenStuecklistenExport()
        AddHandler mIHilfeHandbuch.Click, Sub() RaiseEvent HandbuchOeffnen()
        AddHandler mIHilfeAufnahmebogen.Click, Sub() RaiseEvent AufnahmebogenOeffnen()
        AddHandler mIHilfeAufnahmebogenErgaenzung.Click, Sub() RaiseEvent AufnahmebogenErgaenzungOeffnen()
        AddHandler mIHilfeChangelog.Click, Sub() RaiseEvent ChangelogOeffnen()
        AddHandler mIHilfeEula.Click, Sub() RaiseEvent EulaOeffnen()
    End Sub

End Class
