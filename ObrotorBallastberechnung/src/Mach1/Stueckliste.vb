' Builds a parts list for a mounting rack from a mapping table that gives, for each general
' article name, an article number and per-unit quantities. The constructor stores the counts of
' modules, rows, row connectors, securing clips and reinforced modules, along with the rack
' system, module and wind pressure. It fills the shared mapping dictionary either from the caller
' or by loading it from the mapping file. getArtikelliste runs a fixed sequence of article keys,
' and helpers pick the key from rack angle, row spacing, module thickness or flags. Each helper
' gets its mapping through getStuecklistenzuordnung and computes the quantity as a weighted sum of
' the counts; only entries with an article number and a positive quantity reach the output.
Imports Galnelio.Typ.TypLade
Imports Obrotor.Ballastberechnung.Hilfsklasse

Namespace Mach1
Public Class Stueckliste
#Region "Lokale Variablen"
    Private m_Gestellsystem As Gestellsystem
    Private m_PvModul As Modul
    Private m_PfadZuordnungsdatei As String
    ''' <summary>
    ''' Keyed by general article name and holding one mapping per name; when loaded here, the first
    ''' mapping the loader returns for a name is kept.
    ''' </summary>
    Private m_StuecklistenZuordnung As Dictionary(Of String, StuecklistenZuordnung)
    ''' <summary>
    ''' Module and row counts are Double, so the weighted sums in the helpers can be fractional.
    ''' </summary>
    Private m_AnzModule As Double
    Private m_AnzReihe As Double
    Private m_AnzReihenVerbinder As Integer
    Private m_AnzSicherungsClip As Integer
    Private m_AnzVerstaerkteModule As Integer
    ''' <summary>
    ''' Negative values and values of 0.8 or more add the "ErdbebenUndDruck" entry in
    ''' getArtikelliste.
    ''' </summary>
    Private m_winddruck As Double

#End Region

#Region "Konstruktor"
    ''' <summary>
    ''' Every argument except the mapping dictionary is stored unchanged; p_Artikeloptionen is only
    ''' used when the mappings are loaded here.
    ''' </summary>
    Public Sub New(p_Gestellsystem As Hilfsklasse.Gestellsystem, p_Modul As Hilfsklasse.Modul, p_Winddruck As Double, p_PfadZuordnungsdatei As String, p_StuecklistenZuordnung As Dictionary(Of String, StuecklistenZuordnung), p_AnzModule As Double, p_AnzReihe As Double, p_AnzReihenVerbinder As Integer, p_AnzSicherungsClip As Integer, p_AnzVerstaerkteModule As Integer, p_Artikeloptionen As ArtikelOption)
        m_Gestellsystem = p_Gestellsystem
        m_PvModul = p_Modul
        m_PfadZuordnungsdatei = p_PfadZuordnungsdatei
        m_AnzModule = p_AnzModule
        m_AnzReihe = p_AnzReihe
        m_AnzReihenVerbinder = p_AnzReihenVerbinder
        m_AnzSicherungsClip = p_AnzSicherungsClip
        m_AnzVerstaerkteModule = p_AnzVerstaerkteModule
        m_winddruck = p_Winddruck

        ' The file is loaded only when no filled dictionary was passed and the path is not empty;
        ' in every other case the passed reference is kept as is, even if it is Nothing or empty.
        If ((p_StuecklistenZuordnung Is Nothing OrElse p_StuecklistenZuordnung.Count = 0) AndAlso Not p_PfadZuordnungsdatei = "") Then
            m_StuecklistenZuordnung = New Dictionary(Of String, StuecklistenZuordnung)
            ' Reads the path through the PfadZuordnungsdatei property, which returns the field
            ' assigned above, so the path must be stored before this loop runs.
            For Each item As StuecklistenZuordnung In StuecklistenZuordnung.getZuordnung(PfadZuordnungsdatei, p_Artikeloptionen)
                ' Skipping names already present keeps the first occurrence and avoids the
                ' exception Dictionary.Add throws on a duplicate key.
                If Not m_StuecklistenZuordnung.ContainsKey(item.ArtikelNameAllgemein) Then m_StuecklistenZuordnung.Add(item.ArtikelNameAllgemein, item)
            Next
        Else
            ' With an empty path and no filled dictionary, the field stays Nothing or empty, and
            ' the first lookup in getStuecklistenzuordnung attempts the load itself.
            m_StuecklistenZuordnung = p_StuecklistenZuordnung

        End If


    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' getArtikelliste and its helpers read the rack system at call time, so setting it changes the
    ''' next list.
    ''' </summary>
    Public Property Gestellsystem As Hilfsklasse.Gestellsystem
        Get
            Return m_Gestellsystem
        End Get
        Set(value As Hilfsklasse.Gestellsystem)
            m_Gestellsystem = value
        End Set
    End Property
    Public Property PvModul As Hilfsklasse.Modul
        Get
            Return m_PvModul
        End Get
        Set(value As Hilfsklasse.Modul)
            m_PvModul = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only; used by the lazy load in getStuecklistenzuordnung.
    ''' </summary>
    Public ReadOnly Property PfadZuordnungsdatei As String
        Get
            Return m_PfadZuordnungsdatei
        End Get
    End Property


