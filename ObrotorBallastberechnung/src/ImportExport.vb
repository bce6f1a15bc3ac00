''' <summary>
''' Holds one request as numbered text fields and writes them out by position. Each field's number
''' is its 1-based position in the list from getZeilen, so a field's meaning in the export depends
''' only on where getZeilen adds it.
''' </summary>
Public Class ImportExport
#Region "Export nach Datei"

#Region "definition"

#Region "001 - 050 Web Auftragsdaten"

    ''' <summary>
    ''' Every field starts as the default pair, with Key and Value both Nothing. Only the property
    ''' setters change a field, and they replace Value only. A field that was never set is exported
    ''' as Nothing, not as an empty string.
    ''' </summary>
    Dim m_001_pro As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Numbers without a field, such as 003, still take a position in the export. getZeilen fills
    ''' each of them with an empty string so later fields do not move.
    ''' </summary>
    Dim m_002_WelroNoVersion As KeyValuePair(Of String, String)
    'leer
    'leer
    Dim m_004_Web_Nr As KeyValuePair(Of String, String)
    ''' <summary>
    ''' The request date is kept as text that the caller supplies. Nothing converts it to a date
    ''' type, so index 4 of the export carries exactly the format the caller used, and a malformed
    ''' date passes through unchanged.
    ''' </summary>
    Dim m_005_Anfrage_Datum As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Exported at index 5. Fields 004 to 015 are numbered without gaps. Each of them therefore
    ''' sits at its number minus one, and none can be dropped from getZeilen unless an empty string
    ''' takes its place.
    ''' </summary>
    Dim m_006_ABW As KeyValuePair(Of String, String)
    ''' <summary>
    ''' This field is stored apart from m_005_Anfrage_Datum. The two dates are exported at indices 6
    ''' and 4, and nothing in this class compares them or checks their order.
    ''' </summary>
    Dim m_007_Offert_Datum As KeyValuePair(Of String, String)
    ''' <summary>
    ''' m_008_Produkt, m_084_Produkt_Modul and m_124_ProduktID are three separate fields, exported
    ''' at indices 7, 83 and 123. Setting one of them never fills another.
    ''' </summary>
    Dim m_008_Produkt As KeyValuePair(Of String, String)
    Dim m_009_Format As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Dim at class level makes this field private to each ImportExport object. Only the matching
    ''' property reaches it from outside, so two instances never share a value and one export never
    ''' picks up another instance's data.
    ''' </summary>
    Dim m_010_Sachbearbeiter_obrotor As KeyValuePair(Of String, String)
    Dim m_011_Projektbezeichnung_Kommission As KeyValuePair(Of String, String)
    Dim m_012_Ref_Kunde As KeyValuePair(Of String, String)
    Dim m_013_Beleg_Nr_Kunde As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Like every field here, this is plain text that nothing parses or validates. Index 13 of the
    ''' export shows the caller's own wording or date format.
    ''' </summary>
    Dim m_014_Gewuenschter_Liefertermin As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Last field of the first block, at index 14. The numbers 016 to 019 that follow have no
    ''' field. A field added for one of them must replace one of the four placeholder Adds in
    ''' getZeilen, not be added next to them.
    ''' </summary>
    Dim m_015_Korrespondenzsprache As KeyValuePair(Of String, String)
    'leer
    'leer
    'leer
    'leer

    Dim m_020_Auftraggeber As KeyValuePair(Of String, String)
    ''' <summary>
    ''' First field after 020. The four placeholders that getZeilen adds before 020 keep this field
    ''' at index 20, even though no field exists between 015 and 020.
    ''' </summary>
    Dim m_021_Anrede As KeyValuePair(Of String, String)
    Dim m_022_Name As KeyValuePair(Of String, String)
    Dim m_023_Vorname As KeyValuePair(Of String, String)
    Dim m_024_Firma As KeyValuePair(Of String, String)
    Dim m_025_Firma2 As KeyValuePair(Of String, String)
    Dim m_026_Strasse As KeyValuePair(Of String, String)
    Dim m_027_Strasse2 As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Kept as a string, so a postal code that begins with a zero keeps that zero at index 27 of
    ''' the export. No numeric conversion happens anywhere in this class.
    ''' </summary>
    Dim m_028_Kunde_PLZ As KeyValuePair(Of String, String)
    Dim m_029_Kunde_Ort As KeyValuePair(Of String, String)
    Dim m_030_Kunde_Land As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Stored without any format check. Whatever text is set is exported at index 30.
    ''' </summary>
    Dim m_031_Email As KeyValuePair(Of String, String)
    ''' <summary>
    ''' The contact numbers 032, 033 and 034 are free text at indices 31, 32 and 33, so spaces, plus
    ''' signs and separators reach the export exactly as set.
    ''' </summary>
    Dim m_032_Tel As KeyValuePair(Of String, String)
    Dim m_033_Mobile As KeyValuePair(Of String, String)
    Dim m_034_Fax As KeyValuePair(Of String, String)
    Dim m_035_Titel As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 35 in the export. A field numbered 037 would have to take over the single placeholder
    ''' that getZeilen adds after this one. Adding it as an extra entry would shift every value from
    ''' 038 onward by one.
    ''' </summary>
    Dim m_036_Geografie As KeyValuePair(Of String, String)
    'leer
    Dim m_038_Standort_Land As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Separate from m_028_Kunde_PLZ. The customer postal code is exported at index 27 and this one
    ''' at index 38, so the two may differ and neither is copied into the other.
    ''' </summary>
    Dim m_039_Standort_PLZ As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Exported at index 39. It is independent of m_029_Kunde_Ort at index 28, and nothing fills
    ''' one from the other when one of them is left unset.
    ''' </summary>
    Dim m_040_Standort_Ort As KeyValuePair(Of String, String)
    Dim m_041_Standort_StrasseNr As KeyValuePair(Of String, String)
    Dim m_042_GrundStueckBezeichnung As KeyValuePair(Of String, String)
    Dim m_043_Flurnummer As KeyValuePair(Of String, String)
    Dim m_044_Hoehe_ue_Meer As KeyValuePair(Of String, String)
    Dim m_045_Schneelastzone As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 45, directly after the zone field at index 44. The zone and the load are independent
    ''' strings, and nothing here derives one from the other.
    ''' </summary>
    Dim m_046_Schneelast_Dach_kNm2 As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 46. m_048_Windlast_kNm2 follows at index 47.
    ''' </summary>
    Dim m_047_Windlastzone As KeyValuePair(Of String, String)
    Dim m_048_Windlast_kNm2 As KeyValuePair(Of String, String)
    Dim m_049_Gelaendekategorie As KeyValuePair(Of String, String)
    Dim m_050_Exponierte_Lage As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Last field of the site block, at index 50. The numbers 052 to 056 have no field, and
    ''' getZeilen covers them with five empty strings.
    ''' </summary>
    Dim m_051_Entfernung_zur_Kueste_IT As KeyValuePair(Of String, String)
    'leer
    'leer
    'leer
    'leer
    'leer
    Dim m_057_Angaben_zum_Dach As KeyValuePair(Of String, String)
    'leer
    Dim m_059_Firsthoehe As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Fields 059 to 075 are numbered without gaps, so within this run the index is always the
    ''' number minus one. For example, 060 is at index 59 and 070 at index 69.
    ''' </summary>
    Dim m_060_Gebaeudelaenge As KeyValuePair(Of String, String)
    Dim m_061_Gebaeudebreite As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Several roof fields have separate counterparts with the same base name in the internal
    ''' block: 062 and 137, 063 and 135, 064 and 140, 065 and 142, 066 and 141, and 068 and 139.
    ''' Each pair is two independent fields. Nothing in this class copies one into the other or
    ''' compares them.
    ''' </summary>
    Dim m_062_Dachform As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Exported at index 62. Its counterpart m_135_Annahme_Dachwinkel goes to index 134.
    ''' </summary>
    Dim m_063_Dachwinkel As KeyValuePair(Of String, String)
    Dim m_064_Blechtyp As KeyValuePair(Of String, String)
    Dim m_065_Blechmaterial As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Exported at index 65. Its counterpart m_141_Annahme_Blechdicke goes to index 140.
    ''' </summary>
    Dim m_066_Blechdicke As KeyValuePair(Of String, String)
    Dim m_067_Blechqualitaet As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Exported at index 67. Its counterpart m_139_Annahme_Sickenabstand goes to index 138.
    ''' </summary>
    Dim m_068_Sickenabstand As KeyValuePair(Of String, String)
    Dim m_069_Obergurtbreite As KeyValuePair(Of String, String)
    Dim m_070_Sickenhoehe As KeyValuePair(Of String, String)
    Dim m_071_Hersteller_Dach As KeyValuePair(Of String, String)
    ''' <summary>
    ''' The four Attikahoehe values 072 to 075 are set independently. An unset one is exported as
    ''' Nothing at its own index, from 71 to 74, even when the others hold text.
    ''' </summary>
    Dim m_072_Attikahoehe_N As KeyValuePair(Of String, String)
    Dim m_073_Attikahoehe_E As KeyValuePair(Of String, String)
    Dim m_074_Attikahoehe_S As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 74, the last field of the roof run. Numbers 076 and 077 have no field. 078 has a field
    ''' that getZeilen does not read, and 079 and 080 are empty as well.
    ''' </summary>
    Dim m_075_Attikahoehe_W As KeyValuePair(Of String, String)
    'leer
    'leer
    'leer
    Dim m_078_Dachplan As KeyValuePair(Of String, String)
    'leer
    Dim m_081_Angaben_zur_Anlage As KeyValuePair(Of String, String)
    'leer
    Dim m_083_Hersteller_Anlage As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 83. The run from 083 to 101 starts right after the single placeholder for 082 and has
    ''' no gaps, so 084 is its second entry.
    ''' </summary>
    Dim m_084_Produkt_Modul As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 84, with 086 and 087 following at 85 and 86.
    ''' </summary>
    Dim m_085_Modullaenge_in_mm As KeyValuePair(Of String, String)
    Dim m_086_Modulbreite_in_mm As KeyValuePair(Of String, String)
    Dim m_087_Modulrahmen_Hoehe_in_mm As KeyValuePair(Of String, String)
    Dim m_088_Gewicht_kg As KeyValuePair(Of String, String)
    Dim m_089_Groesse_Montageloecher As KeyValuePair(Of String, String)
    Dim m_090_Befestigungsart As KeyValuePair(Of String, String)
    Dim m_091_Reihenteilung As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 91. The counts in 092, 093 and 094 are stored separately as text. Nothing here
    ''' multiplies rows by columns or checks either against the module count.
    ''' </summary>
    Dim m_092_Anzahl_Module As KeyValuePair(Of String, String)
    Dim m_093_Anzahl_Reihen_inkl_Unterbrueche As KeyValuePair(Of String, String)
    Dim m_094_Anzahl_Spalten_inkl_Unterbrueche As KeyValuePair(Of String, String)
    ''' <summary>
    ''' The four Randabstand fields 095 to 098 are exported at indices 94 to 97. Each is
    ''' independent, so one left unset gives Nothing at its own index only.
    ''' </summary>
    Dim m_095_Randabstand_First_N As KeyValuePair(Of String, String)
    Dim m_096_Randabstand_E As KeyValuePair(Of String, String)
    Dim m_097_Randabstand_Traufe_S As KeyValuePair(Of String, String)
    Dim m_098_Randabstand_W As KeyValuePair(Of String, String)
    Dim m_099_Aufstaenderungswinkel As KeyValuePair(Of String, String)
    ''' <summary>
    ''' No calculation happens in this class. 100 and 101 only hold text set from outside, and
    ''' getZeilen copies it to indices 99 and 100.
    ''' </summary>
    Dim m_100_Ballast_pro_Modul As KeyValuePair(Of String, String)
    Dim m_101_Gesamtballast_Dach As KeyValuePair(Of String, String)
    'leer
    Dim m_103_Optionen As KeyValuePair(Of String, String)
    'leer
    Dim m_105_Option_Lieferform As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Option fields hold free text, not Boolean values. Whatever marker the caller uses is
    ''' exported as is, at index 105 for this field.
    ''' </summary>
    Dim m_106_Option_Spoiler As KeyValuePair(Of String, String)
    Dim m_107_Option_Verstaerkung As KeyValuePair(Of String, String)
    Dim m_108_Option_Clips As KeyValuePair(Of String, String)
    Dim m_109_Option_BSM As KeyValuePair(Of String, String)
    ''' <summary>
    ''' A count held as text, separate from m_109_Option_BSM at index 108. This one goes to index
    ''' 109, and no rule here ties the count to the option's value.
    ''' </summary>
    Dim m_110_Anzahl_zusaetzl_BSM As KeyValuePair(Of String, String)
    Dim m_111_Option_Kabelklemmen As KeyValuePair(Of String, String)
    Dim m_112_Anzahl_Biegewerkzeuge As KeyValuePair(Of String, String)
    Dim m_113_Option_Schwarz As KeyValuePair(Of String, String)
    Dim m_114_Option_Erdung As KeyValuePair(Of String, String)
    Dim m_115_Anzahl_Bohrlehre As KeyValuePair(Of String, String)
    Dim m_116_Anzahl_Nullpunktschlitten As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 116, the last option field. Positions 118 and 119 have no field, and getZeilen fills
    ''' them with empty strings.
    ''' </summary>
    Dim m_117_Anzahl_Positionierwerkzeuge As KeyValuePair(Of String, String)
    ' Alu - Klick - Clip
    ' Erweiterte Verschreibungsarbeit
    'leer
    'leer
    Dim m_120_Lieferadresse As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Fields 120 to 122 are exported at indices 119 to 121. They are separate from the fields 020
    ''' to 034, and nothing is copied between the two groups.
    ''' </summary>
    Dim m_121_Lieferkontakt As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Separate from m_032_Tel at index 31. This field is exported at index 121.
    ''' </summary>
    Dim m_122_LieferkontaktTel As KeyValuePair(Of String, String)
    'leer

    'leer
    Dim m_124_ProduktID As KeyValuePair(Of String, String)
    ''' <summary>
    ''' No Add in getZeilen reads this field. Position 125, at index 124, is always an empty string,
    ''' so a value stored here can be read back through the property but never reaches the export.
    ''' </summary>
    Dim m_125_Conergy As KeyValuePair(Of String, String)
