Imports System.Globalization
Imports Galnelio.Controls
Imports Galnelio.Wirtschaftlichkeit.Konverter
Imports Konverter = Galnelio.Wirtschaftlichkeit.Konverter
Imports Galnelio.Wirtschaftlichkeit.Konverter.Typ

Namespace GUI.Service

    ''' <summary>
    ''' The page "Wirtschaftlichkeit": the plant, its costs, taxes, depreciation, financing and
    ''' self-consumption go into the program's economics project (Projekt), whose figures and
    ''' liquidity plan GalnelioWirtschaftlichkeit computes, as the economics example calls it.
    ''' </summary>
    Partial Public Class UserWirtschaftlichkeitsFinanzierung

        ''' <summary>
        ''' The project that Anzeigen shows and Lesen writes into; while it is Nothing, Anzeigen and
        ''' Geaendert return at once, so control changes go nowhere.
        ''' </summary>
        Private m_Projekt As Konverter.Projekt
        ''' <summary>
        ''' True while Anzeigen or StartJahre writes values into the controls: the change events
        ''' those writes raise reach Geaendert, which must then not read the half-filled page back
        ''' into the project.
        ''' </summary>
        Private m_Anzeigen As Boolean
        ''' <summary>
        ''' One label per credit, in the order of KreditListe; Kredite rebuilds it with the rows,
        ''' and Berechnen writes into label i the share from GetFinanzierungsanteilByIndex(i), so
        ''' both lists must stay aligned.
        ''' </summary>
        Private ReadOnly m_Anteile As New List(Of Label)

        ''' <summary>
        ''' A new economics project with its parts as GalnelioWirtschaftlichkeit creates them; its VAT rate and depreciation
        ''' period are those of GalnelioWirtschaftlichkeit's settings, from which its engine project takes them too.
        ''' </summary>
        Friend Shared Function NeuesProjekt() As Konverter.Projekt
            ' Only the settings' VAT and MinDeprDuration are taken from this object.
            Dim einstellungen As New Galnelio.Wirtschaftlichkeit.Data.AppSettings(False)
            ' Operating costs are set to a lump sum and the credit list starts empty, so Kredite
            ' shows only the column headings for a new project.
            Dim projekt As New Konverter.Projekt() With {.WirtProjektdaten = New Projektdaten(), .WirtBetriebskosten = New Betriebskosten() With {.Betrieskostenart = BetriebskostenAngabe.Pauschal},
                                               .WirtFinanzierung = New Finanzierung() With {.KreditListe = New List(Of Kredit)()}}
            projekt.WirtFinanzierung.Steuer.Steuersatz = einstellungen.VAT
            ' The depreciation period starts at the settings' MinDeprDuration; the page offers 1
            ' to 40 years for it.
            projekt.WirtFinanzierung.Steuer.Abschreibungsdauer = einstellungen.MinDeprDuration
            Return projekt
        End Function

        ''' <summary>The economics project that the page shows and fills.</summary>
        Public Property Projekt As Konverter.Projekt
            Get
                Return m_Projekt
            End Get
            Set(ByVal value As Konverter.Projekt)
                m_Projekt = value
                ' Setting the project shows it in the controls and computes its figures at once;
                ' setting Nothing leaves the controls as they are.
                Anzeigen()
            End Set
        End Property

        Public Sub New()
            ' MonthNames has thirteen entries, the last empty for twelve-month calendars; the
            ' twelve kept make combo index i stand for month i + 1, as Anzeigen and Lesen count
            ' it.
            Dim monate As String() = CultureInfo.CurrentCulture.DateTimeFormat.MonthNames.Take(12).ToArray()
            ' Years 1 to 40, the choices for the useful life and the depreciation period.
            Dim jahre As Integer() = Enumerable.Range(1, 40).ToArray()
            ' The years of commissioning for which GalnelioWirtschaftlichkeit holds a tariff: its built-in tables and its tariff file.
            Dim tarif As New Galnelio.Wirtschaftlichkeit.datacontracts.Einspeiseverguetungsdaten()
            ' Fills tarif from the tariff file whose path the library's initialisation provides.
            Galnelio.Wirtschaftlichkeit.services.EinspeiseverguetungService.Instance.LeseXmlDateiDerEinspeiseverguetungEin(New IO.FileInfo(Galnelio.Wirtschaftlichkeit.InitKlasse.Init.GetPfadEinspeiseverguetungsdatei()), False, tarif)
            ' The commissioning years are the built-in years joined with the year names of every
            ' country in the file, without duplicates and ascending: built-in {2012, 2013} and
            ' file {2013, 2014} give 2012, 2013, 2014. Each year's Name must be numeric text,
            ' since CInt of any other string throws.
            Dim tarifjahre As Object() = New Galnelio.Wirtschaftlichkeit.Data.PaymentEeg(Nothing).GetYears().Concat(
                tarif.Laender.SelectMany(Function(l) l.Jahre).Select(Function(j) CInt(j.Name))).Distinct().OrderBy(Function(j) j).Cast(Of Object)().ToArray()

            ' Each array is one row of the group, laid out left to right by Gruppe; each helper
            ' stores its new control in the field passed ByRef, so the page's fields refer to the
            ' controls placed here.
            grpInstallation = Gruppe("grpInstallation", "Anlage",
                {Feld(tbAnlagengroesse_kWp, "tbAnlagengroesse_kWp", "Anlagengröße", "kWp")},
                {Feld(tbSpezifischerErtrag_kWh_pro_kWp, "tbSpezifischerErtrag_kWh_pro_kWp", "Spezifischer Ertrag", "kWh/kWp")},
                {Feld(labLeistungsminderung, "labLeistungsminderung", "Leistungsminderung", "%")},
                {Beschriftung(labInbetriebnahme, "labInbetriebnahme", "Inbetriebnahme", 150), Beschriftung(labInbetriebnahmeMonat, "labInbetriebnahmeMonat", "Monat", 45),
                 Auswahl(ComboInbetriebnahmeMonat, "ComboInbetriebnahmeMonat", 100, monate), Beschriftung(labInbetriebnahmeJahr, "labInbetriebnahmeJahr", "Jahr", 40),
                 Auswahl(comboInbetriebnahmeJahr, "comboInbetriebnahmeJahr", 60, tarifjahre)},
                {Beschriftung(labWirtschaftlicheNutzungsdauer, "labWirtschaftlicheNutzungsdauer", "Wirtschaftliche Nutzungsdauer [Jahre]", 250),
                 Auswahl(comboWirtschaftlicheNutzungsdauer, "comboWirtschaftlicheNutzungsdauer", 60, jahre.Cast(Of Object)().ToArray())},
                {Beschriftung(labEinspeiseverguetung, "labEinspeiseverguetung", "Einspeisevergütung", 150), Knopf(buEinspeiseverguetungBerechnen, "buEinspeiseverguetungBerechnen", "Gesetzliche Vergütung", 160)},
                Periode(labPeriode1Value, "labPeriode1Value", "Manuell", labPeriode1VonXBis, "labPeriode1VonXBis", comboPeriode1Bis, "comboPeriode1Bis"),
                Periode(labPeriode2Value, "labPeriode2Value", "Voreinstellung", labPeriode2VonXBis, "labPeriode2VonXBis", comboPeriode2Bis, "comboPeriode2Bis"),
                Periode(labPeriode3Value, "labPeriode3Value", "Nach dem EEG-Zeitraum", labPeriode3VonXBis, "labPeriode3VonXBis", comboPeriode3Bis, "comboPeriode3Bis"))

            ' In this group Lesen reads the first four fields, and Berechnen writes the other
            ' five.
            grpkosten = Gruppe("grpkosten", "Kosten",
                {Feld(labZusatzInvestionskosten, "labZusatzInvestionskosten", "Investitionskosten (netto)", "€")},
                {Feld(labZusatzBetriebskosten, "labZusatzBetriebskosten", "Betriebskosten", "% Inv./a")},
                {Feld(labBetriebskostenSteigerung, "labBetriebskostenSteigerung", "Betriebskostensteigerung", "%/a")},
                {Feld(labReparaturrueckstellung, "labReparaturrueckstellung", "Reparaturrückstellung", "€/a")},
                {Feld(labInvestitionssumme, "labInvestitionssumme", "Investitionssumme", "€")},
                {Feld(labUmsatzsteuer, "labUmsatzsteuer", "Umsatzsteuer", "€")},
                {Feld(labFinanzierungsbedarf, "labFinanzierungsbedarf", "Finanzierungsbedarf", "€")},
                {Feld(labEigenkapital, "labEigenkapital", "Eigenkapital", "€")},
                {Feld(labBetriebskosten, "labBetriebskosten", "Betriebskosten im 1. Jahr", "€")})

            ' The tax and depreciation rates are numeric fields from Zahl, so they take 0 to 1000
            ' with two decimals.
            grpSteuern = Gruppe("grpSteuern", "Steuern",
                {Haken(CheckBoxUmstatzsteuer, "CheckBoxUmstatzsteuer"), Beschriftung(labUmstatzsteuerAbzug, "labUmstatzsteuerAbzug", "Umsatzsteuer-Abzug", 160), Beschriftung(labSatz, "labSatz", "Satz", 40),
                 Zahl(NumericUpDownUmsatzsteuerAbzugSatz, "NumericUpDownUmsatzsteuerAbzugSatz"), Einheit(labUmsatzsteuerAbzugEinheit, "%")},
                {Haken(CheckBoxErtragsseuern, "CheckBoxErtragsseuern"), Beschriftung(labErtragssteuern, "labErtragssteuern", "Ertragssteuern", 160)},
                {Beschriftung(labEinkommenKoerperschaftssteuer, "labEinkommenKoerperschaftssteuer", "Steuerzahler", 180),
                 Auswahl(comboEinkommenKoerperschaftssteuer, "comboEinkommenKoerperschaftssteuer", 150, Steuerzahler.getAlleSteuerzahler())},
                {Beschriftung(labSteuersatz, "labSteuersatz", "Einkommensteuersatz", 180), Zahl(NumericUpDownSteuersatz, "NumericUpDownSteuersatz"), Einheit(labSteuersatzEinheit, "%")},
                {Beschriftung(labKoerpschaftenMesszahl, "labKoerpschaftenMesszahl", "Steuermesszahl", 180), Zahl(NumericUpDownbKoerpschaftenMesszahl, "NumericUpDownbKoerpschaftenMesszahl"), Einheit(labKoerpschaftenMesszahlEinheit, "%")},
                {Beschriftung(labHebesatz, "labHebesatz", "Hebesatz der Gemeinde", 180), Zahl(NumericUpDownHebesatz, "NumericUpDownHebesatz"), Einheit(labHebesatzEinheit, "%")})

            ' The five yearly fields at the bottom map, in order, onto the entries of
            ' AufteilungJahre.
            grpAbschreibung = Gruppe("grpAbschreibung", "Abschreibung",
                {Beschriftung(labAbschreibungsmethode, "labAbschreibungsmethode", "Methode", 180),
                 Auswahl(comboAbschreibungsmethode, "comboAbschreibungsmethode", 150, Abschreibungsmethode.getAlleAbschreibungsmethoden())},
                {Beschriftung(labAbschreibungsdauer, "labAbschreibungsdauer", "Dauer [Jahre]", 180), Auswahl(comboAbschreibungsdauer, "comboAbschreibungsdauer", 60, jahre.Cast(Of Object)().ToArray())},
                {Beschriftung(labAbschreibungssatz, "labAbschreibungssatz", "Degressiver Satz", 180), Zahl(NumericUpDownAbschreibungssatz, "NumericUpDownAbschreibungssatz"), Einheit(labAbschreibungssatzEinheit, "%")},
                {Haken(CheckBoxSonderabschreibung, "CheckBoxSonderabschreibung"), Beschriftung(labSonderabschreibung, "labSonderabschreibung", "Sonderabschreibung", 160)},
                {Beschriftung(labSonderabschreibungssatz, "labSonderabschreibungssatz", "Satz", 180), Zahl(NumericUpDownSonderabschreibungssatz, "NumericUpDownSonderabschreibungssatz"), Einheit(labSonderabschreibungssatzEinheit, "%")},
                {Beschriftung(labAufteilung, "labAufteilung", "Aufteilung auf die ersten fünf Jahre [%]", 300)},
                {Beschriftung(labJahr1, "labJahr1", "1.", 25), Zahl(NumericUpDownJahr1, "NumericUpDownJahr1", 50), Beschriftung(labJahr2, "labJahr2", "2.", 25), Zahl(NumericUpDownJahr2, "NumericUpDownJahr2", 50),
                 Beschriftung(labJahr3, "labJahr3", "3.", 25), Zahl(NumericUpDownJahr3, "NumericUpDownJahr3", 50), Beschriftung(labJahr4, "labJahr4", "4.", 25), Zahl(NumericUpDownJahr4, "NumericUpDownJahr4", 50),
                 Beschriftung(labJahr5, "labJahr5", "5.", 25), Zahl(NumericUpDownJahr5, "NumericUpDownJahr5", 50)})

            ' This is the credit table. Its headings sit at y = 4 and set the columns that Kredite
            ' aligns each credit row to, and with AutoScroll the 110-pixel panel scrolls once rows
            ' run past it.
            Panel1 = New Panel() With {.Name = "Panel1", .Size = New Size(455, 110), .AutoScroll = True}
            Dim x As Integer = 0
            For Each kopf As Control In {Beschriftung(labKredit, "labKredit", "Kredit", 100), Beschriftung(labVariante, "labVariante", "Variante", 90), Beschriftung(labFinanzierungsanteil, "labFinanzierungsanteil", "Anteil [%]", 70),
                                         Beschriftung(labAuszahlung, "labAuszahlung", "Auszahlung [%]", 80), Beschriftung(labAuszahlungsbetrag, "labAuszahlungsbetrag", "Betrag [€]", 75)}
                ' Each heading starts 5 pixels after the previous one ends: with widths 100, 90,
                ' 70, 80 and 75 they start at x = 0, 105, 200, 275 and 360.
                kopf.Location = New Point(x, 4)
                x += kopf.Width + 5
                Panel1.Controls.Add(kopf)
            Next
            grpFinanzierung = Gruppe("grpFinanzierung", "Finanzierung",
                {Beschriftung(labInterest, "labInterest", "Kalkulationszinssatz", 180), Zahl(NumerisUpDownInterest, "NumerisUpDownInterest"), Einheit(Label2, "%")},
                {Beschriftung(labFremdfinanzierung, "labFremdfinanzierung", "Fremdfinanzierung", 140), Knopf(buNeuKredit, "buNeuKredit", "Neuer Kredit", 130), Knopf(buKrediteVerwalten, "buKrediteVerwalten", "Kredite verwalten", 140)},
                {Panel1})

            ' comboDirektverbrauchStartJahr starts empty; StartJahre fills it from the project's
            ' commissioning year and useful life.
            grpEigenverbrauch = Gruppe("grpEigenverbrauch", "Eigenverbrauch",
                {Beschriftung(lblBeschreibung, "lblBeschreibung", "Gilt, wenn auf der Seite ""Eigenverbrauch"" eingeschaltet.", 440)},
                {Beschriftung(lblDirektverbrauchStartJahr, "lblDirektverbrauchStartJahr", "Eigenverbrauch ab", 180), Auswahl(comboDirektverbrauchStartJahr, "comboDirektverbrauchStartJahr", 80, {})},
                {Beschriftung(lblKostenNetzbezugsstrom, "lblKostenNetzbezugsstrom", "Kosten Netzbezugsstrom", 180), Eingabe(txtKostenNetzbezugsstrom, "txtKostenNetzbezugsstrom"), Beschriftung(lblKostenNetzbezugsstromEinheit, "lblKostenNetzbezugsstromEinheit", "ct/kWh", 60)},
                {Beschriftung(lblPreissteigerungNetzbezugsstrom, "lblPreissteigerungNetzbezugsstrom", "Preissteigerung", 180), Zahl(nudPreissteigerungNetzbezugsstrom, "nudPreissteigerungNetzbezugsstrom"),
                 Beschriftung(lblPreissteigerungNetzbezugsstromEinheit, "lblPreissteigerungNetzbezugsstromEinheit", "%/a", 60)},
                {Beschriftung(lblEEGUmlage, "lblEEGUmlage", "EEG-Umlage", 180), Eingabe(txtEEGUmlage, "txtEEGUmlage"), Beschriftung(lblEEGUmlageEinheit, "lblEEGUmlageEinheit", "ct/kWh", 60)},
                {Beschriftung(lblPersonenidentitaet, "lblPersonenidentitaet", "Personenidentität", 180), Auswahl(comboPersonenidentitaet, "comboPersonenidentitaet", 100, JaNeinTyp.getAlleAntwortmoeglichkeiten())})

            ' Two columns of groups stand at x = 10 and x = 490. Each group is 470 wide, which
            ' leaves 10 pixels between the columns, and Stapeln leaves 10 pixels between groups in
            ' a column.
            Stapeln(10, grpInstallation, grpkosten, grpFinanzierung)
            Stapeln(490, grpSteuern, grpAbschreibung, grpEigenverbrauch)
            ' The height is the lowest control's bottom plus 330, room for the liquidity table
            ' that Berechnen places 320 pixels above the bottom, 310 high; the width 970 is 490 +
            ' 470 + 10.
            Size = New Size(970, Controls.Cast(Of Control)().Max(Function(c) c.Bottom) + 330)
            ' Only the direct children of each group are hooked. Panel1 is a Panel, which Melden
            ' passes over, so the credit rows inside it get their own handlers in Kredite.
            For Each gruppe As Control In Controls
                For Each eingabe As Control In gruppe.Controls
                    Melden(eingabe, AddressOf Geaendert)
                Next
            Next
        End Sub

