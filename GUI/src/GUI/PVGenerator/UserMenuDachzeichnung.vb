Imports Galnelio.Controls.Menue

Namespace GUI.PVGenerator

    ''' <summary>
    ''' The menu bar of the roof drawing: InitializeComponent builds its entries under generic names,
    ''' and they stand here under the names that tell what each does. The roof drawing page
    ''' (UserDachZeichnung) handles them.
    ''' </summary>
    Partial Public Class UserMenuDachzeichnung

        ''' <summary>
        ''' Builds the bar and then gives its items their working names; the roof drawing's handlers
        ''' reach every entry through those names, so both steps must have run before any handler is
        ''' attached.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            ' Must follow InitializeComponent: benenneMenu reads the generic items it creates, and
            ' called earlier each of them would still be Nothing, so Eintrag would fail on its
            ' first p_Eintrag.Name.
            benenneMenu()
        End Sub

        ''' <summary>The entry under p_Name with its default text, shown as text (the first commit holds no images for it).</summary>
        Private Shared Function Eintrag(ByVal p_Eintrag As ToolStripMenuItemLanguage, ByVal p_Name As String, ByVal p_Text As String) As ToolStripMenuItemLanguage
            ' Name and TextKey both take p_Name, so for ToolStripMenuItemSymbol1 both become
            ' "menuItemZoomPlus" while "Zoom +" goes to DefaultText.
            p_Eintrag.Name = p_Name
            p_Eintrag.DefaultText = p_Text
            p_Eintrag.TextKey = p_Name
            p_Eintrag.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            ' AutoSize lets each entry take the width its text needs, so a long text such as
            ' "Nennleistungsvorschlag mit Speicher" is not cut off.
            p_Eintrag.AutoSize = True
            ' Returns the same object it was given, so the named field and the generic field refer
            ' to one item and either name reaches it.
            Return p_Eintrag
        End Function

        ''' <summary>
        ''' Each working name becomes a second reference to an item that InitializeComponent made,
        ''' not a new item; the separators and ToolStripTextBox1 are assigned directly, without the
        ''' settings that Eintrag gives.
        ''' </summary>
        Private Sub benenneMenu()
            ' From here iconLeiste and MenuStrip1 are the same strip, so the font set next applies
            ' to the bar itself.
            iconLeiste = MenuStrip1
            ' The bar's own font, so that its entries fit the width of the drawing.
            iconLeiste.Font = Font
            menuItemZoomPlus = Eintrag(ToolStripMenuItemSymbol1, "menuItemZoomPlus", "Zoom +")
            menuItemZoomMinus = Eintrag(ToolStripMenuItemSymbol2, "menuItemZoomMinus", "Zoom -")
            menuItemSeperatorAfterZoom = ToolStripSeparator1
            ' UserDachZeichnung makes these two entries check-on-click and checked, and their
            ' check state decides whether the modules and the rack are visible.
            menuItemModulAnsicht = Eintrag(ToolStripMenuItemSymbol3, "menuItemModulAnsicht", "Module")
            menuItemGestellsystemAnsicht = Eintrag(ToolStripMenuItemSymbol4, "menuItemGestellsystemAnsicht", "Gestell")

            menuItemVerschattung = Eintrag(ToolStripMenuItemMenue, "menuItemVerschattung", "Verschattung")
            ' Jahresschatten computes shadows for months 1 to 12; its text becomes the legend's
            ' title and the title of any message about missing inputs.
            menuItemJahresschatten = Eintrag(ToolStripMenuItemMenue1, "menuItemJahresschatten", "Jahresschatten")
            menuItemMonatsschatten = Eintrag(ToolStripMenuItemMenue2, "menuItemMonatsschatten", "Monatsschatten")
            ' Each month field must hold the entry with that month's text: UserDachZeichnung binds
            ' the field named for a month to that month's number and titles the result with
            ' menuItemMonatsschatten's text plus the entry's, as in "Monatsschatten März".
            mitVerschattungMonatsschattenJanuar = Eintrag(ToolStripMenuItemListe1, "mitVerschattungMonatsschattenJanuar", "Januar")
            mitVerschattungMonatsschattenFebruar = Eintrag(ToolStripMenuItemListe2, "mitVerschattungMonatsschattenFebruar", "Februar")
            mitVerschattungMonatsschattenMaerz = Eintrag(ToolStripMenuItemListe3, "mitVerschattungMonatsschattenMaerz", "März")
            mitVerschattungMonatsschattenApril = Eintrag(ToolStripMenuItemListe4, "mitVerschattungMonatsschattenApril", "April")
            mitVerschattungMonatsschattenMai = Eintrag(ToolStripMenuItemListe5, "mitVerschattungMonatsschattenMai", "Mai")
            mitVerschattungMonatsschattenJuni = Eintrag(ToolStripMenuItemListe6, "mitVerschattungMonatsschattenJuni", "Juni")
            mitVerschattungMonatsschattenJuli = Eintrag(ToolStripMenuItemListe7, "mitVerschattungMonatsschattenJuli", "Juli")
            mitVerschattungMonatsschattenAugust = Eintrag(ToolStripMenuItemListe8, "mitVerschattungMonatsschattenAugust", "August")
            mitVerschattungMonatsschattenSeptember = Eintrag(ToolStripMenuItemListe9, "mitVerschattungMonatsschattenSeptember", "September")
            mitVerschattungMonatsschattenOktober = Eintrag(ToolStripMenuItemListe10, "mitVerschattungMonatsschattenOktober", "Oktober")
            mitVerschattungMonatsschattenNovember = Eintrag(ToolStripMenuItemListe11, "mitVerschattungMonatsschattenNovember", "November")
            mitVerschattungMonatsschattenDezember = Eintrag(ToolStripMenuItemListe12, "mitVerschattungMonatsschattenDezember", "Dezember")
            tsmiLegendeSchatten = Eintrag(ToolStripMenuItemMenue3, "tsmiLegendeSchatten", "Legende")
            ' UserDachZeichnung makes this entry check-on-click; checking it shows the shadow
            ' legend, unchecking hides it.
            tsmiSchattenLegendeAnzeigen = Eintrag(ToolStripMenuItemFunktion1, "tsmiSchattenLegendeAnzeigen", "Legende anzeigen")
            tsmiSchattenSehrHoch = Eintrag(ToolStripMenuItemFunktion2, "tsmiSchattenSehrHoch", "Schatten sehr hoch")
            tsmiSchattenHoch = Eintrag(ToolStripMenuItemFunktion3, "tsmiSchattenHoch", "Schatten hoch")
            tsmiSchattenNormal = Eintrag(ToolStripMenuItemFunktion4, "tsmiSchattenNormal", "Schatten normal")
            tsmiSchattenNiedrig = Eintrag(ToolStripMenuItemFunktion5, "tsmiSchattenNiedrig", "Schatten niedrig")
            tsmiSchattenSehrNiedrig = Eintrag(ToolStripMenuItemFunktion6, "tsmiSchattenSehrNiedrig", "Schatten sehr niedrig")
            ' Clears the shadows and resets the legend to the sun's full height scale.
            tsmiSchattenEntfernen = Eintrag(ToolStripMenuItemMenue4, "tsmiSchattenEntfernen", "Schatten entfernen")

            menuItemSeparatorAnsichtAnbauen = ToolStripSeparator3
            menuItemLabAnbauen = Eintrag(ToolStripMenuItemBeschriftung, "menuItemLabAnbauen", "Anbauen:")
            ' A text box, not a menu item, so it is taken over as it is.
            menuItemModuleAnbauenAnzahl = ToolStripTextBox1
            menuItemModulAnbauenAnzahlEinheit = Eintrag(ToolStripMenuItemEinheit, "menuItemModulAnbauenAnzahlEinheit", "Module")
            menuItemModulAnbauen = Eintrag(ToolStripMenuItemAnsicht, "menuItemModulAnbauen", "nach")
            menuItemModulAnbauenLinks = Eintrag(ToolStripMenuItemAnsicht1, "menuItemModulAnbauenLinks", "Links")
            menuItemModulAnbauenRechts = Eintrag(ToolStripMenuItemAnsicht2, "menuItemModulAnbauenRechts", "Rechts")
            menuItemModulAnbauenOben = Eintrag(ToolStripMenuItemAnsicht3, "menuItemModulAnbauenOben", "Oben")
            menuItemModulAnbauenUnten = Eintrag(ToolStripMenuItemAnsicht4, "menuItemModulAnbauenUnten", "Unten")
            menuItemSeparatorAnbauenVerschieben = ToolStripSeparator4
            menuItemModulVerschieben = Eintrag(ToolStripMenuItemAuswahl, "menuItemModulVerschieben", "Verschieben")
            menuItemModulVerschiebenLinks = Eintrag(ToolStripMenuItemAuswahl1, "menuItemModulVerschiebenLinks", "Links")
            menuItemModulVerschiebenRechts = Eintrag(ToolStripMenuItemAuswahl2, "menuItemModulVerschiebenRechts", "Rechts")
            menuItemModulVerschiebenOben = Eintrag(ToolStripMenuItemAuswahl3, "menuItemModulVerschiebenOben", "Oben")
            menuItemModulVerschiebenUnten = Eintrag(ToolStripMenuItemAuswahl4, "menuItemModulVerschiebenUnten", "Unten")
            menuItemSeparatorVerschiebenModulAdd = ToolStripSeparator5
            ' The texts of these two entries also title the message that names a missing roof or
            ' module in fuelleModule; längs lays the modules upright, quer across.
            menuItemModulAddLaengs = Eintrag(ToolStripMenuItemSymbol5, "menuItemModulAddLaengs", "Module längs")
            menuItemModulAddQuer = Eintrag(ToolStripMenuItemSymbol6, "menuItemModulAddQuer", "Module quer")
            menuItemSeparatorModulAddHistory = ToolStripSeparator6
            menuItemCut = Eintrag(ToolStripMenuItemSymbol7, "menuItemCut", "Ausschneiden")
            menuItemSeparatorBearbeitenProperties = ToolStripSeparator7
            menuItemHistoryBack = Eintrag(ToolStripMenuItemSymbol8, "menuItemHistoryBack", "Zurück")
            menuItemHistoryPre = Eintrag(ToolStripMenuItemSymbol9, "menuItemHistoryPre", "Vor")
            menuItemSeperatorStatikBerechnen = ToolStripSeparator8
            ' Its text "Statik" titles every message that berechneStatik returns about a missing
            ' input.
            menuItemStatikBerechnen = Eintrag(ToolStripMenuItemSymbol10, "menuItemStatikBerechnen", "Statik")

            ' Created by InitializeComponent but not placed on the bar, as there.
            tsmiNennleistungsvorschlagMitAkku = Eintrag(ToolStripMenuItemSymbol11, "tsmiNennleistungsvorschlagMitAkku", "Nennleistungsvorschlag mit Speicher")
            tsmiNennleistungsvorschlagOhneAkku = Eintrag(ToolStripMenuItemSymbol12, "tsmiNennleistungsvorschlagOhneAkku", "Nennleistungsvorschlag ohne Speicher")
            menuItemSeperatorNennleistungBerechnen = ToolStripSeparator12
            menuItemSeperatorVorZoom = ToolStripSeparator13
        End Sub

    End Class

End Namespace