#End Region

#Region "Methoden"

    ''' <summary>
    ''' Loads the mappings on first use if the dictionary is Nothing or empty. Once it is filled,
    ''' the options of later calls are ignored. An unknown name returns a freshly created
    ''' StuecklistenZuordnung instead of Nothing, so callers always get an object.
    ''' </summary>
    Public Function getStuecklistenzuordnung(p_Artikeloptionen As ArtikelOption, p_Artikelname As String) As StuecklistenZuordnung
        If m_StuecklistenZuordnung Is Nothing OrElse m_StuecklistenZuordnung.Count = 0 Then
            m_StuecklistenZuordnung = New Dictionary(Of String, StuecklistenZuordnung)
            For Each item As StuecklistenZuordnung In StuecklistenZuordnung.getZuordnung(PfadZuordnungsdatei, p_Artikeloptionen)
                If Not m_StuecklistenZuordnung.ContainsKey(item.ArtikelNameAllgemein) Then m_StuecklistenZuordnung.Add(item.ArtikelNameAllgemein, item)
            Next
        End If


        ' The lookup uses the dictionary's default string comparer, which is case-sensitive, so
        ' "rueckwandBlechHalter" and "RueckwandBlech" are distinct keys.
        If m_StuecklistenZuordnung.ContainsKey(p_Artikelname) Then
            Return m_StuecklistenZuordnung.Item(p_Artikelname)
        End If
        Return New StuecklistenZuordnung
    End Function

    ''' <summary>
    ''' This and the next four count properties are the multipliers in every quantity formula;
    ''' changing them between calls changes the next result.
    ''' </summary>
    Public Property AnzModule As Double
        Get
            Return m_AnzModule
        End Get
        Set(value As Double)
            m_AnzModule = value
        End Set
    End Property
    Public Property AnzReihe As Double
        Get
            Return m_AnzReihe
        End Get
        Set(value As Double)
            m_AnzReihe = value
        End Set
    End Property
    Public Property AnzReihenVerbinder As Integer
        Get
            Return m_AnzReihenVerbinder
        End Get
        Set(value As Integer)
            m_AnzReihenVerbinder = value
        End Set
    End Property
    Public Property AnzSicherungsClip As Integer
        Get
            Return m_AnzSicherungsClip
        End Get
        Set(value As Integer)
            m_AnzSicherungsClip = value
        End Set
    End Property
    Public Property AnzVerstaerkteModule As Integer
        Get
            Return m_AnzVerstaerkteModule
        End Get
        Set(value As Integer)
            m_AnzVerstaerkteModule = value
        End Set
    End Property

    ''' <summary>
    ''' Output order follows the order of the steps below. p_ModultraegerVOrmontiert switches
    ''' between the loose-carrier set and the premounted-carrier set.
    ''' </summary>
    Public Function getArtikelliste(p_Artikeloptionen As ArtikelOption, p_ModultraegerVOrmontiert As Boolean) As List(Of StuecklisteAusgabeElement)
        Dim liste As New List(Of StuecklisteAusgabeElement)
        Dim kandidat As StuecklisteAusgabeElement

        kandidat = getStandartStuecklistenElement("85x65ab-Mrcbus-Inv700-r1", p_Artikeloptionen)
        ' Keeps a candidate only when it exists, has a non-empty article number and a positive
        ' quantity. This drops unknown names, zero results and the Nothing returned by
        ' getBautenschutzMatte.
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        kandidat = getStandartStuecklistenElement("85x65ab-Mrcbus-Inv700-p1", p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        ' Loose carriers need screws, upper and lower holders and the double carrier bracket item.
        If Not p_ModultraegerVOrmontiert Then
            kandidat = getStandartStuecklistenElement("Blechschraube-80mm-Stahlbl-Modultr-15u20", p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

            kandidat = getHalterOben(p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

            kandidat = getHalterUnten(p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

            kandidat = getStandartStuecklistenElement("Kreuzschl-Sk11-4-2", p_Artikeloptionen) 'Doppelter Tragbügel
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        Else 'Modultträger vormontiert
            'Es wird weniger Halter, und Träger benötigt
            If m_Gestellsystem.AufstaenderungsWinkel = 15 Then
                ' Only angles of exactly 15 or 10 add angle-specific items; any other angle adds
                ' just the holder below.
                kandidat = getStandartStuecklistenElement("HUT-FS-ALU30150-HP-USA", p_Artikeloptionen)
                If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
                kandidat = getStandartStuecklistenElement("Stahl-Halter-11u-15u-FS70-HP-USA", p_Artikeloptionen)
                If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
            ElseIf m_Gestellsystem.AufstaenderungsWinkel = 10 Then

                kandidat = getStandartStuecklistenElement("HUT-FS-ALU30100-HP", p_Artikeloptionen)
                If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
                kandidat = getStandartStuecklistenElement("Stahl-Halter-10u-FS70-HP", p_Artikeloptionen)
                If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

            End If
            ' Added for premounted carriers whatever the angle.
            kandidat = getStandartStuecklistenElement("Stahl-Halter-HA-Traging-FS70", p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        End If

        kandidat = getStandartStuecklistenElement("DBT-Standard", p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        ' getStuetze15G gives an empty entry at 10 degrees, which this filter drops.
        kandidat = getStuetze15G(p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        'Reihenverbinder
        kandidat = getReihenverbinder(p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        'RückwandBlech
        kandidat = getRueckWandBlech(p_Artikeloptionen)
        ' Which rear-wall item appears depends on the continuous-wall flag and the angle; see
        ' getRueckWandBlech.
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        kandidat = getStandartStuecklistenElement("TW-210-Stahl-Halter-Verbind-15u20", p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        'Doppelverbinder
        kandidat = getStandartStuecklistenElement("Doppel-Verbinder-Stahl-FS70", p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        'Reihenverbbinder Diagonal ist nur für Aufstaenderungsgestelle bis + 1600 mm   Reihenverbbinder nur Diagonal für Aufstaenderungswinkel (>= 10) bei Mittlerenabststand <= 1600 mm, weil dann 2 Quertröger verwendet werden
        kandidat = getStandartStuecklistenElement("Reihenverbinder-Stahl-Hinterwand-FS70", p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        ' Same 1600 mm threshold as getReihenverbinder. For example, 1600 adds the diagonal
        ' connector next to the rear-wall one, and 1601 does not.
        If Gestellsystem.GewaehlteReihenEinteilung_mm <= 1600 Then
            kandidat = getStandartStuecklistenElement("Reihenverbinder-Stahl-diagonal-HUT-FS70", p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        End If



        'Verbindungsschelle
        kandidat = getStandartStuecklistenElement("Verbindungsschelle-Relax", p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        'Winddruck
        If m_winddruck >= 0.8 OrElse m_winddruck < 0 Then
            ' Reached for 0.8 or more and for any negative value. For example, 0.8 and -0.1 add
            ' the item, and 0.79 does not.
            kandidat = getStandartStuecklistenElement("ErdbebenUndDruck", p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        End If
        'Klammer

        kandidat = getKlammer(p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)


        'Bautenschutzmatte
        kandidat = getBautenschutzMatte(p_Artikeloptionen)
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        'Erdungsscheibe
        If Gestellsystem.Erdung Then
            ' Uses the standard weighted-sum quantity whenever the Erdung flag is set.
            kandidat = getStandartStuecklistenElement("Erdungsscheibe", p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)
        End If


        'Modulklemme
        If Gestellsystem.Kabelklemmen Then
            ' getKabelKlemme repeats the Kabelklemmen check and returns an empty entry when it is
            ' off, so both checks give the same result.
            kandidat = getKabelKlemme(p_Artikeloptionen)
            If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)

        End If

        'Herstellen von Kabelklemmen
        kandidat = getBiegeWerkZeug(p_Artikeloptionen)
        ' Always requested; because its quantity comes from AnzahlBiegeWerkzeug, a zero there
        ' drops it through the filter.
        If Not (kandidat Is Nothing) AndAlso kandidat.Artikelnummer <> "" AndAlso kandidat.Anzahl > 0 Then liste.Add(kandidat)


        Return liste
    End Function

    ''' <summary>
    ''' Quantity is AnzModule·AnzProModul + AnzReihe·AnzProReihe +
    ''' AnzReihenVerbinder·AnzProReihenVerbinder + AnzSicherungsClip·AnzProSicherungsClip +
    ''' AnzVerstaerkteModule·AnzVerstaerkteModule, with no rounding in the sum. For example, 40
    ''' modules, 4 rows, 3 connectors, 0 clips and 2 reinforced modules with rates 2, 1, 0.5, 0 and
    ''' 1 give 80 + 4 + 1.5 + 0 + 2 = 87.5.
    ''' </summary>
    Private Function getStandartStuecklistenElement(p_ArtikelNameAllgemein As String, p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        ' An unknown name yields a default mapping, and its article number decides whether
        ' getArtikelliste keeps the entry.
        Dim zuordnung As StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, p_ArtikelNameAllgemein)
        Dim istGefunden As Boolean = zuordnung IsNot Nothing
        If Not istGefunden Then
            Return New StuecklisteAusgabeElement("", 0)
        End If
        Return New StuecklisteAusgabeElement(zuordnung.Artikelnummer, AnzModule * zuordnung.AnzProModul + AnzReihe * zuordnung.AnzProReihe + AnzReihenVerbinder * zuordnung.AnzProReihenVerbinder + AnzSicherungsClip * zuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * zuordnung.AnzVerstaerkteModule)
    End Function

    Private Function getHalterOben(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung
        ' Exactly 10 degrees selects the 10 variant; any other angle uses the 15 variant.
        If Gestellsystem.AufstaenderungsWinkel = 10 Then 'Nur bei Aufstaenderungswinkel 10 Grad
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Halter-ob-10-mtr-Aluprofilkassette")
        Else
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Halter-ob-15-mtr-Aluprofilkassette")
        End If
        ' Same weighted sum as getStandartStuecklistenElement.
        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule)

    End Function

    Private Function getHalterUnten(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung
        ' Same angle rule as getHalterOben: exactly 10 gives the 10 variant, and anything else
        ' gives the 15 variant.
        Dim istAufstaenderungswinkel10Grad As Boolean = Gestellsystem.AufstaenderungsWinkel = 10
        If istAufstaenderungswinkel10Grad Then
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Halter-U-10-mtr-Aluprofilkassette")
        Else
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Halter-U-15-mtr-Aluprofilkassette")
        End If
        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule)
    End Function
    Private Function getStuetze15G(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        ' The lookup runs before the angle check, so a first call here can still trigger the lazy
        ' load.
        Dim zuordnung As StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Kreuzschlauch-st-15-47,5")

        ' Wenn Aufstaenderungswinkel 10 grad -> keine Stütze
        If Gestellsystem.AufstaenderungsWinkel = 10 Then
            Return New StuecklisteAusgabeElement("", 0)
        End If

        Return New StuecklisteAusgabeElement(zuordnung.Artikelnummer, AnzModule * zuordnung.AnzProModul + AnzReihe * zuordnung.AnzProReihe + AnzReihenVerbinder * zuordnung.AnzProReihenVerbinder + AnzSicherungsClip * zuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * zuordnung.AnzVerstaerkteModule)
    End Function

    Private Function getReihenverbinder(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung

        ' At or below 1600 mm the diagonal holder is chosen. For example, 1500 gives the diagonal
        ' holder and 2000 gives the plain one.
        If Gestellsystem.GewaehlteReihenEinteilung_mm <= 1600 Then
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Halter-Reihenverbinder-diagonal")
        Else
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Halter-Reihenverbinder")
        End If

        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule)
    End Function
    Private Function getRueckWandBlech(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung

        Dim istRueckWandDurchgehend As Boolean = Gestellsystem.RueckWandDruchgehend

        ' There are four cases. Continuous at 10 degrees gives "rueckwandBlechHalter", and
        ' continuous at any other angle gives "RueckwandBlech". Not continuous at 10 degrees gives
        ' "RueckwandBlech10", and not continuous at any other angle gives
        ' "RueckwandBlechHalterSteg".
        If istRueckWandDurchgehend Then
            If Gestellsystem.AufstaenderungsWinkel = 10 Then
                kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "rueckwandBlechHalter")
            Else
                kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "RueckwandBlech")
            End If
        ElseIf Gestellsystem.AufstaenderungsWinkel = 10 Then
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "RueckwandBlech10")
        Else
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "RueckwandBlechHalterSteg")
        End If
        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule)
    End Function
    ''' <summary>
    ''' Starts as Nothing so that a thickness matching no range leads to the empty entry below.
    ''' </summary>
    Private Function getKlammer(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung = Nothing
        Dim modulDicke As Double = PvModul.Moduldicke_mm

        ' The ranges are inclusive, from 30–31 up to 47–50 mm, and the last three branches share
        ' one key. For example, 33 mm picks the 32-34 clamp, and 29 or 52 mm match nothing.
        If modulDicke >= 30 AndAlso modulDicke <= 31 Then                       'Modul 30mm -> spezielle Klammer
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Wuerth-Hammer-Klammer-30")
        ElseIf modulDicke >= 32 AndAlso modulDicke <= 35 Then                       'Modul 32/34mm -> spezielle Klammer
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Wuerth-Hammer-Klammer-32-34")
        ElseIf modulDicke >= 36 AndAlso modulDicke <= 38 Then                       'Modul 37/38mm -> spezielle Klammer
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Wuerth-Hammer-Klammer-35-38")
        ElseIf modulDicke >= 39 AndAlso modulDicke <= 40 Then                       'Modul 39/40mm -> spezielle Klammer
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Wuerth-Hammer-Klammer-39-45")
        ElseIf modulDicke >= 41 AndAlso modulDicke <= 45 Then                       'Modul 41bis45mm -> spezielle Klammer
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Wuerth-Hammer-Klammer-41-50")
        ElseIf modulDicke = 46 Then                       'Modul 46mm -> spezielle Klammer
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Wuerth-Hammer-Klammer-41-50")
        ElseIf modulDicke >= 47 AndAlso modulDicke <= 50 Then
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Wuerth-Hammer-Klammer-41-50")
        End If

        ' The empty entry has no article number, so getArtikelliste drops it.
        If kandidatZuordnung Is Nothing Then
            Return New StuecklisteAusgabeElement("", 0)
        End If

        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule)
    End Function

    ''' <summary>
    ''' Returns Nothing when no mat is wanted; the filter in getArtikelliste accepts Nothing and
    ''' skips it.
    ''' </summary>
    Private Function getBautenschutzMatte(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung
        Dim istKeineBautenschutzMatte As Boolean = Gestellsystem.KeineBautenschutzmatte

        If istKeineBautenschutzMatte Then
            Return Nothing
        End If

        Dim istBautenschutzMatteAlu As Boolean = Gestellsystem.BautenschutzMatteAlu

        'Anzahl der Bautenschutzmatten neu anpassen
        If istBautenschutzMatteAlu Then
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Bauten-Schutz-Matte")
            ' Changes the object returned from the dictionary, so for a known name the fallback
            ' rate is written back into the shared mapping and later lookups see it.
            If kandidatZuordnung.AnzProModul <= 0 Then kandidatZuordnung.AnzProModul = 0.0909
            If kandidatZuordnung.AnzProReihe <= 0 Then kandidatZuordnung.AnzProReihe = 0.0909
        Else
            kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "KEINE Bauten-Schutz-Matte")
            ' Same fallback without the aluminium option, with a rate of 0.0625 per module and per
            ' row.
            If kandidatZuordnung.AnzProModul <= 0 Then kandidatZuordnung.AnzProModul = 0.0625
            If kandidatZuordnung.AnzProReihe <= 0 Then kandidatZuordnung.AnzProReihe = 0.0625
        End If

        ' Rounds the sum up to whole mats. For example, with the aluminium fallback, 40 modules
        ' and 4 rows give 44 × 0.0909 = 3.9996, which becomes 4. Without it, 44 × 0.0625 = 2.75,
        ' which becomes 3.
        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, Math.Ceiling(AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule))

    End Function

    Private Function getKabelKlemme(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung

        ' The lookup runs before the flag check, so it can trigger the lazy load even when the
        ' flag is off.
        kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Kabelklemme-V2A-WeisserCRimp")

        If Not Gestellsystem.Kabelklemmen Then
            Return New StuecklisteAusgabeElement("", 0)
        End If

        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule)
    End Function

    ''' <summary>
    ''' Returns an empty entry unless the Kabelklemmen flag is set; otherwise it uses the standard
    ''' weighted sum for the "Erdungsscheibe" mapping.
    ''' </summary>
    Private Function getErdungsScheibe(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        Dim kandidatZuordnung As StuecklistenZuordnung

        kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "Erdungsscheibe")

        If Not Gestellsystem.Kabelklemmen Then
            Return New StuecklisteAusgabeElement("", 0)
        End If

        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, AnzModule * kandidatZuordnung.AnzProModul + AnzReihe * kandidatZuordnung.AnzProReihe + AnzReihenVerbinder * kandidatZuordnung.AnzProReihenVerbinder + AnzSicherungsClip * kandidatZuordnung.AnzProSicherungsClip + AnzVerstaerkteModule * kandidatZuordnung.AnzVerstaerkteModule)

    End Function

    Private Function getBiegeWerkZeug(p_Artikeloptionen As ArtikelOption) As StuecklisteAusgabeElement
        ' Only the article number comes from the mapping, and its per-unit rates are not used.
        Dim kandidatZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, "biegeWerkzeug")

        ' The quantity is the rack system's AnzahlBiegeWerkzeug, independent of the module and row
        ' counts.
        Return New StuecklisteAusgabeElement(kandidatZuordnung.Artikelnummer, Gestellsystem.AnzahlBiegeWerkzeug)

    End Function
#Region "ReadOnly"


#End Region

#End Region
End Class
End Namespace