#Region "Layout"

        ''' <summary>A group box of the rows p_Zeilen, each row's controls side by side.</summary>
        Private Function Gruppe(ByVal p_Name As String, ByVal p_Text As String, ByVal ParamArray p_Zeilen As Control()()) As GroupBoxLanguage
            ' TextKey is set to the group's name, as Beschriftung does for labels.
            Dim rahmen As New GroupBoxLanguage() With {.Name = p_Name, .Text = p_Text, .TextKey = p_Name, .Width = 470}
            ' Rows start 20 pixels down, below the group's caption; within a row, controls start
            ' at x = 8 and stand 5 pixels apart.
            Dim y As Integer = 20
            For Each zeile As Control() In p_Zeilen
                Dim x As Integer = 8
                For Each teil As Control In zeile
                    teil.Location = New Point(x, y)
                    x += teil.Width + 5
                    rahmen.Controls.Add(teil)
                Next
                ' Each row is as high as its tallest control plus 4 pixels, and a row without
                ' controls makes Max throw, so every row needs at least one. Example: two rows of
                ' 22-pixel controls advance y from 20 to 46 to 72, and the group gets height 78.
                y += zeile.Max(Function(c) c.Height) + 4
            Next
            rahmen.Height = y + 6
            ' The group is added to the page itself here, which the constructor relies on when it
            ' stacks the groups and sizes the page.
            Controls.Add(rahmen)
            Return rahmen
        End Function

        ''' <summary>
        ''' Groups are stacked top-down from y = 10, each 10 pixels below the previous one's Bottom,
        ''' so each group's height must be final before this runs.
        ''' </summary>
        Private Shared Sub Stapeln(ByVal p_X As Integer, ByVal ParamArray p_Gruppen As Control())
            Dim y As Integer = 10
            For Each gruppe As Control In p_Gruppen
                gruppe.Location = New Point(p_X, y)
                y = gruppe.Bottom + 10
            Next
        End Sub

        ''' <summary>
        ''' A described value with unit: the description takes the width less 180 and the unit 70
        ''' pixels, so at the default 400 the description is 220 wide, and in a tariff period's 330
        ''' it is only 150.
        ''' </summary>
        Private Shared Function Feld(Of T As {TextBoxDescValueUnitLanguage, New})(ByRef p_Feld As T, ByVal p_Name As String, ByVal p_Text As String, ByVal p_Einheit As String, Optional ByVal p_Breite As Integer = 400) As T
            p_Feld = New T() With {.Name = p_Name, .DescriptionText = p_Text, .UnitText = p_Einheit, .Size = New Size(p_Breite, 22), .WidthDesc = p_Breite - 180, .UnitWidth = 70}
            Return p_Feld
        End Function

        ''' <summary>
        ''' Works for any control type; only a LabelLanguage also gets TextKey, set to the control's
        ''' name.
        ''' </summary>
        Private Shared Function Beschriftung(Of T As {Control, New})(ByRef p_Text As T, ByVal p_Name As String, ByVal p_Inhalt As String, ByVal p_Breite As Integer) As T
            p_Text = New T() With {.Name = p_Name, .Text = p_Inhalt, .Size = New Size(p_Breite, 22)}
            Dim sprache = TryCast(p_Text, LabelLanguage)
            If sprache IsNot Nothing Then sprache.TextKey = p_Name
            Return p_Text
        End Function

        ''' <summary>
        ''' Unit texts get no Name and no TextKey, so their text stays as given here.
        ''' </summary>
        Private Shared Function Einheit(Of T As {System.Windows.Forms.Label, New})(ByRef p_Text As T, ByVal p_Inhalt As String) As T
            p_Text = New T() With {.Text = p_Inhalt, .Size = New Size(30, 22)}
            Return p_Text
        End Function

        Private Shared Function Knopf(ByRef p_Knopf As ButtonLanguage, ByVal p_Name As String, ByVal p_Text As String, ByVal p_Breite As Integer) As ButtonLanguage
            p_Knopf = New ButtonLanguage() With {.Name = p_Name, .Text = p_Text, .TextKey = p_Name, .Size = New Size(p_Breite, 23)}
            Return p_Knopf
        End Function

        ''' <summary>
        ''' As a DropDownList, the combo accepts only its listed entries, so SelectedItem is either
        ''' one of them or Nothing, which Lesen checks before reading.
        ''' </summary>
        Private Shared Function Auswahl(Of T As {ComboBox, New})(ByRef p_Auswahl As T, ByVal p_Name As String, ByVal p_Breite As Integer, ByVal p_Eintraege As Object()) As T
            p_Auswahl = New T() With {.Name = p_Name, .DropDownStyle = ComboBoxStyle.DropDownList, .Width = p_Breite}
            p_Auswahl.Items.AddRange(p_Eintraege)
            Return p_Auswahl
        End Function

        Private Shared Function Zahl(ByRef p_Zahl As NumericUpDown, ByVal p_Name As String, Optional ByVal p_Breite As Integer = 80) As NumericUpDown
            ' The minimum stays at NumericUpDown's default of 0; when Anzeigen assigns a project
            ' value below 0 or above 1000 to such a field, it throws ArgumentOutOfRangeException.
            p_Zahl = New NumericUpDown() With {.Name = p_Name, .DecimalPlaces = 2, .Maximum = 1000, .Width = p_Breite}
            Return p_Zahl
        End Function

        Private Shared Function Haken(ByRef p_Haken As CheckBox, ByVal p_Name As String) As CheckBox
            p_Haken = New CheckBox() With {.Name = p_Name, .Size = New Size(20, 22)}
            Return p_Haken
        End Function

        Private Shared Function Eingabe(ByRef p_Eingabe As TextBoxMaskedLanguage, ByVal p_Name As String) As TextBoxMaskedLanguage
            p_Eingabe = New TextBoxMaskedLanguage() With {.Name = p_Name, .Width = 80}
            Return p_Eingabe
        End Function

        ''' <summary>A tariff period: its tariff and the year up to which it is paid.</summary>
        Private Shared Function Periode(ByRef p_Wert As TextBoxDescValueUnitLanguage, ByVal p_WertName As String, ByVal p_Text As String,
                                        ByRef p_Bis As LabelLanguage, ByVal p_BisName As String, ByRef p_Jahr As ComboBoxLanguage, ByVal p_JahrName As String) As Control()
            ' The "bis" combo offers the years 0 to 41, so Lesen's CInt of its selection gives one
            ' of these or, with nothing selected, 0.
            Return {Feld(p_Wert, p_WertName, p_Text, "€/kWh", 330), Beschriftung(p_Bis, p_BisName, "bis Jahr", 55), Auswahl(p_Jahr, p_JahrName, 50, Enumerable.Range(0, 42).Cast(Of Object)().ToArray())}
        End Function

