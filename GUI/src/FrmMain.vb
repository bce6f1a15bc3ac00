' Declares one part of the partial Windows Forms class FrmMain: the child controls the form hosts,
' a few private state fields, and well over a hundred public events. Only declarations appear
' here, with no method bodies. Controls and helper objects sit in WithEvents fields so that
' Handles clauses can bind to their events. Each public event is typed by its own named delegate,
' so a subscriber's method must match that delegate's signature exactly. Every private field
' starts at its type's default value until some code assigns it.
#Region "Imports"


Imports Galnelio.Controls
Imports Galnelio.Helper
Imports Galnelio.Berechnung
Imports Galnelio.Wirtschaftlichkeit
Imports Galnelio.Artikel
Imports Galnelio.Dachzeichnung
Imports Galnelio.Auslegung
Imports Galnelio.CAD
Imports Galnelio.Drucken
Imports Galnelio.Serialisation
Imports Galnelio.Lizenz


#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds Nothing until something assigns it, so any code that walks or disposes this container
    ''' has to test for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Friend access makes these controls reachable from any code in the same assembly, not
    ''' only from this form. WithEvents means that assigning a new instance to one of these fields
    ''' unbinds the Handles handlers from the old control and binds them to the new one. Setting a
    ''' field to Nothing silently stops those handlers.
    ''' </summary>
    Friend WithEvents miUpdate As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    Friend WithEvents miDachauswahl As Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage
    Friend WithEvents userBanner As Galnelio.Controls.UserBanner
    Friend WithEvents navRegisterkarten As Galnelio.Controls.Navigation.RegisterkartenScrollable
    Friend WithEvents subNavUserPVObjektPosition As Galnelio.Controls.PVObjektPosition
    Friend WithEvents subNavUserWizard As Galnelio.Controls.Navigation.UserNavWizard
    Friend WithEvents subNavUserSubNavHistory As Galnelio.Controls.Navigation.UserSubNavHistory
    ''' <summary>
    ''' These two types are both named UserControl but are written fully qualified. That
    ''' qualification makes them resolve to the Galnelio types rather than to
    ''' System.Windows.Forms.UserControl, which this class already inherits from through Form.
    ''' Shortening the names could make them ambiguous.
    ''' </summary>
    Friend WithEvents subNavUserStatusMonitor As Galnelio.Controls.StatusMonitor.UserControl
    Friend WithEvents subNavUserQuicktip As Galnelio.Controls.Quicktip.UserControl
    Friend WithEvents navUserMainFrameUserContainer As Galnelio.Controls.Navigation.UserMainFrame
    Friend WithEvents panContentDummy As Galnelio.Controls.Panel
    Friend WithEvents navUserSubNavContainer As Galnelio.Controls.Navigation.UserSubNav
    ''' <summary>
    ''' The right and left scroller pictures are separate fields of the same Galnelio PictureBox
    ''' type. Each has its own WithEvents binding, so a handler written for one does not fire for
    ''' the other unless both are listed.
    ''' </summary>
    Friend WithEvents picScrollerNachRechtsNavUserSubNavContainer As Galnelio.Controls.PictureBox
    Friend WithEvents picScrollerNachLinksNavUserSubNavContainer As Galnelio.Controls.PictureBox
    Friend WithEvents panPicScroller As Galnelio.Controls.Panel
    Friend WithEvents subNavQuickNav As Galnelio.Controls.Navigation.UserQuickNav
    Friend WithEvents navUserHelpFrameUserContainer As Galnelio.Controls.Navigation.UserHelpFrame

    ''' <summary>
    ''' Public events are this form's outward interface: outside code subscribes with AddHandler or
    ''' through a WithEvents variable of type FrmMain. RaiseEvent on an event with no subscriber
    ''' does nothing and raises no error. With several subscribers, they run one after another on
    ''' the raising thread, in the order they were attached.
    ''' </summary>
    Public Event initFirmenEinstellung As initFirmenEinstellungEventHandler
    Public Event setStatusMonitorErtragProjekt_kWh As setStatusMonitorErtragProjekt_kWhEventHandler
    Public Event setzeStatusMonitor As setzeStatusMonitorEventHandler
    Public Event resetStatusMonitor As resetStatusMonitorEventHandler
    Public Event pruefeProjektAufAktualitaet As pruefeProjektAufAktualitaetEventHandler
    Public Event oeffneProjekt As oeffneProjektEventHandler
    Public Event oeffneProjektMitName As oeffneProjektMitNameEventHandler
    Public Event SetzeEinstellungenProgramm As SetzeEinstellungenProgrammEventHandler
    Public Event SetzeEinstellungenProjekt As SetzeEinstellungenProjektEventHandler
    Public Event SetzeEinstellungenBenutzer As SetzeEinstellungenBenutzerEventHandler
    Public Event SetzeEinstellungenStuecklistenExport As SetzeEinstellungenStuecklistenExportEventHandler
    ''' <summary>
    ''' Several names in this block begin with "event" while their neighbours do not. Names carry no
    ''' meaning in the language, so subscribers and RaiseEvent calls must use each name exactly as
    ''' written, including spellings such as eventSetMulitpageAnzahl.
    ''' </summary>
    Public Event eventStuecklisteStuecklistenExportStart As eventStuecklisteStuecklistenExportStartEventHandler
    Public Event eventCADExportStart As eventCADExportStartEventHandler
    Public Event eventPVModuleiPadExportStart As eventPVModuleiPadExportStartEventHandler
    Public Event eventImportIpadDatenStart As eventImportIpadDatenStartEventHandler
    Public Event eventImportPV_Web_Projekt As eventImportPV_Web_ProjektEventHandler
    Public Event eventERPExportStart As eventERPExportStartEventHandler
    Public Event eventRenusolExport As eventRenusolExportEventHandler
    Public Event eventObrotorExport As eventObrotorExportEventHandler
    Public Event eventSchreibeWerteVonPraesentationAufGui As eventSchreibeWerteVonPraesentationAufGuiEventHandler
    Public Event eventDruckAuswahlChanged As eventDruckAuswahlChangedEventHandler
    Public Event eventDatumsTypFuerAusdruckeChanged As eventDatumsTypFuerAusdruckeChangedEventHandler
    Public Event eventStarteProjektAusdruck As eventStarteProjektAusdruckEventHandler
    Public Event eventStarteSchnellauslegungsAusdruck As eventStarteSchnellauslegungsAusdruckEventHandler
    Public Event eventSetMulitpageAnzahl As eventSetMulitpageAnzahlEventHandler
    Public Event eventStarteErweiterung As eventStarteErweiterungEventHandler
    Public Event eventStarteEigeneSeiten As eventStarteEigeneSeitenEventHandler
    Public Event eventStarteDachNotizen As eventStarteDachNotizenEventHandler
    Public Event eventStarteAngebotstext As eventStarteAngebotstextEventHandler
    ''' <summary>
    ''' Events whose names start with test or teste are ordinary events like the rest. A Visual
    ''' Basic event cannot return a value, so any answer a subscriber gives has to travel back
    ''' through the delegate's parameters.
    ''' </summary>
    Public Event testErweiterungenVorhanden As testErweiterungenVorhandenEventHandler
    Public Event testeWirtschaftlichkeit As testeWirtschaftlichkeitEventHandler
    Public Event testeAuslegung As testeAuslegungEventHandler
    Public Event testeACAnschlussplan As testeACAnschlussplanEventHandler
    Public Event testGeneratorInfo As testGeneratorInfoEventHandler
    Public Event testStueckliste As testStuecklisteEventHandler
    Public Event testeSchatten As testeSchattenEventHandler
    Public Event testeEigeneSeiten As testeEigeneSeitenEventHandler
    Public Event testeIpadImport As testeIpadImportEventHandler
    Public Event testeAkkuDiagramme As testeAkkuDiagrammeEventHandler
    Public Event eventDachauswahlGeandert As eventDachauswahlGeandertEventHandler

    ''' <summary>
    ''' Both flags start False and keep that value until other code sets them. Nothing resets them
    ''' automatically between uses.
    ''' </summary>
    Private wurdeDachVollbelegt As Boolean
    Private m_FirstStart As Boolean
    ''' <summary>
    ''' The field has the same name as its type, Galnelio.Auslegung.Verschaltung. Inside this class
    ''' the bare name Verschaltung therefore means this field, which stays Nothing until an instance
    ''' is assigned. Assigning one also wires any Handles clauses that name this field.
    ''' </summary>
    Friend WithEvents Verschaltung As Galnelio.Auslegung.Verschaltung

    ''' <summary>
    ''' This second block of events is declared after some fields rather than alongside the first
    ''' block. Placement inside a class has no effect on behaviour, so events can be regrouped
    ''' without touching subscribers.
    ''' </summary>
    Public Event neuesProjektAnlegen As neuesProjektAnlegenEventHandler
    Public Event SelectedIDChanged As SelectedIDChangedEventHandler
    Public Event DoHistoryNextFrmMain As DoHistoryNextFrmMainEventHandler
    Public Event DoHistoryPreFrmMain As DoHistoryPreFrmMainEventHandler
    ''' <summary>
    ''' The spelling Kominationen is part of these event names. It must be reproduced exactly
    ''' wherever they are raised or handled, and correcting it in one place only breaks the link.
    ''' </summary>
    Public Event eventUserFilterWechselrichterWerteLaden As eventUserFilterWechselrichterWerteLadenEventHandler
    Public Event eventUserFilterWechselrichterWerteSpeichern As eventUserFilterWechselrichterWerteSpeichernEventHandler
    Public Event eventUserFilterWechselrichterTesterAuslegungMoeglich As eventUserFilterWechselrichterTesterAuslegungMoeglichEventHandler
    Public Event eventUserFilterWechselrichterTesterSindBenutzerWechselrichterVorhanden As eventUserFilterWechselrichterTesterSindBenutzerWechselrichterVorhandenEventHandler
    Public Event eventUserFilterWechselrichterStartBerechnungDerKominationen As eventUserFilterWechselrichterStartBerechnungDerKominationenEventHandler
    Public Event eventUserFilterWechselrichterBerechnungDerKominationenAbbrechen As eventUserFilterWechselrichterBerechnungDerKominationenAbbrechenEventHandler
    Public Event eventTesterAuslegungMoeglich_und_Noch_Keine_Auslegung_Vorhanden As eventTesterAuslegungMoeglich_und_Noch_Keine_Auslegung_VorhandenEventHandler
    Public Event eventUserFilterWechselrichterBerechnungDerKominationenBeendet As eventUserFilterWechselrichterBerechnungDerKominationenBeendetEventHandler
    Public Event SchreibeKombinationInProjektFrmMain As SchreibeKombinationInProjektFrmMainEventHandler
    Public Event AuslegungsErgenisseVonProjektAufDieGuiFrmMain As AuslegungsErgenisseVonProjektAufDieGuiFrmMainEventHandler
    Public Event AkkuAuslegungsErgenisseVonProjektAufDieGuiFrmMain As AkkuAuslegungsErgenisseVonProjektAufDieGuiFrmMainEventHandler
    ''' <summary>
    ''' Despite the frmMain_ prefix, which resembles a generated handler name, these four are events
    ''' declared by this form, not handlers of it.
    ''' </summary>
    Public Event frmMain_VerkabelungVonProjektAufDieGui As frmMain_VerkabelungVonProjektAufDieGuiEventHandler
    Public Event frmMain_userVerkabelung_holeGueltigeKabelAusDatenbank As frmMain_userVerkabelung_holeGueltigeKabelAusDatenbankEventHandler
    Public Event frmMain_userVerkabelung_SetzeKabelstreckeundBerechneWerte As frmMain_userVerkabelung_SetzeKabelstreckeundBerechneWerteEventHandler
    Public Event frmMain_SetzeDefaultVerkabelung As frmMain_SetzeDefaultVerkabelungEventHandler
    Public Event SetzeProxyServer As SetzeProxyServerEventHandler
    Public Event StartInternetUpdate As StartInternetUpdateEventHandler
    Public Event SetzeAnwenderdaten As SetzeAnwenderdatenEventHandler
    Public Event SetzeDatenbankenPVModule As SetzeDatenbankenPVModuleEventHandler
    Public Event SetzeDatenbankenPVSpeicher As SetzeDatenbankenPVSpeicherEventHandler
    Public Event SetzeDatenbankenWechselrichter As SetzeDatenbankenWechselrichterEventHandler
    Public Event SetzeDatenbankenKundendaten As SetzeDatenbankenKundendatenEventHandler
    Public Event SetzeDatenbankenAnsprechpartner As SetzeDatenbankenAnsprechpartnerEventHandler
    Public Event SetzeDatenbankenModulverteiler As SetzeDatenbankenModulverteilerEventHandler
    Public Event SetzeDatenbankenenAngebotdaten As SetzeDatenbankenenAngebotdatenEventHandler
    Public Event zeigeProgrammEinstellungenAn As zeigeProgrammEinstellungenAnEventHandler
    Public Event SchreibeKundenDatenAufGui As SchreibeKundenDatenAufGuiEventHandler
    Public Event LeseKundenDatenVonGui As LeseKundenDatenVonGuiEventHandler
    Public Event SchreibeProjektDatenAufGui As SchreibeProjektDatenAufGuiEventHandler
    Public Event ProjektDatenZuKundenDaten As ProjektDatenZuKundenDatenEventHandler
    Public Event AnsprechpartnerHolen As AnsprechpartnerHolenEventHandler
    Public Event KundenDatenZuProjektDaten As KundenDatenZuProjektDatenEventHandler
    Public Event LeseProjektDatenVonGui As LeseProjektDatenVonGuiEventHandler
    Public Event speicherKundendatenInDB As speicherKundendatenInDBEventHandler
    Public Event holeAlleKundendaten As holeAlleKundendatenEventHandler
    Public Event WRFilterAuswerten As WRFilterAuswertenEventHandler
    Public Event SchreibePVModuleAufGui As SchreibePVModuleAufGuiEventHandler
    Public Event LesePVModuleFilterVonProjekt As LesePVModuleFilterVonProjektEventHandler
    Public Event speicherPVModuleFilterInProjekt As speicherPVModuleFilterInProjektEventHandler
    Public Event LesePVModulDatenVonGui As LesePVModulDatenVonGuiEventHandler
    Public Event SelektierePVModulAufGui As SelektierePVModulAufGuiEventHandler
    Public Event PVModulChangedDatenVonGui As PVModulChangedDatenVonGuiEventHandler
    ''' <summary>
    ''' These economic-calculation events are independent of each other. Raising
    ''' WirtschaftlichkeitsSetting_Changed does not notify subscribers of
    ''' eventWirtschaftlichkeitsDatenSpeichern or of any other member of this group.
    ''' </summary>
    Public Event WirtschaftlichkeitsSetting_Changed As WirtschaftlichkeitsSetting_ChangedEventHandler
    Public Event userWirtschaftlichkeitsbetrachtungDatenHolenFuerEinstellung As userWirtschaftlichkeitsbetrachtungDatenHolenFuerEinstellungEventHandler
    Public Event userWirtschaftlichkeitsbetrachtungDatenHolen As userWirtschaftlichkeitsbetrachtungDatenHolenEventHandler
    Public Event WirtschaftlichkeitPVProfitProjektHolen As WirtschaftlichkeitPVProfitProjektHolenEventHandler
    Public Event WirtschaftlichkeitsDatenHolenFuerKreditkonditionen As WirtschaftlichkeitsDatenHolenFuerKreditkonditionenEventHandler
    Public Event eventWirtschaftlichkeitsDatenSpeichern As eventWirtschaftlichkeitsDatenSpeichernEventHandler
    Public Event eventMenuDachzeichnungIstStarfixIV As eventMenuDachzeichnungIstStarfixIVEventHandler
    Public Event eventMenuDachzeichnungHoleGeneratorMontage As eventMenuDachzeichnungHoleGeneratorMontageEventHandler
    Public Event eventMenuDachzeichnungSindModuleVorhandenUndStatikUngueltigOderDeaktiviert As eventMenuDachzeichnungSindModuleVorhandenUndStatikUngueltigOderDeaktiviertEventHandler
    Public Event SchreibeGeneratorDatenAufGeneratorDatenGui As SchreibeGeneratorDatenAufGeneratorDatenGuiEventHandler
    Public Event LeseGeneratorDatenVonGeneratorDatenGui As LeseGeneratorDatenVonGeneratorDatenGuiEventHandler
    Public Event NeuDachAdded As NeuDachAddedEventHandler
    Public Event SchreibeGeneratorDatenAufDachZeichnungGui As SchreibeGeneratorDatenAufDachZeichnungGuiEventHandler
    Public Event LeseGeneratorDatenVonDachZeichnungGUI As LeseGeneratorDatenVonDachZeichnungGUIEventHandler
    Public Event GestellsystemUndDachartAufGUISchreiben As GestellsystemUndDachartAufGUISchreibenEventHandler
    Public Event GestellsystemChanged As GestellsystemChangedEventHandler
    Public Event RoofpointPositionChanged As RoofpointPositionChangedEventHandler
    Public Event eventSelectedModulChanged As eventSelectedModulChangedEventHandler
    Public Event SelectedPVDisturbObjectChanged As SelectedPVDisturbObjectChangedEventHandler
    Public Event GeneratorDachEindeckungChanged As GeneratorDachEindeckungChangedEventHandler
    Public Event DachobjekteAnzahlChanged As DachobjekteAnzahlChangedEventHandler
    Public Event ModuleAnzahlChanged As ModuleAnzahlChangedEventHandler
    Public Event RoofSelectedChanged As RoofSelectedChangedEventHandler
    Public Event AbstandZwischenDenPVModulenBerechnen As AbstandZwischenDenPVModulenBerechnenEventHandler
    Public Event DachdatenSpeichern As DachdatenSpeichernEventHandler
    Public Event WartungsgangChanged As WartungsgangChangedEventHandler
    Public Event StandortChanged As StandortChangedEventHandler
    Public Event LieferantChanged As LieferantChangedEventHandler
    Public Event HoleLieferantVonStandort As HoleLieferantVonStandortEventHandler
    Public Event SchreibeStandortAufGui As SchreibeStandortAufGuiEventHandler
    Public Event StadtabstandWechseln As StadtabstandWechselnEventHandler
    Public Event KuestenabstandWechseln As KuestenabstandWechselnEventHandler
    Public Event TieflandWechseln As TieflandWechselnEventHandler
    Public Event LasteingabeWechseln As LasteingabeWechselnEventHandler
    Public Event GelaendeKategorieChanged As GelaendeKategorieChangedEventHandler
    Public Event WindlastzoneChanged As WindlastzoneChangedEventHandler
    Public Event SchneelastzoneChanged As SchneelastzoneChangedEventHandler
    Public Event StandortHoleBenutzerHNNAusProjekt As StandortHoleBenutzerHNNAusProjektEventHandler
    Public Event StandortSetzeZurueckBenutzerHNNAusProjekt As StandortSetzeZurueckBenutzerHNNAusProjektEventHandler
    Public Event StandortSchreibeBenutzerHNNInProjekt As StandortSchreibeBenutzerHNNInProjektEventHandler
    ''' <summary>
    ''' isOnLoading is declared as an event, not as a Boolean property. Reading it as a value does
    ''' not compile; it can only be raised or subscribed to.
    ''' </summary>
    Public Event isOnLoading As isOnLoadingEventHandler
    Public Event SchreibeBillOfMatierialsAufGui As SchreibeBillOfMatierialsAufGuiEventHandler
    Public Event StartStuecklistenExport As StartStuecklistenExportEventHandler
    Public Event StartStuecklistenAusdruck As StartStuecklistenAusdruckEventHandler
    Public Event StartStuecklistenAusdruckVorschau As StartStuecklistenAusdruckVorschauEventHandler
    ''' <summary>
    ''' The names holeArtiekelmitArtikelgruppe and FuegeArtiekelzuDifferenzStueckliste carry the
    ''' spelling Artiekel. That spelling is binding for every subscriber and every RaiseEvent call.
    ''' </summary>
    Public Event holeArtiekelmitArtikelgruppe As holeArtiekelmitArtikelgruppeEventHandler
    Public Event FuegeArtiekelzuDifferenzStueckliste As FuegeArtiekelzuDifferenzStuecklisteEventHandler
    Public Event SetzeStuecklisteZurueck As SetzeStuecklisteZurueckEventHandler
    Public Event SchreibeManuelleBillOfMatierialsAufGui As SchreibeManuelleBillOfMatierialsAufGuiEventHandler
    ''' <summary>
    ''' Because events cannot return results, these Get events can hand data back only through their
    ''' delegate parameters. Examples are a ByRef argument or a mutable object the subscriber fills
    ''' in. With no subscriber attached, such an argument keeps whatever value the raiser passed in.
    ''' </summary>
    Public Event GetAenderungsdatum As GetAenderungsdatumEventHandler
    Public Event GetKundendaten As GetKundendatenEventHandler
    Public Event GetProjektdaten As GetProjektdatenEventHandler
    Public Event GetAnwenderdaten As GetAnwenderdatenEventHandler
    Public Event GetAnlagengroesse As GetAnlagengroesseEventHandler
    Public Event GetAnlagengroesseByStueckliste As GetAnlagengroesseByStuecklisteEventHandler
    Public Event GetMaterialliste As GetMateriallisteEventHandler
    ''' <summary>
    ''' GetPreiskalkulationWerte and GetPreiskalkulationsWerte are two distinct events whose names
    ''' differ by one letter. A handler attached to one is never called when the other is raised.
    ''' </summary>
    Public Event GetPreiskalkulationWerte As GetPreiskalkulationWerteEventHandler
    Public Event GetPreiskalkulationsWerte As GetPreiskalkulationsWerteEventHandler
    Public Event SetPreiskalkulationWerte As SetPreiskalkulationWerteEventHandler
    Public Event GetStuecklisteGesamtpreis As GetStuecklisteGesamtpreisEventHandler

    ''' <summary>
    ''' This reference stays Nothing until it is assigned, so reading its members before then throws
    ''' a NullReferenceException.
    ''' </summary>
    Private m_FirmenEinstellungen As FirmenEinstellungen

    Public Event eventBindingDelegations As eventBindingDelegationsEventHandler

    ''' <summary>
    ''' m_wizardIndex starts at 0 while m_wizardTable starts as Nothing. Reading the table through
    ''' the index before a list is assigned throws a NullReferenceException. Once a list exists, the
    ''' index must lie between 0 and Count - 1; for example, with three rows, index 3 throws an
    ''' ArgumentOutOfRangeException. Each String() row may itself have any length or be Nothing.
    ''' </summary>
    Private m_wizardIndex As Integer
    Private m_wizardTable As List(Of String())

    Public Event starteAusdruckVomMenuItemAus As starteAusdruckVomMenuItemAusEventHandler

    ''' <summary>
    ''' This helper object is held WithEvents, so events it raises reach this form's Handles clauses
    ''' only while the field points at that very instance.
    ''' </summary>
    Friend WithEvents StatusMedlungEventHandlingObj As Galnelio.Controls.StatusMonitor.EventHandling

    Public Event eventTesteSpeicherOptimiert As eventTesteSpeicherOptimiertEventHandler

    ''' <summary>
    ''' Like the status helper above, this is bound WithEvents. Replacing the instance moves every
    ''' Handles binding to the new object.
    ''' </summary>
    Friend WithEvents QuickTipEventHandlingObj As Galnelio.Controls.Quicktip.EventHandling

    ''' <summary>
    ''' Event_SaveStatusFilterSave breaks the naming pattern of its neighbours but behaves like
    ''' every other event here.
    ''' </summary>
    Public Event Event_SaveStatusFilterSave As Event_SaveStatusFilterSaveEventHandler
    Public Event HandbuchOeffnen As HandbuchOeffnenEventHandler
    Public Event EulaOeffnen As EulaOeffnenEventHandler
    Public Event AufnahmebogenOeffnen As AufnahmebogenOeffnenEventHandler
    Public Event AufnahmebogenErgaenzungOeffnen As AufnahmebogenErgaenzungOeffnenEventHandler
    Public Event ChangelogOeffnen As ChangelogOeffnenEventHandler
    Public Event testeBenutzerPVModuleVorhanden As testeBenutzerPVModuleVorhandenEventHandler
    Public Event testeBenutzerWechselrichterVorhanden As testeBenutzerWechselrichterVorhandenEventHandler
    Public Event schreibeProjektWerteAufDieGui As schreibeProjektWerteAufDieGuiEventHandler
    ''' <summary>
    ''' The cable and fuse events come in parallel sets whose names differ only by a marker such as
    ''' WR, UV, HV, Zaehler or NZ, and by Art versus Stufe. Each is a separate event, so raising one
    ''' never reaches handlers of another. A subscriber that cares about all of them must attach to
    ''' each one individually.
    ''' </summary>
    Public Event Kabelquerschnitt_AbWR_Changed As Kabelquerschnitt_AbWR_ChangedEventHandler
    Public Event Kabellaenge_AbWR_Changed As Kabellaenge_AbWR_ChangedEventHandler
    Public Event GetAnzahlPhasen As GetAnzahlPhasenEventHandler
    Public Event GetAnschlussPlan As GetAnschlussPlanEventHandler
    Public Event BeschaltungPhasen_AbWR_Changed As BeschaltungPhasen_AbWR_ChangedEventHandler
    Public Event KabelmaterialWR_Changed As KabelmaterialWR_ChangedEventHandler
    Public Event VerlegeartWR_Changed As VerlegeartWR_ChangedEventHandler
    Public Event KabelmaterialUV_Changed As KabelmaterialUV_ChangedEventHandler
    Public Event VerlegeartUV_Changed As VerlegeartUV_ChangedEventHandler
    Public Event SetMaxAnzahlUV As SetMaxAnzahlUVEventHandler
    Public Event Kabellaenge_AbUV_Changed As Kabellaenge_AbUV_ChangedEventHandler
    Public Event Kabelquerschnitt_AbUV_Changed As Kabelquerschnitt_AbUV_ChangedEventHandler
    Public Event SetWRaufUV As SetWRaufUVEventHandler
    Public Event Kabelquerschnitt_AbHV_Changed As Kabelquerschnitt_AbHV_ChangedEventHandler
    Public Event Kabellaenge_AbHV_Changed As Kabellaenge_AbHV_ChangedEventHandler
    Public Event VerlegeartHV_Changed As VerlegeartHV_ChangedEventHandler
    Public Event KabelmaterialHV_Changed As KabelmaterialHV_ChangedEventHandler
    Public Event Kabelquerschnitt_AbZaehler_Changed As Kabelquerschnitt_AbZaehler_ChangedEventHandler
    Public Event Kabellaenge_AbZaehler_Changed As Kabellaenge_AbZaehler_ChangedEventHandler
    Public Event VerlegeartZaehler_Changed As VerlegeartZaehler_ChangedEventHandler
    Public Event KabelmaterialZaehler_Changed As KabelmaterialZaehler_ChangedEventHandler
    Public Event SicherungArt_WR_Changed As SicherungArt_WR_ChangedEventHandler
    Public Event SicherungStufe_WR_Changed As SicherungStufe_WR_ChangedEventHandler
    Public Event SicherungArt_HV_Changed As SicherungArt_HV_ChangedEventHandler
    Public Event SicherungStufe_HV_Changed As SicherungStufe_HV_ChangedEventHandler
    Public Event SicherungArt_NZ_Changed As SicherungArt_NZ_ChangedEventHandler
    Public Event SicherungStufe_NZ_Changed As SicherungStufe_NZ_ChangedEventHandler
    Public Event SicherungArt_Zaehler_Changed As SicherungArt_Zaehler_ChangedEventHandler
    Public Event SicherungStufe_Zaehler_Changed As SicherungStufe_Zaehler_ChangedEventHandler
    Public Event NASchutz_Changed As NASchutz_ChangedEventHandler
    ''' <summary>
    ''' These two events follow the same rules as the others: no return value, and nothing happens
    ''' if they are raised with no subscriber attached.
    ''' </summary>
    Public Event eventGeneratorDatenHolen As eventGeneratorDatenHolenEventHandler
    Public Event eventGetNaechsteFarbe As eventGetNaechsteFarbeEventHandler

    ''' <summary>
    ''' Color is a structure, so both fields start as Color.Empty rather than Nothing and keep that
    ''' value until assigned.
    ''' </summary>
    Private ColPfeilOben As Color
    Private ColPfeilUnten As Color
    ''' <summary>
    ''' This offset is a signed Integer that starts at 0 and holds whatever value is last written to
    ''' it.
    ''' </summary>
    Private m_HorizontalScrollOffset As Integer
    ''' <summary>
    ''' The three flags are independent and all start False. Setting or clearing one leaves the
    ''' others unchanged, so each must be reset on its own.
    ''' </summary>
    Private m_StrgPressed As Boolean
    Private m_ShiftPressed As Boolean
    Private m_AltPressed As Boolean
End Class