#End Region

#Region "130-150 interne Daten"

    'leer
    'leer
    'leer
    'leer
    'leer
    Dim m_130_pro As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Exported at index 130, directly after m_130_pro at index 129.
    ''' </summary>
    Dim m_131_AnfrageZS As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Exported at index 131. Because the text is not processed, any line breaks or separators in
    ''' it stay inside that single list entry.
    ''' </summary>
    Dim m_132_WebBemerkung As KeyValuePair(Of String, String)
    'leer
    'leer

    Dim m_135_Annahme_Dachwinkel As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 135. The Annahme fields 135 to 145 have no placeholder between them, so inserting a
    ''' new one there would move every later value, including 150.
    ''' </summary>
    Dim m_136_Annahme_Gebaeudehoehe As KeyValuePair(Of String, String)
    Dim m_137_Annahme_Dachform As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 137. m_069_Obergurtbreite, a field with a similar name, is stored and exported
    ''' separately at index 68.
    ''' </summary>
    Dim m_138_Annahme_Obergurtenbreite As KeyValuePair(Of String, String)
    Dim m_139_Annahme_Sickenabstand As KeyValuePair(Of String, String)
    Dim m_140_Annahme_Blechtyp As KeyValuePair(Of String, String)
    Dim m_141_Annahme_Blechdicke As KeyValuePair(Of String, String)
    Dim m_142_Annahme_Blechmaterial As KeyValuePair(Of String, String)
    Dim m_143_Annahme_Modulhoehe As KeyValuePair(Of String, String)
    Dim m_144_Annahme_Modullaengebreite As KeyValuePair(Of String, String)
    ''' <summary>
    ''' Index 144. m_091_Reihenteilung has the same base name and is exported separately at index
    ''' 90. Numbers 146 to 149 have no field.
    ''' </summary>
    Dim m_145_Annahme_Reihenteilung As KeyValuePair(Of String, String)
    'leer
    'leer
    'leer
    'leer
    Dim m_150_Aktualisieren As KeyValuePair(Of String, String)
#End Region

#End Region

#Region "Textzuweisungen"

#Region "001 - 050 Web Auftragsdaten"

    ''' <summary>
    ''' Every property follows this pattern. Get returns the stored Value, and Set swaps in a new
    ''' pair. No value is parsed, trimmed or checked, so whatever text the caller sets, including
    ''' Nothing, goes to the export unchanged.
    ''' </summary>
    Public Property _001_pro As String
        Get
            ' Returns Nothing until the setter has run once for this instance.
            Return m_001_pro.Value
        End Get
        Set(ByVal value As String)
            ' KeyValuePair is an immutable structure, so the value cannot be changed in place. A
            ' new pair is built with the old Key carried over. Nothing else in the class assigns
            ' Key, so it keeps its default.
            m_001_pro = New KeyValuePair(Of String, String)(m_001_pro.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 1, between 001 and the placeholder for 003.
    ''' </summary>
    Public Property _002_WelroNoVersion As String
        Get
            Return m_002_WelroNoVersion.Value
        End Get
        Set(ByVal value As String)
            ' The old Key is read before the new pair is built, and the whole structure is then
            ' replaced in one assignment. Because no code sets Key, the new pair differs from the
            ' old one only in Value.
            m_002_WelroNoVersion = New KeyValuePair(Of String, String)(m_002_WelroNoVersion.Key, value)
        End Set
    End Property

    'leer
    'leer

    Public Property _004_Web_Nr As String
        Get
            ' Reads the field directly. This getter and getZeilen therefore see the same value at
            ' any moment, with no separate cache between them.
            Return m_004_Web_Nr.Value
        End Get
        Set(ByVal value As String)
            ' Setting this property twice keeps only the second value. No history is stored, and
            ' index 3 of the next export shows the last one set.
            m_004_Web_Nr = New KeyValuePair(Of String, String)(m_004_Web_Nr.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 4, the second entry after the placeholder for 003.
    ''' </summary>
    Public Property _005_Anfrage_Datum As String
        Get
            Return m_005_Anfrage_Datum.Value
        End Get
        Set(ByVal value As String)
            m_005_Anfrage_Datum = New KeyValuePair(Of String, String)(m_005_Anfrage_Datum.Key, value)
        End Set
    End Property

    Public Property _006_ABW As String
        Get
            Return m_006_ABW.Value
        End Get
        Set(ByVal value As String)
            m_006_ABW = New KeyValuePair(Of String, String)(m_006_ABW.Key, value)
        End Set
    End Property

    Public Property _007_Offert_Datum As String
        Get
            Return m_007_Offert_Datum.Value
        End Get
        Set(ByVal value As String)
            m_007_Offert_Datum = New KeyValuePair(Of String, String)(m_007_Offert_Datum.Key, value)
        End Set
    End Property

    Public Property _008_Produkt As String
        Get
            Return m_008_Produkt.Value
        End Get
        Set(ByVal value As String)
            m_008_Produkt = New KeyValuePair(Of String, String)(m_008_Produkt.Key, value)
        End Set
    End Property

    Public Property _009_Format As String
        Get
            Return m_009_Format.Value
        End Get
        Set(ByVal value As String)
            m_009_Format = New KeyValuePair(Of String, String)(m_009_Format.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 9.
    ''' </summary>
    Public Property _010_Sachbearbeiter_obrotor As String
        Get
            Return m_010_Sachbearbeiter_obrotor.Value
        End Get
        Set(ByVal value As String)
            m_010_Sachbearbeiter_obrotor = New KeyValuePair(Of String, String)(m_010_Sachbearbeiter_obrotor.Key, value)
        End Set
    End Property

    Public Property _011_Projektbezeichnung_Kommission As String
        Get
            Return m_011_Projektbezeichnung_Kommission.Value
        End Get
        Set(ByVal value As String)
            m_011_Projektbezeichnung_Kommission = New KeyValuePair(Of String, String)(m_011_Projektbezeichnung_Kommission.Key, value)
        End Set
    End Property

    Public Property _012_Ref_Kunde As String
        Get
            Return m_012_Ref_Kunde.Value
        End Get
        Set(ByVal value As String)
            m_012_Ref_Kunde = New KeyValuePair(Of String, String)(m_012_Ref_Kunde.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 12.
    ''' </summary>
    Public Property _013_Beleg_Nr_Kunde As String
        Get
            Return m_013_Beleg_Nr_Kunde.Value
        End Get
        Set(ByVal value As String)
            m_013_Beleg_Nr_Kunde = New KeyValuePair(Of String, String)(m_013_Beleg_Nr_Kunde.Key, value)
        End Set
    End Property

    Public Property _014_Gewuenschter_Liefertermin As String
        Get
            Return m_014_Gewuenschter_Liefertermin.Value
        End Get
        Set(ByVal value As String)
            m_014_Gewuenschter_Liefertermin = New KeyValuePair(Of String, String)(m_014_Gewuenschter_Liefertermin.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 14, the last entry before the four placeholders for 016 to 019.
    ''' </summary>
    Public Property _015_Korrespondenzsprache As String
        Get
            Return m_015_Korrespondenzsprache.Value
        End Get
        Set(ByVal value As String)
            m_015_Korrespondenzsprache = New KeyValuePair(Of String, String)(m_015_Korrespondenzsprache.Key, value)
        End Set
    End Property

    'leer
    'leer
    'leer
    'leer


    Public Property _020_Auftraggeber As String
        Get
            Return m_020_Auftraggeber.Value
        End Get
        Set(ByVal value As String)
            m_020_Auftraggeber = New KeyValuePair(Of String, String)(m_020_Auftraggeber.Key, value)
        End Set
    End Property

    Public Property _021_Anrede As String
        Get
            Return m_021_Anrede.Value
        End Get
        Set(ByVal value As String)
            m_021_Anrede = New KeyValuePair(Of String, String)(m_021_Anrede.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' 022 and 023 are separate fields at indices 21 and 22. Nothing in this class joins or splits
    ''' them.
    ''' </summary>
    Public Property _022_Name As String
        Get
            Return m_022_Name.Value
        End Get
        Set(ByVal value As String)
            m_022_Name = New KeyValuePair(Of String, String)(m_022_Name.Key, value)
        End Set
    End Property

    Public Property _023_Vorname As String
        Get
            Return m_023_Vorname.Value
        End Get
        Set(ByVal value As String)
            m_023_Vorname = New KeyValuePair(Of String, String)(m_023_Vorname.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' 024 and 025 are exported at indices 23 and 24. Leaving 025 unset gives Nothing at index 24
    ''' but does not move 026.
    ''' </summary>
    Public Property _024_Firma As String
        Get
            Return m_024_Firma.Value
        End Get
        Set(ByVal value As String)
            m_024_Firma = New KeyValuePair(Of String, String)(m_024_Firma.Key, value)
        End Set
    End Property

    Public Property _025_Firma2 As String
        Get
            Return m_025_Firma2.Value
        End Get
        Set(ByVal value As String)
            m_025_Firma2 = New KeyValuePair(Of String, String)(m_025_Firma2.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' 026 and 027 are exported at indices 25 and 26.
    ''' </summary>
    Public Property _026_Strasse As String
        Get
            Return m_026_Strasse.Value
        End Get
        Set(ByVal value As String)
            m_026_Strasse = New KeyValuePair(Of String, String)(m_026_Strasse.Key, value)
        End Set
    End Property

    Public Property _027_Strasse2 As String
        Get
            Return m_027_Strasse2.Value
        End Get
        Set(ByVal value As String)
            m_027_Strasse2 = New KeyValuePair(Of String, String)(m_027_Strasse2.Key, value)
        End Set
    End Property

    Public Property _028_Kunde_PLZ As String
        Get
            Return m_028_Kunde_PLZ.Value
        End Get
        Set(ByVal value As String)
            m_028_Kunde_PLZ = New KeyValuePair(Of String, String)(m_028_Kunde_PLZ.Key, value)
        End Set
    End Property

    Public Property _029_Kunde_Ort As String
        Get
            Return m_029_Kunde_Ort.Value
        End Get
        Set(ByVal value As String)
            m_029_Kunde_Ort = New KeyValuePair(Of String, String)(m_029_Kunde_Ort.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 29. It is independent of _038_Standort_Land at index 37.
    ''' </summary>
    Public Property _030_Kunde_Land As String
        Get
            Return m_030_Kunde_Land.Value
        End Get
        Set(ByVal value As String)
            m_030_Kunde_Land = New KeyValuePair(Of String, String)(m_030_Kunde_Land.Key, value)
        End Set
    End Property

    Public Property _031_Email As String
        Get
            Return m_031_Email.Value
        End Get
        Set(ByVal value As String)
            m_031_Email = New KeyValuePair(Of String, String)(m_031_Email.Key, value)
        End Set
    End Property

    Public Property _032_Tel As String
        Get
            Return m_032_Tel.Value
        End Get
        Set(ByVal value As String)
            m_032_Tel = New KeyValuePair(Of String, String)(m_032_Tel.Key, value)
        End Set
    End Property

    Public Property _033_Mobile As String
        Get
            Return m_033_Mobile.Value
        End Get
        Set(ByVal value As String)
            m_033_Mobile = New KeyValuePair(Of String, String)(m_033_Mobile.Key, value)
        End Set
    End Property

    Public Property _034_Fax As String
        Get
            Return m_034_Fax.Value
        End Get
        Set(ByVal value As String)
            m_034_Fax = New KeyValuePair(Of String, String)(m_034_Fax.Key, value)
        End Set
    End Property

    Public Property _035_Titel As String
        Get
            Return m_035_Titel.Value
        End Get
        Set(ByVal value As String)
            m_035_Titel = New KeyValuePair(Of String, String)(m_035_Titel.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 35, the last value of the customer block.
    ''' </summary>
    Public Property _036_Geografie As String
        Get
            Return m_036_Geografie.Value
        End Get
        Set(ByVal value As String)
            m_036_Geografie = New KeyValuePair(Of String, String)(m_036_Geografie.Key, value)
        End Set
    End Property

    'leer

    Public Property _038_Standort_Land As String
        Get
            Return m_038_Standort_Land.Value
        End Get
        Set(ByVal value As String)
            m_038_Standort_Land = New KeyValuePair(Of String, String)(m_038_Standort_Land.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 38.
    ''' </summary>
    Public Property _039_Standort_PLZ As String
        Get
            Return m_039_Standort_PLZ.Value
        End Get
        Set(ByVal value As String)
            m_039_Standort_PLZ = New KeyValuePair(Of String, String)(m_039_Standort_PLZ.Key, value)
        End Set
    End Property

    Public Property _040_Standort_Ort As String
        Get
            Return m_040_Standort_Ort.Value
        End Get
        Set(ByVal value As String)
            m_040_Standort_Ort = New KeyValuePair(Of String, String)(m_040_Standort_Ort.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 40.
    ''' </summary>
    Public Property _041_Standort_StrasseNr As String
        Get
            Return m_041_Standort_StrasseNr.Value
        End Get
        Set(ByVal value As String)
            m_041_Standort_StrasseNr = New KeyValuePair(Of String, String)(m_041_Standort_StrasseNr.Key, value)
        End Set
    End Property

    Public Property _042_GrundStueckBezeichnung As String
        Get
            Return m_042_GrundStueckBezeichnung.Value
        End Get
        Set(ByVal value As String)
            m_042_GrundStueckBezeichnung = New KeyValuePair(Of String, String)(m_042_GrundStueckBezeichnung.Key, value)
        End Set
    End Property

    Public Property _043_Flurnummer As String
        Get
            Return m_043_Flurnummer.Value
        End Get
        Set(ByVal value As String)
            m_043_Flurnummer = New KeyValuePair(Of String, String)(m_043_Flurnummer.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 43. The value is text, so any unit the caller writes with it is exported
    ''' too.
    ''' </summary>
    Public Property _044_Hoehe_ue_Meer As String
        Get
            Return m_044_Hoehe_ue_Meer.Value
        End Get
        Set(ByVal value As String)
            m_044_Hoehe_ue_Meer = New KeyValuePair(Of String, String)(m_044_Hoehe_ue_Meer.Key, value)
        End Set
    End Property

    Public Property _045_Schneelastzone As String
        Get
            Return m_045_Schneelastzone.Value
        End Get
        Set(ByVal value As String)
            m_045_Schneelastzone = New KeyValuePair(Of String, String)(m_045_Schneelastzone.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' The unit is only in the name. The value stays text, so the decimal separator and digits are
    ''' exported exactly as the caller set them.
    ''' </summary>
    Public Property _046_Schneelast_Dach_kNm2 As String
        Get
            Return m_046_Schneelast_Dach_kNm2.Value
        End Get
        Set(ByVal value As String)
            m_046_Schneelast_Dach_kNm2 = New KeyValuePair(Of String, String)(m_046_Schneelast_Dach_kNm2.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' This property is declared before 047, but declaration order has no effect. In the export,
    ''' 047 still comes before 048 because only the order of the Add calls in getZeilen counts.
    ''' </summary>
    Public Property _048_Windlast_kNm2 As String
        Get
            Return m_048_Windlast_kNm2.Value
        End Get
        Set(ByVal value As String)
            m_048_Windlast_kNm2 = New KeyValuePair(Of String, String)(m_048_Windlast_kNm2.Key, value)
        End Set
    End Property

    Public Property _047_Windlastzone As String
        Get
            Return m_047_Windlastzone.Value
        End Get
        Set(ByVal value As String)
            m_047_Windlastzone = New KeyValuePair(Of String, String)(m_047_Windlastzone.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 48.
    ''' </summary>
    Public Property _049_Gelaendekategorie As String
        Get
            Return m_049_Gelaendekategorie.Value
        End Get
        Set(ByVal value As String)
            m_049_Gelaendekategorie = New KeyValuePair(Of String, String)(m_049_Gelaendekategorie.Key, value)
        End Set
    End Property

    Public Property _050_Exponierte_Lage As String
        Get
            Return m_050_Exponierte_Lage.Value
        End Get
        Set(ByVal value As String)
            m_050_Exponierte_Lage = New KeyValuePair(Of String, String)(m_050_Exponierte_Lage.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 50.
    ''' </summary>
    Public Property _051_Entfernung_zur_Kueste_IT As String
        Get
            Return m_051_Entfernung_zur_Kueste_IT.Value
        End Get
        Set(ByVal value As String)
            m_051_Entfernung_zur_Kueste_IT = New KeyValuePair(Of String, String)(m_051_Entfernung_zur_Kueste_IT.Key, value)
        End Set
    End Property

    'leer
    'leer
    'leer
    'leer
    'leer

    Public Property _057_Angaben_zum_Dach As String
        Get
            Return m_057_Angaben_zum_Dach.Value
        End Get
        Set(ByVal value As String)
            m_057_Angaben_zum_Dach = New KeyValuePair(Of String, String)(m_057_Angaben_zum_Dach.Key, value)
        End Set
    End Property

    'leer

    Public Property _059_Firsthoehe As String
        Get
            Return m_059_Firsthoehe.Value
        End Get
        Set(ByVal value As String)
            m_059_Firsthoehe = New KeyValuePair(Of String, String)(m_059_Firsthoehe.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 59. _061_Gebaeudebreite follows at index 60.
    ''' </summary>
    Public Property _060_Gebaeudelaenge As String
        Get
            Return m_060_Gebaeudelaenge.Value
        End Get
        Set(ByVal value As String)
            m_060_Gebaeudelaenge = New KeyValuePair(Of String, String)(m_060_Gebaeudelaenge.Key, value)
        End Set
    End Property

    Public Property _061_Gebaeudebreite As String
        Get
            Return m_061_Gebaeudebreite.Value
        End Get
        Set(ByVal value As String)
            m_061_Gebaeudebreite = New KeyValuePair(Of String, String)(m_061_Gebaeudebreite.Key, value)
        End Set
    End Property

    Public Property _062_Dachform As String
        Get
            Return m_062_Dachform.Value
        End Get
        Set(ByVal value As String)
            m_062_Dachform = New KeyValuePair(Of String, String)(m_062_Dachform.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 62.
    ''' </summary>
    Public Property _063_Dachwinkel As String
        Get
            Return m_063_Dachwinkel.Value
        End Get
        Set(ByVal value As String)
            m_063_Dachwinkel = New KeyValuePair(Of String, String)(m_063_Dachwinkel.Key, value)
        End Set
    End Property

    Public Property _064_Blechtyp As String
        Get
            Return m_064_Blechtyp.Value
        End Get
        Set(ByVal value As String)
            m_064_Blechtyp = New KeyValuePair(Of String, String)(m_064_Blechtyp.Key, value)
        End Set
    End Property

    Public Property _065_Blechmaterial As String
        Get
            Return m_065_Blechmaterial.Value
        End Get
        Set(ByVal value As String)
            m_065_Blechmaterial = New KeyValuePair(Of String, String)(m_065_Blechmaterial.Key, value)
        End Set
    End Property

    Public Property _066_Blechdicke As String
        Get
            Return m_066_Blechdicke.Value
        End Get
        Set(ByVal value As String)
            m_066_Blechdicke = New KeyValuePair(Of String, String)(m_066_Blechdicke.Key, value)
        End Set
    End Property

    Public Property _067_Blechqualitaet As String
        Get
            Return m_067_Blechqualitaet.Value
        End Get
        Set(ByVal value As String)
            m_067_Blechqualitaet = New KeyValuePair(Of String, String)(m_067_Blechqualitaet.Key, value)
        End Set
    End Property

    Public Property _068_Sickenabstand As String
        Get
            Return m_068_Sickenabstand.Value
        End Get
        Set(ByVal value As String)
            m_068_Sickenabstand = New KeyValuePair(Of String, String)(m_068_Sickenabstand.Key, value)
        End Set
    End Property

    Public Property _069_Obergurtbreite As String
        Get
            Return m_069_Obergurtbreite.Value
        End Get
        Set(ByVal value As String)
            m_069_Obergurtbreite = New KeyValuePair(Of String, String)(m_069_Obergurtbreite.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 69.
    ''' </summary>
    Public Property _070_Sickenhoehe As String
        Get
            Return m_070_Sickenhoehe.Value
        End Get
        Set(ByVal value As String)
            m_070_Sickenhoehe = New KeyValuePair(Of String, String)(m_070_Sickenhoehe.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 70. It is separate from _083_Hersteller_Anlage at index 82.
    ''' </summary>
    Public Property _071_Hersteller_Dach As String
        Get
            Return m_071_Hersteller_Dach.Value
        End Get
        Set(ByVal value As String)
            m_071_Hersteller_Dach = New KeyValuePair(Of String, String)(m_071_Hersteller_Dach.Key, value)
        End Set
    End Property

    Public Property _072_Attikahoehe_N As String
        Get
            Return m_072_Attikahoehe_N.Value
        End Get
        Set(ByVal value As String)
            m_072_Attikahoehe_N = New KeyValuePair(Of String, String)(m_072_Attikahoehe_N.Key, value)
        End Set
    End Property

    Public Property _073_Attikahoehe_E As String
        Get
            Return m_073_Attikahoehe_E.Value
        End Get
        Set(ByVal value As String)
            m_073_Attikahoehe_E = New KeyValuePair(Of String, String)(m_073_Attikahoehe_E.Key, value)
        End Set
    End Property

    Public Property _074_Attikahoehe_S As String
        Get
            Return m_074_Attikahoehe_S.Value
        End Get
        Set(ByVal value As String)
            m_074_Attikahoehe_S = New KeyValuePair(Of String, String)(m_074_Attikahoehe_S.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 74.
    ''' </summary>
    Public Property _075_Attikahoehe_W As String
        Get
            Return m_075_Attikahoehe_W.Value
        End Get
        Set(ByVal value As String)
            m_075_Attikahoehe_W = New KeyValuePair(Of String, String)(m_075_Attikahoehe_W.Key, value)
        End Set
    End Property

    'leer
    'leer
    'leer
    'leer
    'leer
    <Obsolete("Gibts nicht mehr")> _
    Public Property _078_Dachplan As String
        Get
            ' Returns the last value set, even though getZeilen never reads m_078_Dachplan. Index
            ' 77 of the export is always an empty string.
            Return m_078_Dachplan.Value
        End Get
        Set(ByVal value As String)
            ' The Obsolete attribute only raises a compiler warning for callers. The assignment
            ' still runs, and the value is kept for the life of the object.
            m_078_Dachplan = New KeyValuePair(Of String, String)(m_078_Dachplan.Key, value)
        End Set
    End Property

    'leer

    Public Property _081_Angaben_zur_Anlage As String
        Get
            Return m_081_Angaben_zur_Anlage.Value
        End Get
        Set(ByVal value As String)
            m_081_Angaben_zur_Anlage = New KeyValuePair(Of String, String)(m_081_Angaben_zur_Anlage.Key, value)
        End Set
    End Property

    'leer

    Public Property _083_Hersteller_Anlage As String
        Get
            ' Exported at index 82, the first entry after the placeholder for 082.
            Return m_083_Hersteller_Anlage.Value
        End Get
        Set(ByVal value As String)
            m_083_Hersteller_Anlage = New KeyValuePair(Of String, String)(m_083_Hersteller_Anlage.Key, value)
        End Set
    End Property

    Public Property _084_Produkt_Modul As String
        Get
            Return m_084_Produkt_Modul.Value
        End Get
        Set(ByVal value As String)
            m_084_Produkt_Modul = New KeyValuePair(Of String, String)(m_084_Produkt_Modul.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Millimetres are stated by the name only. No conversion or range check happens here, and the
    ''' same applies to 086 and 087.
    ''' </summary>
    Public Property _085_Modullaenge_in_mm As String
        Get
            Return m_085_Modullaenge_in_mm.Value
        End Get
        Set(ByVal value As String)
            m_085_Modullaenge_in_mm = New KeyValuePair(Of String, String)(m_085_Modullaenge_in_mm.Key, value)
        End Set
    End Property

    Public Property _086_Modulbreite_in_mm As String
        Get
            Return m_086_Modulbreite_in_mm.Value
        End Get
        Set(ByVal value As String)
            m_086_Modulbreite_in_mm = New KeyValuePair(Of String, String)(m_086_Modulbreite_in_mm.Key, value)
        End Set
    End Property

    Public Property _087_Modulrahmen_Hoehe_in_mm As String
        Get
            Return m_087_Modulrahmen_Hoehe_in_mm.Value
        End Get
        Set(ByVal value As String)
            m_087_Modulrahmen_Hoehe_in_mm = New KeyValuePair(Of String, String)(m_087_Modulrahmen_Hoehe_in_mm.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 87.
    ''' </summary>
    Public Property _088_Gewicht_kg As String
        Get
            Return m_088_Gewicht_kg.Value
        End Get
        Set(ByVal value As String)
            m_088_Gewicht_kg = New KeyValuePair(Of String, String)(m_088_Gewicht_kg.Key, value)
        End Set
    End Property

    Public Property _089_Groesse_Montageloecher As String
        Get
            Return m_089_Groesse_Montageloecher.Value
        End Get
        Set(ByVal value As String)
            m_089_Groesse_Montageloecher = New KeyValuePair(Of String, String)(m_089_Groesse_Montageloecher.Key, value)
        End Set
    End Property

    Public Property _090_Befestigungsart As String
        Get
            Return m_090_Befestigungsart.Value
        End Get
        Set(ByVal value As String)
            m_090_Befestigungsart = New KeyValuePair(Of String, String)(m_090_Befestigungsart.Key, value)
        End Set
    End Property

    Public Property _091_Reihenteilung As String
        Get
            Return m_091_Reihenteilung.Value
        End Get
        Set(ByVal value As String)
            m_091_Reihenteilung = New KeyValuePair(Of String, String)(m_091_Reihenteilung.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 91.
    ''' </summary>
    Public Property _092_Anzahl_Module As String
        Get
            Return m_092_Anzahl_Module.Value
        End Get
        Set(ByVal value As String)
            m_092_Anzahl_Module = New KeyValuePair(Of String, String)(m_092_Anzahl_Module.Key, value)
        End Set
    End Property

    Public Property _093_Anzahl_Reihen_inkl_Unterbrueche As String
        Get
            Return m_093_Anzahl_Reihen_inkl_Unterbrueche.Value
        End Get
        Set(ByVal value As String)
            m_093_Anzahl_Reihen_inkl_Unterbrueche = New KeyValuePair(Of String, String)(m_093_Anzahl_Reihen_inkl_Unterbrueche.Key, value)
        End Set
    End Property

    Public Property _094_Anzahl_Spalten_inkl_Unterbrueche As String
        Get
            Return m_094_Anzahl_Spalten_inkl_Unterbrueche.Value
        End Get
        Set(ByVal value As String)
            m_094_Anzahl_Spalten_inkl_Unterbrueche = New KeyValuePair(Of String, String)(m_094_Anzahl_Spalten_inkl_Unterbrueche.Key, value)
        End Set
    End Property

    Public Property _095_Randabstand_First_N As String
        Get
            Return m_095_Randabstand_First_N.Value
        End Get
        Set(ByVal value As String)
            m_095_Randabstand_First_N = New KeyValuePair(Of String, String)(m_095_Randabstand_First_N.Key, value)
        End Set
    End Property

    Public Property _096_Randabstand_E As String
        Get
            Return m_096_Randabstand_E.Value
        End Get
        Set(ByVal value As String)
            m_096_Randabstand_E = New KeyValuePair(Of String, String)(m_096_Randabstand_E.Key, value)
        End Set
    End Property

    Public Property _097_Randabstand_Traufe_S As String
        Get
            Return m_097_Randabstand_Traufe_S.Value
        End Get
        Set(ByVal value As String)
            m_097_Randabstand_Traufe_S = New KeyValuePair(Of String, String)(m_097_Randabstand_Traufe_S.Key, value)
        End Set
    End Property

    Public Property _098_Randabstand_W As String
        Get
            Return m_098_Randabstand_W.Value
        End Get
        Set(ByVal value As String)
            m_098_Randabstand_W = New KeyValuePair(Of String, String)(m_098_Randabstand_W.Key, value)
        End Set
    End Property

    Public Property _099_Aufstaenderungswinkel As String
        Get
            Return m_099_Aufstaenderungswinkel.Value
        End Get
        Set(ByVal value As String)
            m_099_Aufstaenderungswinkel = New KeyValuePair(Of String, String)(m_099_Aufstaenderungswinkel.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 99.
    ''' </summary>
    Public Property _100_Ballast_pro_Modul As String
        Get
            Return m_100_Ballast_pro_Modul.Value
        End Get
        Set(ByVal value As String)
            m_100_Ballast_pro_Modul = New KeyValuePair(Of String, String)(m_100_Ballast_pro_Modul.Key, value)
        End Set
    End Property

    Public Property _101_Gesamtballast_Dach As String
        Get
            Return m_101_Gesamtballast_Dach.Value
        End Get
        Set(ByVal value As String)
            m_101_Gesamtballast_Dach = New KeyValuePair(Of String, String)(m_101_Gesamtballast_Dach.Key, value)
        End Set
    End Property

    'leer

    Public Property _103_Optionen As String
        Get
            ' Exported at index 102, between the placeholders for 102 and 104.
            Return m_103_Optionen.Value
        End Get
        Set(ByVal value As String)
            m_103_Optionen = New KeyValuePair(Of String, String)(m_103_Optionen.Key, value)
        End Set
    End Property

    'leer

    Public Property _105_Option_Lieferform As String
        Get
            ' Exported at index 104, the first option field.
            Return m_105_Option_Lieferform.Value
        End Get
        Set(ByVal value As String)
            m_105_Option_Lieferform = New KeyValuePair(Of String, String)(m_105_Option_Lieferform.Key, value)
        End Set
    End Property

    Public Property _106_Option_Spoiler As String
        Get
            Return m_106_Option_Spoiler.Value
        End Get
        Set(ByVal value As String)
            m_106_Option_Spoiler = New KeyValuePair(Of String, String)(m_106_Option_Spoiler.Key, value)
        End Set
    End Property

    Public Property _107_Option_Verstaerkung As String
        Get
            Return m_107_Option_Verstaerkung.Value
        End Get
        Set(ByVal value As String)
            m_107_Option_Verstaerkung = New KeyValuePair(Of String, String)(m_107_Option_Verstaerkung.Key, value)
        End Set
    End Property

    Public Property _108_Option_Clips As String
        Get
            Return m_108_Option_Clips.Value
        End Get
        Set(ByVal value As String)
            m_108_Option_Clips = New KeyValuePair(Of String, String)(m_108_Option_Clips.Key, value)
        End Set
    End Property

    Public Property _109_Option_BSM As String
        Get
            Return m_109_Option_BSM.Value
        End Get
        Set(ByVal value As String)
            m_109_Option_BSM = New KeyValuePair(Of String, String)(m_109_Option_BSM.Key, value)
        End Set
    End Property

    Public Property _110_Anzahl_zusaetzl_BSM As String
        Get
            Return m_110_Anzahl_zusaetzl_BSM.Value
        End Get
        Set(ByVal value As String)
            m_110_Anzahl_zusaetzl_BSM = New KeyValuePair(Of String, String)(m_110_Anzahl_zusaetzl_BSM.Key, value)
        End Set
    End Property

    Public Property _111_Option_Kabelklemmen As String
        Get
            Return m_111_Option_Kabelklemmen.Value
        End Get
        Set(ByVal value As String)
            m_111_Option_Kabelklemmen = New KeyValuePair(Of String, String)(m_111_Option_Kabelklemmen.Key, value)
        End Set
    End Property

    Public Property _112_Anzahl_Biegewerkzeuge As String
        Get
            Return m_112_Anzahl_Biegewerkzeuge.Value
        End Get
        Set(ByVal value As String)
            m_112_Anzahl_Biegewerkzeuge = New KeyValuePair(Of String, String)(m_112_Anzahl_Biegewerkzeuge.Key, value)
        End Set
    End Property

    Public Property _113_Option_Schwarz As String
        Get
            Return m_113_Option_Schwarz.Value
        End Get
        Set(ByVal value As String)
            m_113_Option_Schwarz = New KeyValuePair(Of String, String)(m_113_Option_Schwarz.Key, value)
        End Set
    End Property

    Public Property _114_Option_Erdung As String
        Get
            Return m_114_Option_Erdung.Value
        End Get
        Set(ByVal value As String)
            m_114_Option_Erdung = New KeyValuePair(Of String, String)(m_114_Option_Erdung.Key, value)
        End Set
    End Property

    Public Property _115_Anzahl_Bohrlehre As String
        Get
            Return m_115_Anzahl_Bohrlehre.Value
        End Get
        Set(ByVal value As String)
            m_115_Anzahl_Bohrlehre = New KeyValuePair(Of String, String)(m_115_Anzahl_Bohrlehre.Key, value)
        End Set
    End Property

    Public Property _116_Anzahl_Nullpunktschlitten As String
        Get
            Return m_116_Anzahl_Nullpunktschlitten.Value
        End Get
        Set(ByVal value As String)
            m_116_Anzahl_Nullpunktschlitten = New KeyValuePair(Of String, String)(m_116_Anzahl_Nullpunktschlitten.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 116.
    ''' </summary>
    Public Property _117_Anzahl_Positionierwerkzeuge As String
        Get
            Return m_117_Anzahl_Positionierwerkzeuge.Value
        End Get
        Set(ByVal value As String)
            m_117_Anzahl_Positionierwerkzeuge = New KeyValuePair(Of String, String)(m_117_Anzahl_Positionierwerkzeuge.Key, value)
        End Set
    End Property

    ' Alu - Klick - Clip
    ' Erweiterte Verschreibungsarbeit
    'leer
    'leer

    Public Property _120_Lieferadresse As String
        Get
            ' Exported at index 119, after the two placeholders for 118 and 119.
            Return m_120_Lieferadresse.Value
        End Get
        Set(ByVal value As String)
            m_120_Lieferadresse = New KeyValuePair(Of String, String)(m_120_Lieferadresse.Key, value)
        End Set
    End Property

    Public Property _121_Lieferkontakt As String
        Get
            Return m_121_Lieferkontakt.Value
        End Get
        Set(ByVal value As String)
            m_121_Lieferkontakt = New KeyValuePair(Of String, String)(m_121_Lieferkontakt.Key, value)
        End Set
    End Property

    Public Property _122_LieferkontaktTel As String
        Get
            Return m_122_LieferkontaktTel.Value
        End Get
        Set(ByVal value As String)
            m_122_LieferkontaktTel = New KeyValuePair(Of String, String)(m_122_LieferkontaktTel.Key, value)
        End Set
    End Property

    'leer


    Public Property _124_ProduktID As String
        Get
            ' Exported at index 123, the last value before the five placeholders for 125 to 129.
            Return m_124_ProduktID.Value
        End Get
        Set(ByVal value As String)
            m_124_ProduktID = New KeyValuePair(Of String, String)(m_124_ProduktID.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Obsolete without the error flag only gives a compiler warning. Existing callers still
    ''' compile and can read or set this property.
    ''' </summary>
    <Obsolete("Gibts nicht mehr")> _
    Public Property _125_Conergy As String
        Get
            ' Returns the value kept in this object. getZeilen puts an empty string at index 124
            ' whatever this holds.
            Return m_125_Conergy.Value
        End Get
        Set(ByVal value As String)
            m_125_Conergy = New KeyValuePair(Of String, String)(m_125_Conergy.Key, value)
        End Set
    End Property

#End Region

#Region "130-150 intene Daten"

    'leer
    'leer
    'leer
    'leer
    'leer

    Public Property _130_pro As String
        Get
            ' Exported at index 129.
            Return m_130_pro.Value
        End Get
        Set(ByVal value As String)
            ' This field is separate from m_001_pro. Setting one leaves the other's exported value
            ' unchanged.
            m_130_pro = New KeyValuePair(Of String, String)(m_130_pro.Key, value)
        End Set
    End Property

    Public Property _131_AnfrageZS As String
        Get
            Return m_131_AnfrageZS.Value
        End Get
        Set(ByVal value As String)
            m_131_AnfrageZS = New KeyValuePair(Of String, String)(m_131_AnfrageZS.Key, value)
        End Set
    End Property

    Public Property _132_WebBemerkung As String
        Get
            Return m_132_WebBemerkung.Value
        End Get
        Set(ByVal value As String)
            m_132_WebBemerkung = New KeyValuePair(Of String, String)(m_132_WebBemerkung.Key, value)
        End Set
    End Property

    'leer
    'leer

    Public Property _135_Annahme_Dachwinkel As String
        Get
            ' Exported at index 134, the first of the Annahme fields.
            Return m_135_Annahme_Dachwinkel.Value
        End Get
        Set(ByVal value As String)
            m_135_Annahme_Dachwinkel = New KeyValuePair(Of String, String)(m_135_Annahme_Dachwinkel.Key, value)
        End Set
    End Property

    Public Property _136_Annahme_Gebaeudehoehe As String
        Get
            Return m_136_Annahme_Gebaeudehoehe.Value
        End Get
        Set(ByVal value As String)
            m_136_Annahme_Gebaeudehoehe = New KeyValuePair(Of String, String)(m_136_Annahme_Gebaeudehoehe.Key, value)
        End Set
    End Property

    Public Property _137_Annahme_Dachform As String
        Get
            Return m_137_Annahme_Dachform.Value
        End Get
        Set(ByVal value As String)
            m_137_Annahme_Dachform = New KeyValuePair(Of String, String)(m_137_Annahme_Dachform.Key, value)
        End Set
    End Property

    Public Property _138_Annahme_Obergurtenbreite As String
        Get
            Return m_138_Annahme_Obergurtenbreite.Value
        End Get
        Set(ByVal value As String)
            m_138_Annahme_Obergurtenbreite = New KeyValuePair(Of String, String)(m_138_Annahme_Obergurtenbreite.Key, value)
        End Set
    End Property

    Public Property _139_Annahme_Sickenabstand As String
        Get
            Return m_139_Annahme_Sickenabstand.Value
        End Get
        Set(ByVal value As String)
            m_139_Annahme_Sickenabstand = New KeyValuePair(Of String, String)(m_139_Annahme_Sickenabstand.Key, value)
        End Set
    End Property

    Public Property _140_Annahme_Blechtyp As String
        Get
            Return m_140_Annahme_Blechtyp.Value
        End Get
        Set(ByVal value As String)
            m_140_Annahme_Blechtyp = New KeyValuePair(Of String, String)(m_140_Annahme_Blechtyp.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 140.
    ''' </summary>
    Public Property _141_Annahme_Blechdicke As String
        Get
            Return m_141_Annahme_Blechdicke.Value
        End Get
        Set(ByVal value As String)
            m_141_Annahme_Blechdicke = New KeyValuePair(Of String, String)(m_141_Annahme_Blechdicke.Key, value)
        End Set
    End Property

    Public Property _142_Annahme_Blechmaterial As String
        Get
            Return m_142_Annahme_Blechmaterial.Value
        End Get
        Set(ByVal value As String)
            m_142_Annahme_Blechmaterial = New KeyValuePair(Of String, String)(m_142_Annahme_Blechmaterial.Key, value)
        End Set
    End Property

    Public Property _143_Annahme_Modulhoehe As String
        Get
            Return m_143_Annahme_Modulhoehe.Value
        End Get
        Set(ByVal value As String)
            m_143_Annahme_Modulhoehe = New KeyValuePair(Of String, String)(m_143_Annahme_Modulhoehe.Key, value)
        End Set
    End Property

    Public Property _144_Annahme_Modullaengebreite As String
        Get
            Return m_144_Annahme_Modullaengebreite.Value
        End Get
        Set(ByVal value As String)
            m_144_Annahme_Modullaengebreite = New KeyValuePair(Of String, String)(m_144_Annahme_Modullaengebreite.Key, value)
        End Set
    End Property

    ''' <summary>
    ''' Exported at index 144.
    ''' </summary>
    Public Property _145_Annahme_Reihenteilung As String
        Get
            Return m_145_Annahme_Reihenteilung.Value
        End Get
        Set(ByVal value As String)
            m_145_Annahme_Reihenteilung = New KeyValuePair(Of String, String)(m_145_Annahme_Reihenteilung.Key, value)
        End Set
    End Property

    'leer
    'leer
    'leer
    'leer

    Public Property _150_Aktualisieren As String
        Get
            ' Returns Nothing until set. In that case the final entry of the export, index 149, is
            ' Nothing.
            Return m_150_Aktualisieren.Value
        End Get
        Set(ByVal value As String)
            ' This field is added last in getZeilen and takes index 149, the final position of the
            ' export.
            m_150_Aktualisieren = New KeyValuePair(Of String, String)(m_150_Aktualisieren.Key, value)
        End Set
    End Property

#End Region

#Region "private Functions"

    ''' <summary>
    ''' The pair is passed ByVal, so the structure is copied and the caller's field cannot be
    ''' changed. The result is Nothing for a field that was never set.
    ''' </summary>
    Private Function getTextAusKVP(ByVal p_kvp As KeyValuePair(Of String, String)) As String
        ' Only Value is read and Key is ignored. The Key that every field keeps at its default
        ' therefore has no effect on the exported text.
        Return p_kvp.Value
    End Function

#End Region

#Region "gebündelte Funktionen"

    ''' <summary>
    ''' Builds the export as a list of exactly 150 strings. Index i always holds field number i + 1.
    ''' For example, 004 is at index 3 and 150 at index 149. Numbers without a field get an empty
    ''' string, and unset fields give Nothing. Adding, removing or reordering a single Add call
    ''' shifts every later position, so a reader expecting fixed positions would put all following
    ''' values in the wrong fields.
    ''' </summary>
    Public Function getZeilen() As List(Of String)

        ' A new list is built on each call. Changes the caller makes to the result do not reach
        ' the fields, and fields set later do not change a list already returned.
        Dim erg As New List(Of String)

        ' (1) Projektinformationen 
        '   001 bis 015
        ' =====================================================================================
        erg.Add(getTextAusKVP(m_001_pro))
        ' Index 1, field 002.
        erg.Add(getTextAusKVP(m_002_WelroNoVersion))
        ' Placeholder for position 003. Without it, 004 would move to index 2.
        erg.Add("")
        ' The list grows by exactly one per Add, so Count before each Add equals the index the
        ' next value takes. Count is 3 here, so 004 takes index 3, and Count is 4 afterwards.
        erg.Add(getTextAusKVP(m_004_Web_Nr))
        erg.Add(getTextAusKVP(m_005_Anfrage_Datum))
        erg.Add(getTextAusKVP(m_006_ABW))
        erg.Add(getTextAusKVP(m_007_Offert_Datum))
        ' Count is 7 before this Add, so 008 takes index 7.
        erg.Add(getTextAusKVP(m_008_Produkt))
        erg.Add(getTextAusKVP(m_009_Format))
        erg.Add(getTextAusKVP(m_010_Sachbearbeiter_obrotor))
        erg.Add(getTextAusKVP(m_011_Projektbezeichnung_Kommission))
        erg.Add(getTextAusKVP(m_012_Ref_Kunde))
        erg.Add(getTextAusKVP(m_013_Beleg_Nr_Kunde))
        ' 014 takes index 13, and Count is 14 after this Add.
        erg.Add(getTextAusKVP(m_014_Gewuenschter_Liefertermin))
        ' 015 is at index 14. The four empty strings below fill positions 016 to 019, so 020 lands
        ' at index 19.
        erg.Add(getTextAusKVP(m_015_Korrespondenzsprache))

        'leer
        erg.Add("")

        'leer 
        erg.Add("")

        'leer
        erg.Add("")

        'leer
        erg.Add("")

        ' (2) Kundendaten / Kundenanschrift 
        '   020 bis 036
        ' =====================================================================================
        erg.Add(getTextAusKVP(m_020_Auftraggeber))
        ' 020 is at index 19, so 021 is at index 20. The customer block 020 to 036 is 17 entries
        ' and ends at index 35.
        erg.Add(getTextAusKVP(m_021_Anrede))
        ' Within this block, Count before each Add is the field number minus one. Here Count is 21
        ' and 022 takes index 21.
        erg.Add(getTextAusKVP(m_022_Name))
        erg.Add(getTextAusKVP(m_023_Vorname))
        erg.Add(getTextAusKVP(m_024_Firma))
        erg.Add(getTextAusKVP(m_025_Firma2))
        erg.Add(getTextAusKVP(m_026_Strasse))
        erg.Add(getTextAusKVP(m_027_Strasse2))
        ' 028 takes index 27.
        erg.Add(getTextAusKVP(m_028_Kunde_PLZ))
        erg.Add(getTextAusKVP(m_029_Kunde_Ort))
        erg.Add(getTextAusKVP(m_030_Kunde_Land))
        erg.Add(getTextAusKVP(m_031_Email))
        erg.Add(getTextAusKVP(m_032_Tel))
        erg.Add(getTextAusKVP(m_033_Mobile))
        erg.Add(getTextAusKVP(m_034_Fax))
        ' 035 takes index 34, one before 036.
        erg.Add(getTextAusKVP(m_035_Titel))
        ' 036 is at index 35. The single empty string below fills position 037, so 038 starts at
        ' index 37.
        erg.Add(getTextAusKVP(m_036_Geografie))

        'leer
        erg.Add("")


        ' (3) Standortdaten 
        '   038 bis 056
        ' =====================================================================================
        erg.Add(getTextAusKVP(m_038_Standort_Land))
        ' 038 is at index 37. The site block runs 14 entries, from 038 to 051, at indices 37 to
        ' 50.
        erg.Add(getTextAusKVP(m_039_Standort_PLZ))
        ' 040 takes index 39.
        erg.Add(getTextAusKVP(m_040_Standort_Ort))
        erg.Add(getTextAusKVP(m_041_Standort_StrasseNr))
        erg.Add(getTextAusKVP(m_042_GrundStueckBezeichnung))
        erg.Add(getTextAusKVP(m_043_Flurnummer))
        erg.Add(getTextAusKVP(m_044_Hoehe_ue_Meer))
        ' 045 takes index 44.
        erg.Add(getTextAusKVP(m_045_Schneelastzone))
        erg.Add(getTextAusKVP(m_046_Schneelast_Dach_kNm2))
        erg.Add(getTextAusKVP(m_047_Windlastzone))
        ' 048 takes index 47, directly after 047 at 46.
        erg.Add(getTextAusKVP(m_048_Windlast_kNm2))
        erg.Add(getTextAusKVP(m_049_Gelaendekategorie))
        erg.Add(getTextAusKVP(m_050_Exponierte_Lage))
        ' 051 is at index 50, the last value of the site block.
        erg.Add(getTextAusKVP(m_051_Entfernung_zur_Kueste_IT))

        'leer
        erg.Add("")
        ' This and the three empty strings after it, together with the one above, give five
        ' placeholders for positions 052 to 056. That puts 057 at index 56.
        erg.Add("")
        ' Index 52, the slot for position 053.
        erg.Add("")
        erg.Add("")
        ' Index 55, the fifth placeholder, for position 056. Count is 56 afterwards, which is
        ' where 057 goes.
        erg.Add("")


        ' (4) Detailgabe zur Dachabwicklung 
        '   057 bis 077
        ' =====================================================================================
        erg.Add(getTextAusKVP(m_057_Angaben_zum_Dach))

        'leer
        erg.Add("")

        ' One empty string for 058 comes before this. 059 is at index 58, and the roof run
        ' continues without gaps to 075 at index 74.
        erg.Add(getTextAusKVP(m_059_Firsthoehe))
        ' 060 takes index 59.
        erg.Add(getTextAusKVP(m_060_Gebaeudelaenge))
        erg.Add(getTextAusKVP(m_061_Gebaeudebreite))
        erg.Add(getTextAusKVP(m_062_Dachform))
        erg.Add(getTextAusKVP(m_063_Dachwinkel))
        erg.Add(getTextAusKVP(m_064_Blechtyp))
        erg.Add(getTextAusKVP(m_065_Blechmaterial))
        ' 066 takes index 65.
        erg.Add(getTextAusKVP(m_066_Blechdicke))
        erg.Add(getTextAusKVP(m_067_Blechqualitaet))
        erg.Add(getTextAusKVP(m_068_Sickenabstand))
        erg.Add(getTextAusKVP(m_069_Obergurtbreite))
        erg.Add(getTextAusKVP(m_070_Sickenhoehe))
        ' 071 takes index 70.
        erg.Add(getTextAusKVP(m_071_Hersteller_Dach))
        erg.Add(getTextAusKVP(m_072_Attikahoehe_N))
        erg.Add(getTextAusKVP(m_073_Attikahoehe_E))
        ' 074 takes index 73.
        erg.Add(getTextAusKVP(m_074_Attikahoehe_S))
        ' 075 is at index 74.
        erg.Add(getTextAusKVP(m_075_Attikahoehe_W))

        'leer
        erg.Add("")
        ' This Add, the Add above and the three Adds that follow give five empty strings for
        ' positions 076 to 080. Removing any of them would move 081 off index 80.
        erg.Add("")
        ' Index 77, which is position 078. This empty string fills the slot whose number matches
        ' m_078_Dachplan, so that field's value never appears in the list.
        erg.Add("")

        'leer entfällt 'Dachplan'
        erg.Add("")

        'leer
        erg.Add("")

        ' (5) 
        ' =====================================================================================
        erg.Add(getTextAusKVP(m_081_Angaben_zur_Anlage))

        'leer
        erg.Add("")

        ' 081 is at index 80 and one empty string fills 082, so 083 is at index 82. 083 to 087
        ' fill indices 82 to 86.
        erg.Add(getTextAusKVP(m_083_Hersteller_Anlage))
        ' 084 takes index 83.
        erg.Add(getTextAusKVP(m_084_Produkt_Modul))
        erg.Add(getTextAusKVP(m_085_Modullaenge_in_mm))
        erg.Add(getTextAusKVP(m_086_Modulbreite_in_mm))
        ' 087 takes index 86. Count is 87 afterwards, which is where 088 goes.
        erg.Add(getTextAusKVP(m_087_Modulrahmen_Hoehe_in_mm))

        ' 088 follows 087 directly at index 87. The run goes without gaps to 101 at index 100.
        erg.Add(getTextAusKVP(m_088_Gewicht_kg))
        erg.Add(getTextAusKVP(m_089_Groesse_Montageloecher))
        erg.Add(getTextAusKVP(m_090_Befestigungsart))
        erg.Add(getTextAusKVP(m_091_Reihenteilung))
        ' 092 takes index 91.
        erg.Add(getTextAusKVP(m_092_Anzahl_Module))
        erg.Add(getTextAusKVP(m_093_Anzahl_Reihen_inkl_Unterbrueche))
        erg.Add(getTextAusKVP(m_094_Anzahl_Spalten_inkl_Unterbrueche))
        erg.Add(getTextAusKVP(m_095_Randabstand_First_N))
        erg.Add(getTextAusKVP(m_096_Randabstand_E))
        erg.Add(getTextAusKVP(m_097_Randabstand_Traufe_S))
        ' 098 takes index 97.
        erg.Add(getTextAusKVP(m_098_Randabstand_W))
        erg.Add(getTextAusKVP(m_099_Aufstaenderungswinkel))
        erg.Add(getTextAusKVP(m_100_Ballast_pro_Modul))
        ' 101 is at index 100. The empty string below fills 102.
        erg.Add(getTextAusKVP(m_101_Gesamtballast_Dach))

        'leer
        erg.Add("")

        ' 103 is at index 102. The empty string below fills 104.
        erg.Add(getTextAusKVP(m_103_Optionen))

        'leer
        erg.Add("")

        ' 105 is at index 104. The options run 13 entries, from 105 to 117, at indices 104 to 116.
        erg.Add(getTextAusKVP(m_105_Option_Lieferform))
        ' 106 takes index 105. Swapping any two Adds in this run would swap those two values in
        ' the export without any error.
        erg.Add(getTextAusKVP(m_106_Option_Spoiler))
        erg.Add(getTextAusKVP(m_107_Option_Verstaerkung))
        erg.Add(getTextAusKVP(m_108_Option_Clips))
        erg.Add(getTextAusKVP(m_109_Option_BSM))
        erg.Add(getTextAusKVP(m_110_Anzahl_zusaetzl_BSM))
        erg.Add(getTextAusKVP(m_111_Option_Kabelklemmen))
        erg.Add(getTextAusKVP(m_112_Anzahl_Biegewerkzeuge))
        ' 113 takes index 112.
        erg.Add(getTextAusKVP(m_113_Option_Schwarz))
        erg.Add(getTextAusKVP(m_114_Option_Erdung))
        erg.Add(getTextAusKVP(m_115_Anzahl_Bohrlehre))
        erg.Add(getTextAusKVP(m_116_Anzahl_Nullpunktschlitten))
        ' 117 is at index 116. The next two empty strings fill positions 118 and 119.
        erg.Add(getTextAusKVP(m_117_Anzahl_Positionierwerkzeuge))
        'leer
        erg.Add("")


        'leer lag früher Textfeld(0)
        erg.Add("")


        ' 120 is at index 119. 121 and 122 follow at 120 and 121, and the empty string below fills
        ' 123.
        erg.Add(getTextAusKVP(m_120_Lieferadresse))
        erg.Add(getTextAusKVP(m_121_Lieferkontakt))
        ' 122 takes index 121, and Count is 122 after this Add.
        erg.Add(getTextAusKVP(m_122_LieferkontaktTel))

        'leer
        erg.Add("")

        ' 124 is at index 123. It is followed by five empty strings for positions 125 to 129.
        erg.Add(getTextAusKVP(m_124_ProduktID))

        'leer
        erg.Add("")
        ' This and the next three Adds, together with the one above, are the five placeholders for
        ' 125 to 129. That puts 130 at index 129.
        erg.Add("")
        ' Index 126, the slot for position 127.
        erg.Add("")
        erg.Add("")
        ' Index 128, the slot for position 129. Count is 129 afterwards, the index that 130 takes.
        erg.Add("")


        ' Merkwürdig an welcher Stelle... das ist pro datei
        erg.Add(getTextAusKVP(m_130_pro))
        ' 130 is at index 129, so 131 is at 130 and 132 at 131. The two empty strings below fill
        ' 133 and 134.
        erg.Add(getTextAusKVP(m_131_AnfrageZS))
        ' 132 takes index 131.
        erg.Add(getTextAusKVP(m_132_WebBemerkung))

        'leer
        erg.Add("")

        'leer
        erg.Add("")

        ' (6) Interne Daten Projektinfo 
        '   135 bis 150
        ' =====================================================================================
        erg.Add(getTextAusKVP(m_135_Annahme_Dachwinkel))
        ' 135 is at index 134, and 136 follows at 135. The assumption block runs from 135 to 145
        ' at indices 134 to 144.
        erg.Add(getTextAusKVP(m_136_Annahme_Gebaeudehoehe))
        ' 137 takes index 136.
        erg.Add(getTextAusKVP(m_137_Annahme_Dachform))
        erg.Add(getTextAusKVP(m_138_Annahme_Obergurtenbreite))
        erg.Add(getTextAusKVP(m_139_Annahme_Sickenabstand))
        ' 140 takes index 139.
        erg.Add(getTextAusKVP(m_140_Annahme_Blechtyp))
        erg.Add(getTextAusKVP(m_141_Annahme_Blechdicke))
        erg.Add(getTextAusKVP(m_142_Annahme_Blechmaterial))
        erg.Add(getTextAusKVP(m_143_Annahme_Modulhoehe))
        ' 144 takes index 143.
        erg.Add(getTextAusKVP(m_144_Annahme_Modullaengebreite))
        ' 145 is at index 144.
        erg.Add(getTextAusKVP(m_145_Annahme_Reihenteilung))

        'leer
        erg.Add("")
        ' This and the two Adds after it, with the one above, are four empty strings for positions
        ' 146 to 149.
        erg.Add("")
        ' Index 147, the slot for position 148.
        erg.Add("")
        ' Index 148, the slot for position 149 and the last placeholder. Count is 149 afterwards.
        erg.Add("")

        ' 150 is at index 149. After this Add the list holds exactly 150 entries.
        erg.Add(getTextAusKVP(m_150_Aktualisieren))

        ' Count is always 150 here. Code reading the export can check that number to find an added
        ' or missing Add.
        Return erg
    End Function


#End Region


#End Region

#End Region


End Class