#End Region

#Region "Join with 009"

        ''' <summary>
        ''' TryParse leaves zahl at 0 when the text is empty or not a number in the current culture,
        ''' so such input is read as 0; under German culture "1.234,5" gives 1234.5.
        ''' </summary>
        Private Shared Function Wert(ByVal p_Text As String) As Decimal
            Dim zahl As Decimal
            Decimal.TryParse(p_Text, NumberStyles.Number, CultureInfo.CurrentCulture, zahl)
            Return zahl
        End Function

        Friend Shared Function Betrag(ByVal p_Wert As Decimal) As String
            ' Two decimals with group separators in the current culture: 1234.5 becomes "1.234,50"
            ' under German culture.
            Return p_Wert.ToString("N2", CultureInfo.CurrentCulture)
        End Function

        Friend Shared Function JaNein(ByVal p_Ja As Boolean) As JaNeinTyp
            Return If(p_Ja, JaNeinTyp.Ja, JaNeinTyp.Nein)
        End Function

        ''' <summary>Hands every change of the input p_Control to p_Geaendert; the economics pages share it.</summary>
        Friend Shared Sub Melden(ByVal p_Control As Control, ByVal p_Geaendert As EventHandler)
            ' Controls of this type are passed over before the text-box check below, so none of
            ' their parts gets the handler. Any control matching none of the checks, such as a
            ' label, button or panel, reports nothing.
            If TypeOf p_Control Is LabelDescriptionValueUnitLanguage Then Return
            If TypeOf p_Control Is TextBoxDescValueUnitLanguage Then
                ' A described value with unit reports changes through the text boxes it contains,
                ' not through its own text.
                For Each eingabe As TextBox In p_Control.Controls.OfType(Of TextBox)()
                    AddHandler eingabe.TextChanged, p_Geaendert
                Next
            ElseIf TypeOf p_Control Is TextBox Then
                AddHandler p_Control.TextChanged, p_Geaendert
            ElseIf TypeOf p_Control Is ComboBox Then
                ' SelectedIndexChanged fires only when the index changes, so re-selecting the
                ' current item reports nothing.
                AddHandler DirectCast(p_Control, ComboBox).SelectedIndexChanged, p_Geaendert
            ElseIf TypeOf p_Control Is System.Windows.Forms.NumericUpDown Then
                ' The check names the Windows Forms type, so it matches every control derived from
                ' it.
                AddHandler DirectCast(p_Control, System.Windows.Forms.NumericUpDown).ValueChanged, p_Geaendert
            ElseIf TypeOf p_Control Is CheckBox Then
                AddHandler DirectCast(p_Control, CheckBox).CheckedChanged, p_Geaendert
            End If
        End Sub

        Private Sub Geaendert(ByVal sender As Object, ByVal e As EventArgs)
            ' Changes raised while Anzeigen fills the page, or before any project is set, are
            ' ignored.
            If m_Anzeigen OrElse m_Projekt Is Nothing Then Return
            ' Every single change reads the whole page back into the project and recomputes all
            ' figures, so typing in any field updates the results keystroke by keystroke.
            Lesen()
            Berechnen()
        End Sub

        ''' <summary>The page shows the project again, as the page "Eigenverbrauch" may have changed it.</summary>
        Public Overrides Sub setAktiv()
            ' After the base activation, every control is refilled from the project and the
            ' figures are recomputed.
            MyBase.setAktiv()
            Anzeigen()
        End Sub

        ''' <summary>Shows the project in the controls and computes it.</summary>
        Private Sub Anzeigen()
            If m_Projekt Is Nothing Then Return
            ' From here until Berechnen, the change events of the filled controls are ignored.
            m_Anzeigen = True
            Dim daten As Projektdaten = m_Projekt.WirtProjektdaten
            Dim finanzierung As Finanzierung = m_Projekt.WirtFinanzierung
            Dim steuer As Steuer = finanzierung.Steuer
            Dim kosten As Betriebskosten = m_Projekt.WirtBetriebskosten
            ' Numbers are written with the current culture, the same one Wert parses them back
            ' with.
            tbAnlagengroesse_kWp.TextValue = daten.Anlagengroesse.ToString(CultureInfo.CurrentCulture)
            tbSpezifischerErtrag_kWh_pro_kWp.TextValue = daten.SpezJahresertrag.ToString(CultureInfo.CurrentCulture)
            labLeistungsminderung.TextValue = daten.LeistungsminderungGesamt.ToString(CultureInfo.CurrentCulture)
            ' Month 1 to 12 becomes index 0 to 11. Month 0 gives -1, which means no selection, and
            ' any other month outside 1 to 12 makes SelectedIndex throw
            ' ArgumentOutOfRangeException.
            ComboInbetriebnahmeMonat.SelectedIndex = daten.InbetriebnahmeMonat - 1
            comboInbetriebnahmeJahr.SelectedItem = daten.InbetriebnahmeJahr
            comboWirtschaftlicheNutzungsdauer.SelectedItem = daten.Nutzungsdauer
            labPeriode1Value.TextValue = daten.EinspeiseverguetungManuell.ToString(CultureInfo.CurrentCulture)
            comboPeriode1Bis.SelectedItem = daten.EinspeiseverguetungManuellCombo
            labPeriode2Value.TextValue = daten.EinspeiseverguetungVoreinstellungen.ToString(CultureInfo.CurrentCulture)
            comboPeriode2Bis.SelectedItem = daten.EinspeiseverguetungVoreinstellungenCombo
            labPeriode3Value.TextValue = daten.EinspeiseverguetungNachEEGZeitraum.ToString(CultureInfo.CurrentCulture)
            comboPeriode3Bis.SelectedItem = daten.EinspeiseverguetungNachEEGZeitraumCombo
            labZusatzInvestionskosten.TextValue = finanzierung.Investitionskosten.GesamtsummePauschal.ToString(CultureInfo.CurrentCulture)
            labZusatzBetriebskosten.TextValue = kosten.PauschalKosten.ToString(CultureInfo.CurrentCulture)
            labBetriebskostenSteigerung.TextValue = kosten.Betiebskostensteigerung.ToString(CultureInfo.CurrentCulture)
            labReparaturrueckstellung.TextValue = kosten.Reparaturrueckstellung.ToString(CultureInfo.CurrentCulture)
            CheckBoxUmstatzsteuer.Checked = steuer.UmsatzsteuerAbzug
            NumericUpDownUmsatzsteuerAbzugSatz.Value = steuer.Steuersatz
            CheckBoxErtragsseuern.Checked = steuer.Ertragssteuer
            comboEinkommenKoerperschaftssteuer.SelectedItem = steuer.Steuerzahler
            NumericUpDownSteuersatz.Value = steuer.EinkommenSteuersatz
            NumericUpDownbKoerpschaftenMesszahl.Value = steuer.KoerperschaftenMesszahl
            NumericUpDownHebesatz.Value = steuer.HebesatzGemeinde
            comboAbschreibungsmethode.SelectedItem = steuer.Abschreibungsmethode
            comboAbschreibungsdauer.SelectedItem = steuer.Abschreibungsdauer
            NumericUpDownAbschreibungssatz.Value = steuer.AbschreibungssatzDegressiv
            CheckBoxSonderabschreibung.Checked = steuer.Sonderabschreibung
            NumericUpDownSonderabschreibungssatz.Value = steuer.SonderAbschreibungssatz
            Dim aufteilung As NumericUpDown() = Aufteilungen()
            ' Missing years show 0, so a list {50, 30} shows 50, 30, 0, 0, 0. Entries after the
            ' fifth are not shown, and Lesen later writes back exactly five.
            For jahr As Integer = 0 To 4
                aufteilung(jahr).Value = If(jahr < steuer.AufteilungJahre.Count, steuer.AufteilungJahre(jahr), 0)
            Next
            NumerisUpDownInterest.Value = finanzierung.Kalkulationszinsfuss
            Dim eigen As Eigenstromnutzung = m_Projekt.WirtEigenstromnutzung
            ' Without self-consumption the whole group is disabled and its controls keep whatever
            ' they showed before; Lesen skips them too.
            grpEigenverbrauch.Enabled = eigen IsNot Nothing
            If eigen IsNot Nothing Then
                ' The start years depend on the commissioning year and useful life shown above.
                StartJahre()
                txtKostenNetzbezugsstrom.Value = eigen.KostenNetzbezugsstrom
                nudPreissteigerungNetzbezugsstrom.Value = eigen.PreissteigerungNetzbezugsstrom
                txtEEGUmlage.Value = eigen.EEGUmlage_CtProkWh
                comboPersonenidentitaet.SelectedItem = eigen.PersonenIdentitaet
            End If
            ' The credit rows are rebuilt while change events are still ignored.
            Kredite()
            m_Anzeigen = False
            ' Berechnen runs once the flag is cleared, with the project fully shown.
            Berechnen()
        End Sub

        Private Function Aufteilungen() As NumericUpDown()
            ' Index 0 to 4 stands for years 1 to 5, the order of AufteilungJahre.
            Return {NumericUpDownJahr1, NumericUpDownJahr2, NumericUpDownJahr3, NumericUpDownJahr4, NumericUpDownJahr5}
        End Function

        ''' <summary>The years of the plant from which its own power may be used, the year of self-consumption chosen.</summary>
        Private Sub StartJahre()
            Dim daten As Projektdaten = m_Projekt.WirtProjektdaten
            ' The flag is saved and restored because StartJahre runs both from Anzeigen, where it
            ' is already True, and from Lesen, where it is False. Clearing and refilling the combo
            ' raise SelectedIndexChanged, which would otherwise re-enter Geaendert, Lesen and
            ' StartJahre.
            Dim anzeigen As Boolean = m_Anzeigen
            m_Anzeigen = True
            comboDirektverbrauchStartJahr.Items.Clear()
            ' The years run from the commissioning year through that year plus the useful life, so
            ' 2020 with 20 years gives 2020 to 2040, 21 entries. A negative useful life makes
            ' Range throw.
            comboDirektverbrauchStartJahr.Items.AddRange(Enumerable.Range(daten.InbetriebnahmeJahr, daten.Nutzungsdauer + 1).Cast(Of Object)().ToArray())
            ' After Clear nothing is selected, so a stored year outside the new range stays
            ' unselected, and Lesen then keeps the stored year.
            comboDirektverbrauchStartJahr.SelectedItem = m_Projekt.WirtEigenstromnutzung.DirektverbrauchJahr
            m_Anzeigen = anzeigen
        End Sub

        ''' <summary>Reads the page's inputs into the project.</summary>
        Private Sub Lesen()
            Dim daten As Projektdaten = m_Projekt.WirtProjektdaten
            Dim finanzierung As Finanzierung = m_Projekt.WirtFinanzierung
            Dim steuer As Steuer = finanzierung.Steuer
            Dim kosten As Betriebskosten = m_Projekt.WirtBetriebskosten
            ' Text inputs go through Wert, so an empty or unreadable field sets its value to 0.
            daten.Anlagengroesse = Wert(tbAnlagengroesse_kWp.TextValue)
            ' CInt rounds half to even, so 950.5 gives 950 and 951.5 gives 952; a value beyond
            ' Integer's range throws OverflowException.
            daten.SpezJahresertrag = CInt(Wert(tbSpezifischerErtrag_kWh_pro_kWp.TextValue))
            daten.LeistungsminderungGesamt = Wert(labLeistungsminderung.TextValue)
            ' Month, year and useful life are written only while an entry is selected; otherwise
            ' the project keeps its value.
            If ComboInbetriebnahmeMonat.SelectedIndex >= 0 Then daten.InbetriebnahmeMonat = ComboInbetriebnahmeMonat.SelectedIndex + 1
            If comboInbetriebnahmeJahr.SelectedItem IsNot Nothing Then daten.InbetriebnahmeJahr = CInt(comboInbetriebnahmeJahr.SelectedItem)
            If comboWirtschaftlicheNutzungsdauer.SelectedItem IsNot Nothing Then daten.Nutzungsdauer = CInt(comboWirtschaftlicheNutzungsdauer.SelectedItem)
            daten.EinspeiseverguetungManuell = Wert(labPeriode1Value.TextValue)
            ' CInt of Nothing is 0, so a tariff period without a chosen year is stored as 0.
            daten.EinspeiseverguetungManuellCombo = CInt(comboPeriode1Bis.SelectedItem)
            daten.EinspeiseverguetungVoreinstellungen = Wert(labPeriode2Value.TextValue)
            daten.EinspeiseverguetungVoreinstellungenCombo = CInt(comboPeriode2Bis.SelectedItem)
            daten.EinspeiseverguetungNachEEGZeitraum = Wert(labPeriode3Value.TextValue)
            daten.EinspeiseverguetungNachEEGZeitraumCombo = CInt(comboPeriode3Bis.SelectedItem)
            ' The page has no price calculation behind it: its investment is the sum entered, and its
            ' running costs a share of it per year.
            finanzierung.Investitionskosten.Berechnungsart = BerechnungInvestitionskosten.Pauschal
            finanzierung.Investitionskosten.GesamtsummePauschal = Wert(labZusatzInvestionskosten.TextValue)
            kosten.PauschalKosten = Wert(labZusatzBetriebskosten.TextValue)
            kosten.Betiebskostensteigerung = Wert(labBetriebskostenSteigerung.TextValue)
            kosten.Reparaturrueckstellung = Wert(labReparaturrueckstellung.TextValue)
            steuer.UmsatzsteuerAbzug = CheckBoxUmstatzsteuer.Checked
            steuer.Steuersatz = NumericUpDownUmsatzsteuerAbzugSatz.Value
            steuer.Ertragssteuer = CheckBoxErtragsseuern.Checked
            If comboEinkommenKoerperschaftssteuer.SelectedItem IsNot Nothing Then steuer.Steuerzahler = DirectCast(comboEinkommenKoerperschaftssteuer.SelectedItem, Steuerzahler)
            steuer.EinkommenSteuersatz = NumericUpDownSteuersatz.Value
            steuer.KoerperschaftenMesszahl = NumericUpDownbKoerpschaftenMesszahl.Value
            steuer.HebesatzGemeinde = NumericUpDownHebesatz.Value
            If comboAbschreibungsmethode.SelectedItem IsNot Nothing Then steuer.Abschreibungsmethode = DirectCast(comboAbschreibungsmethode.SelectedItem, Abschreibungsmethode)
            If comboAbschreibungsdauer.SelectedItem IsNot Nothing Then steuer.Abschreibungsdauer = CInt(comboAbschreibungsdauer.SelectedItem)
            steuer.AbschreibungssatzDegressiv = NumericUpDownAbschreibungssatz.Value
            steuer.Sonderabschreibung = CheckBoxSonderabschreibung.Checked
            steuer.SonderAbschreibungssatz = NumericUpDownSonderabschreibungssatz.Value
            ' CInt rounds the five shares to whole numbers, half to even, so 12.5 becomes 12 and
            ' 13.5 becomes 14. The list is always replaced by exactly five entries.
            steuer.AufteilungJahre = Aufteilungen().Select(Function(n) CInt(n.Value)).ToList()
            finanzierung.Kalkulationszinsfuss = NumerisUpDownInterest.Value
            Dim eigen As Eigenstromnutzung = m_Projekt.WirtEigenstromnutzung
            If eigen IsNot Nothing Then
                ' The chosen start year is stored before StartJahre rebuilds the list, and a
                ' stored year that is no longer in the range stays stored. Example: with start
                ' year 2021 and commissioning moved from 2020 to 2022, the list starts at 2022
                ' with nothing selected, and 2021 stays stored.
                If comboDirektverbrauchStartJahr.SelectedItem IsNot Nothing Then eigen.DirektverbrauchJahr = CInt(comboDirektverbrauchStartJahr.SelectedItem)
                StartJahre()
                eigen.KostenNetzbezugsstrom = txtKostenNetzbezugsstrom.Value
                eigen.PreissteigerungNetzbezugsstrom = nudPreissteigerungNetzbezugsstrom.Value
                eigen.EEGUmlage_CtProkWh = txtEEGUmlage.Value
                If comboPersonenidentitaet.SelectedItem IsNot Nothing Then eigen.PersonenIdentitaet = DirectCast(comboPersonenidentitaet.SelectedItem, JaNeinTyp)
                ' No control asks for the input tax deduction: it is the plant's VAT deduction.
                eigen.VStAbzugsberechtigt = JaNein(steuer.UmsatzsteuerAbzug)
            End If
        End Sub

        ''' <summary>Fills the figures from GalnelioWirtschaftlichkeit and shows its liquidity plan.</summary>
        Private Sub Berechnen()
            ' The four totals come from the project's own getters, formatted by Betrag.
            labInvestitionssumme.Value = Betrag(m_Projekt.GetGesamtbetragMitZuschuessen())
            labUmsatzsteuer.Value = Betrag(m_Projekt.GetUmsatzsteuer())
            labFinanzierungsbedarf.Value = Betrag(m_Projekt.GetFinanzierungsbedarf())
            labEigenkapital.Value = Betrag(m_Projekt.GetBenoetigtesEigenkapitalInEuro())
            ' Label i shows the share of credit i, which holds only while Kredite has built
            ' m_Anteile from the current KreditListe.
            For index As Integer = 0 To m_Anteile.Count - 1
                m_Anteile(index).Text = Betrag(m_Projekt.WirtFinanzierung.GetFinanzierungsanteilByIndex(index))
            Next
            ' The liquidity table is one control shared through ModWirtschaftlichkeit, filled here
            ' from this project.
            ModWirtschaftlichkeit.PanelTabelleFuellen(m_Projekt)
            Dim tabelle As Galnelio.Wirtschaftlichkeit.Controls.TableControl = ModWirtschaftlichkeit.Tabelle
            ' The table is moved onto this page only when another parent holds it; adding it to
            ' Controls takes it out of its previous parent's collection.
            If tabelle.Parent IsNot Me Then
                tabelle.TableType = Galnelio.Wirtschaftlichkeit.Controls.TableType.LiquidityPlan
                ' The table sits 320 pixels above the page's bottom and is 310 high, inside the
                ' 330 pixels the constructor reserved, with 10-pixel margins left and right.
                tabelle.SetBounds(10, Height - 320, Width - 20, 310)
                Controls.Add(tabelle)
            End If
            ' The first year's running costs are read from ModWirtschaftlichkeit.Projekt, not from
            ' m_Projekt, after PanelTabelleFuellen has run.
            labBetriebskosten.Value = Betrag(ModWirtschaftlichkeit.Projekt.RunningCostsLiq(1))
        End Sub

        ''' <summary>GalnelioWirtschaftlichkeit's table is one for the program: it outlives the page that shows it.</summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Disposing a control disposes its children, so the shared table is taken off this
            ' page first and survives for the next page that shows it.
            If disposing AndAlso ModWirtschaftlichkeit.Tabelle IsNot Nothing AndAlso ModWirtschaftlichkeit.Tabelle.Parent Is Me Then Controls.Remove(ModWirtschaftlichkeit.Tabelle)
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>One row under the credit headings for each credit: its condition, variant, share, payout and amount.</summary>
        Private Sub Kredite()
            ' Rows lie below y = 25 while the headings sit at y = 4, so only the credit rows are
            ' disposed. ToList copies them first because disposing removes each one from
            ' Panel1.Controls during the loop.
            For Each zeile As Control In Panel1.Controls.Cast(Of Control)().Where(Function(c) c.Top > 25).ToList()
                zeile.Dispose()
            Next
            m_Anteile.Clear()
            ' The headings give each column's left edge and width.
            Dim koepfe As Control() = {labKredit, labVariante, labFinanzierungsanteil, labAuszahlung, labAuszahlungsbetrag}
            Dim y As Integer = 30
            For Each kredit As Kredit In m_Projekt.WirtFinanzierung.KreditListe
                ' The handler below captures this row's own credit.
                Dim diesem As Kredit = kredit
                Dim variante As Variante = kredit.GetVariante()
                Dim anteil As New Label()
                ' Value is set before the handler is attached, so building the row reports no
                ' change.
                Dim summe As New TextBoxMaskedLanguage() With {.Value = kredit.Auszahlunsbetrag}
                AddHandler summe.TextChanged, Sub(sender, e)
                                                   ' The amount is written into the credit first, even
                                                   ' while Geaendert would ignore the change. Then the
                                                   ' page is read and recomputed like any other input.
                                                   diesem.Auszahlunsbetrag = summe.Value
                                                   Geaendert(sender, e)
                                               End Sub
                ' The columns are the condition's name, the variant's name (empty when the credit
                ' has none), the share, the payout rate formatted by Betrag, and the editable
                ' amount.
                Dim teile As Control() = {New Label() With {.Text = kredit.KreditKonditionen.Bezeichnung}, New Label() With {.Text = If(variante Is Nothing, "", variante.Name)},
                                          anteil, New Label() With {.Text = Betrag(kredit.KreditKonditionen.Auszahlungskurs)}, summe}
                For spalte As Integer = 0 To teile.Length - 1
                    teile(spalte).SetBounds(koepfe(spalte).Left, y, koepfe(spalte).Width, 22)
                Next
                Panel1.Controls.AddRange(teile)
                ' Berechnen fills this label's text with the credit's share.
                m_Anteile.Add(anteil)
                ' Rows start at y = 30 and stand 26 apart: 30, 56, 82, 108. The fourth row already
                ' reaches past the 110-high panel, which then scrolls.
                y += 26
            Next
        End Sub

        ''' <summary>Adds a credit of the condition chosen in the credit dialog; its amount is entered in its row.</summary>
        Private Sub buNeuKredit_Click(sender As Object, e As EventArgs) Handles buNeuKredit.Click
            Using dialog As New FrmKreditkonditionen()
                ' A cancelled dialog, or one with no condition chosen, adds nothing.
                If dialog.ShowDialog(FindForm()) <> DialogResult.OK OrElse dialog.Kondition Is Nothing Then Return
                ' The new credit gets the chosen condition and 0 for each other argument.
                m_Projekt.WirtFinanzierung.KreditListe.Add(New Kredit(0, dialog.Kondition, 0, 0))
            End Using
            ' Rows are rebuilt before computing, so m_Anteile has a label for the new credit when
            ' Berechnen fills the shares.
            Kredite()
            Berechnen()
        End Sub

        ''' <summary>The statutory tariff of the plant from GalnelioWirtschaftlichkeit's tariff file, as the preset tariff.</summary>
        Private Sub buEinspeiseverguetungBerechnen_Click(sender As Object, e As EventArgs) Handles buEinspeiseverguetungBerechnen.Click
            ' The tariff comes in ct/kWh, and 0 means there is none.
            Dim verguetung As Decimal = m_Projekt.GetEinspeiseverguetungAufdach_ct_pro_kWh()
            If verguetung = 0 Then
                MessageBox.Show(FindForm(), "Keine gesetzliche Vergütung: es fehlt die Anlagengröße, oder für den Monat der Inbetriebnahme hält die Tarifdatei keine.")
                Return
            End If
            ' The page keeps tariffs in €/kWh, so 8.2 ct/kWh is stored as 0.082.
            m_Projekt.WirtProjektdaten.EinspeiseverguetungVoreinstellungen = verguetung / 100
            ' Anzeigen reads nothing first, because Geaendert has already written every earlier
            ' input into the project.
            Anzeigen()
        End Sub

        ''' <summary>Opens the credit conditions: bank, term, interest, repayment-free years.</summary>
        Private Sub buKrediteVerwalten_Click(sender As Object, e As EventArgs) Handles buKrediteVerwalten.Click
            Using dialog As New FrmKreditkonditionen()
                ' The dialog's result is not checked; rows and figures are rebuilt after any
                ' close.
                dialog.ShowDialog(FindForm())
            End Using
            ' Without a project there are no credits to show.
            If m_Projekt Is Nothing Then Return
            Kredite()
            Berechnen()
        End Sub

#End Region

    End Class

End Namespace
