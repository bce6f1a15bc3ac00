' Computes ballast in kilograms for the modules of a mounting field from wind pressure
' coefficients (cp), and checks the field against sliding. Uplift ballast starts from
' getBallastGewichtGegenAbheben, whose cp comes from block, row or single value tables held in
' lazily built helper objects. getBallastGewicht then adds the surcharges for column ends, row
' ends and field corners, and clamps the sum at zero. Every cp-to-kg conversion divides or
' multiplies by the same load per unit cp, so allowances given in kg (25, 29.3, 14.7) become cp
' tolerances through it. The two sliding checks share one pattern: pick one of two ratios of
' horizontal force to resistance, then turn the excess into ballast per module. Dach, Modul,
' Gestellsystem and Winddruck must be set before any of these calls.
Imports Obrotor.Ballastberechnung.Hilfsklasse
Imports Obrotor.Ballastberechnung.modFunktionenen
Imports System.Drawing
Imports Obrotor.Ballastberechnung.Mach1FastWest.CpWerte

Namespace Mach1FastWest

''' <summary>
''' Ballast calculation for one roof, module and mounting system at a given wind pressure. It covers
''' uplift ballast per module position with row-end and field-edge surcharges, the two sliding
''' checks Gebrauchstauglichkeit and Tragsicherheit, and the coloured cp tables for display.
''' </summary>
Public Class Kalkulation

    ''' <summary>
    ''' Source of length, width and weight. The private size properties below read and write this
    ''' object directly, so a write through them changes the Modul itself.
    ''' </summary>
    Private m_Modul As Modul
    ''' <summary>
    ''' Wind pressure that enters every load formula. At 0 the load per unit cp becomes 0. The
    ''' kg-to-cp tolerances divide by that load, so they turn into positive infinity for any
    ''' non-zero allowance.
    ''' </summary>
    Private m_Winddruck As Double
    ''' <summary>
    ''' Supplies the tilt angle (AufstaenderungsWinkel) and GewaehlteReihenEinteilung_mm. A tilt of
    ''' exactly 10 adds 2.15 kg to the system weight and lowers getMaximaleBelastungClip to 50. A
    ''' row division of 0 switches the in-field cp tolerance off.
    ''' </summary>
    Private m_Gestellsystem As Gestellsystem
    Private m_Dach As Dach
    ''' <summary>
    ''' The four cp sources in these fields are created on first read by their private properties,
    ''' from the Dach, Modul and Gestellsystem current at that moment. The property setters do not
    ''' clear them. Once built, they stay with this instance even if Dach, Modul or Gestellsystem is
    ''' replaced afterwards.
    ''' </summary>
    Private m_DachBlockWerte As DachBlockWerte
    Private m_DachReihenWerte As DachReihenWerte
    Private m_DachEinzelWerte As DachEinzelWerte
    Private m_DachHorizontalWerteFuerKleineFelder As DachHorizontalWerteFuerKleineFelder

    ''' <summary>
    ''' Leaves Dach, Modul and Gestellsystem as Nothing and the wind pressure at 0. Set them before any
    ''' calculation, since nearly every method reads them.
    ''' </summary>
    Public Sub New()
        ' Chains to the full constructor, so both paths leave the fields in the same state. The cp
        ' caches stay Nothing until a calculation first needs them.
        MyClass.New(Nothing, Nothing, Nothing, 0)
    End Sub

    ''' <summary>
    ''' Stores the references as given, without checks. Modul and Gestellsystem are dereferenced
    ''' directly by the calculations, so Nothing there raises a NullReferenceException at first use,
    ''' not here. The block and row caches are cleared explicitly; the single and horizontal caches
    ''' are Nothing by default.
    ''' </summary>
    Public Sub New(p_Dach As Dach, p_Modul As Modul, p_Gestellsystem As Gestellsystem, p_Winddruck As Double)
        m_Dach = p_Dach
        m_Modul = p_Modul
        m_Gestellsystem = p_Gestellsystem
        m_Winddruck = p_Winddruck
        m_DachBlockWerte = Nothing
        m_DachReihenWerte = Nothing
    End Sub


    Public Property Gestellsystem As Gestellsystem
        Get
            Return m_Gestellsystem
        End Get
        Set(value As Gestellsystem)
            ' Replaces only the reference. cp tables already cached from the previous system stay
            ' in use.
            m_Gestellsystem = value
        End Set
    End Property

    Public Property Dach As Dach
        Get
            Return m_Dach
        End Get
        Set(value As Dach)
            m_Dach = value
        End Set
    End Property

    Public Property Modul As Modul
        Get
            Return m_Modul
        End Get
        Set(value As Modul)
            ' Lengths, widths and weights are read from the new module at each call, but the
            ' cached cp tables keep the module they were built with.
            m_Modul = value
        End Set
    End Property

    ''' <summary>
    ''' Forwards to Modul without storing a copy. Reading needs Modul to be set, and writing changes
    ''' the Modul object for everyone holding it.
    ''' </summary>
    Private Property Modullaenge_mm As Double
        Get
            Return Modul.Modullaenge_mm
        End Get
        Set(value As Double)
            Modul.Modullaenge_mm = value
        End Set
    End Property

    Private Property Modulbreite_mm As Double
        Get
            Return Modul.Modulbreite_mm
        End Get
        Set(value As Double)
            Modul.Modulbreite_mm = value
        End Set
    End Property

    Private Property Moduldicke_mm As Double
        Get
            Return Modul.Moduldicke_mm
        End Get
        Set(value As Double)
            Modul.Moduldicke_mm = value
        End Set
    End Property

    ''' <summary>
    ''' The tilt is kept on Gestellsystem, not on Modul. getGewichtSystem passes it to
    ''' getBemessungsgewicht_kg, which reacts only to exactly 10.
    ''' </summary>
    Private Property Modulneigung_grad As Integer
        Get
            Return Gestellsystem.AufstaenderungsWinkel
        End Get
        Set(value As Integer)
            Gestellsystem.AufstaenderungsWinkel = value
        End Set
    End Property

    ''' <summary>
    ''' Bare module weight. getGewichtSystem adds the tilt-dependent amount on top of it for every
    ''' uplift and sliding calculation.
    ''' </summary>
    Private Property ModulGewicht_kg As Double
        Get
            Return Modul.ModulGewicht_kg
        End Get

        Set(value As Double)
            Modul.ModulGewicht_kg = value
        End Set
    End Property

    ''' <summary>
    ''' Read on every call and never cached, so a new wind pressure takes effect at once in all load
    ''' and tolerance formulas, unlike the cp tables.
    ''' </summary>
    Public Property Winddruck As Double
        Get
            Return m_Winddruck
        End Get
        Set(value As Double)
            m_Winddruck = value
        End Set
    End Property


    ''' <summary>
    ''' Built on first access and reused afterwards. getKorrigiertenBlockwerte, the row-end
    ''' corrections and V_Gesamt for small fields all read from it.
    ''' </summary>
    Private ReadOnly Property DachblockWerte As DachBlockWerte
        Get
            If m_DachBlockWerte Is Nothing Then
                m_DachBlockWerte = New DachBlockWerte(Me.Dach, Modul, Gestellsystem)
            End If
            Return m_DachBlockWerte
        End Get
    End Property

    ''' <summary>
    ''' Row cp values, built once on first use. They are the reference against which block values
    ''' are corrected, and the basis for the field-edge remainder.
    ''' </summary>
    Private ReadOnly Property DachReihenWerte As DachReihenWerte
        Get
            If m_DachReihenWerte Is Nothing Then
                m_DachReihenWerte = New DachReihenWerte(Me.Dach, Modul, Gestellsystem)
            End If
            Return m_DachReihenWerte
        End Get
    End Property

    ''' <summary>
    ''' Single values. They are reached through get_cp_Wert for any WerteBereich other than block or
    ''' row values, and through getEinzelwerte.
    ''' </summary>
    Private ReadOnly Property DachEinzelWerte As DachEinzelWerte
        Get
            If m_DachEinzelWerte Is Nothing Then
                m_DachEinzelWerte = New DachEinzelWerte(Me.Dach, Modul, Gestellsystem)
            End If
            Return m_DachEinzelWerte
        End Get
    End Property

    ''' <summary>
    ''' Horizontal cp values, used only by H_Gesamt when the field counts as a small installation
    ''' (istKleinanlage).
    ''' </summary>
    Private ReadOnly Property DachHorizontalWerteFuerKleineFelder As DachHorizontalWerteFuerKleineFelder
        Get
            If m_DachHorizontalWerteFuerKleineFelder Is Nothing Then
                m_DachHorizontalWerteFuerKleineFelder = New DachHorizontalWerteFuerKleineFelder(Me.Dach, Modul, Gestellsystem)
            End If
            Return m_DachHorizontalWerteFuerKleineFelder
        End Get
    End Property

    ''' <summary>
    ''' Total uplift ballast for one module position. It starts from getBallastGewichtGegenAbheben
    ''' and adds the surcharges that the three position flags allow. All three surcharge amounts are
    ''' computed on every call, whether or not they are added later. The flags decide which of them
    ''' count and whether two of them compete through Math.Max.
    ''' </summary>
    Public Function getBallastGewicht(p_WerteBereich As modEnum.WerteBereich, p_BereichKombiniert As BereichKombiniert,
                                      p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung), p_SpaltenanfangOderEnde As Boolean, p_ReihenAnfangOderEnde As Boolean,
                                      p_EinNachbarReihenAnfangOderEnde As Boolean) As Double


        'Gegenabheben'
        Dim Gewicht_kg As Double = getBallastGewichtGegenAbheben(p_WerteBereich, p_BereichKombiniert, p_Himmelsrichtungen, p_SpaltenanfangOderEnde, p_ReihenAnfangOderEnde, p_EinNachbarReihenAnfangOderEnde)

        ' Only the areas M1, O1 and OM1 count here. For them the eccentric longitudinal surcharge
        ' may apply, and at a corner the larger of it and the field-edge surcharge is used.
        Dim IstReiheMindestensEineMModulDabei As Boolean = False
        Select Case p_BereichKombiniert
            Case BereichKombiniert.M1, BereichKombiniert.O1, BereichKombiniert.OM1
                IstReiheMindestensEineMModulDabei = True
        End Select

        'WegenKraftabhebend'
        Dim ZusatzballastSpaltenendeWegenKraftübertragungEinseitig_kg As Double = getZusatzballastReihenendeWegenKraftübertragungEinseitig(p_BereichKombiniert, p_Himmelsrichtungen)

        ' Reduces the direction list to one direction for the surcharge: Sued if the list contains
        ' it, otherwise Nord, whatever else the list holds. Example: West plus Nord gives Nord.
        Dim p_HimmelsrichtungResultierend As Himmelsrichtung = Himmelsrichtung.Nord
        If p_Himmelsrichtungen.Contains(Himmelsrichtung.Sued) Then p_HimmelsrichtungResultierend = Himmelsrichtung.Sued
        ' Passes p_WerteBereich on, so block, row and single values each get their own correction
        ' share inside getAnteilNochNichtDurchCpBKorrUndCpReKorrkomp.
        Dim ZusatzBallastSpaltenendeAussermittigeLängskraft_kg As Double = getZusatzballastReihenendeNichtUebertragbareGroesseDeltaCP(p_BereichKombiniert, p_HimmelsrichtungResultierend, p_WerteBereich)
        ' Depends only on the area, not on the directions or the value range.
        Dim ZusatzballastFeldrand As Double = getZusatzballastFeldrandWundO(p_BereichKombiniert)


        ' The one-sided surcharge is added at every column end, corners included, in addition to
        ' whatever the later branches add.
        If p_SpaltenanfangOderEnde = True Then Gewicht_kg += ZusatzballastSpaltenendeWegenKraftübertragungEinseitig_kg
        ' Applies at a column end that is not also a row end, and only for M1, O1 or OM1.
        If p_SpaltenanfangOderEnde = True And p_ReihenAnfangOderEnde = False And IstReiheMindestensEineMModulDabei = True Then Gewicht_kg += ZusatzBallastSpaltenendeAussermittigeLängskraft_kg
        ' Field-edge surcharge at a row end that is not a column end, and only when a neighbour is
        ' also at a row end. Without that neighbour flag it is skipped.
        If p_SpaltenanfangOderEnde = False And p_ReihenAnfangOderEnde = True And p_EinNachbarReihenAnfangOderEnde = True Then Gewicht_kg += ZusatzballastFeldrand
        ' Corner case, both ends at once. The neighbour flag is not checked here.
        If p_SpaltenanfangOderEnde = True And p_ReihenAnfangOderEnde = True Then


            If IstReiheMindestensEineMModulDabei = True Then
                ' Example: base 30 kg, one-sided 5 kg, longitudinal 8 kg and field edge 12 kg at
                ' an O1 corner give 30 + 5 + max(8, 12) = 47 kg.
                Gewicht_kg += Math.Max(ZusatzBallastSpaltenendeAussermittigeLängskraft_kg, ZusatzballastFeldrand)
            Else
                ' Outside M1, O1 and OM1 the longitudinal surcharge is ignored, even when it is
                ' larger than the field-edge surcharge.
                Gewicht_kg += ZusatzballastFeldrand
            End If

        End If


        ' A negative sum means the system's own weight already covers the uplift, so the caller
        ' gets 0 instead of a negative ballast.
        If Gewicht_kg < 0 Then
            Return 0
        Else
            Return Gewicht_kg
        End If
    End Function


    ''' <summary>
    ''' Base uplift ballast from the cp of the chosen value range, without any position surcharge.
    ''' The result is not clamped and is negative whenever the factored system weight exceeds the
    ''' uplift. getBallastGewicht clamps only its final sum, so a negative base can offset
    ''' surcharges there.
    ''' </summary>
    Public Function getBallastGewichtGegenAbheben(p_WerteBereich As modEnum.WerteBereich, p_BereichKombiniert As BereichKombiniert,
                                               p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung), p_SpaltenanfangOderEnde As Boolean, p_ReihenAnfangOderEnde As Boolean,
                                               p_EinNachbarReihenAnfangOderEnde As Boolean) As Double

        Dim Ballastgewicht_kg As Double

        ' The cp sign is dropped, so the load depends only on the magnitude of cp. The chain
        ' get_yQ_A() * Winddruck * 100 * length * width is the load per unit cp. It
        ' appears in every kg/cp conversion in this class and must stay identical everywhere, or
        ' tolerances in cp and ballast in kg stop matching.
        Dim Nutzlast As Double = get_yQ_A() * Math.Abs(get_cp_Wert(p_WerteBereich, p_BereichKombiniert, p_Himmelsrichtungen)) * Winddruck * 100 * getLaengeSystem_m(Modul) * getBreiteSystem_m(Modul)

        ' Ballast equals the uplift divided by get_yG_Stb_A(), minus the system weight. Example:
        ' Nutzlast 60 with a factor of 1 and a 22.15 kg system (20 kg module at 10°) gives 37.85
        ' kg. Nutzlast 15 gives -7.15 kg.
        Ballastgewicht_kg = (Nutzlast - get_yG_Stb_A() * getGewichtSystem()) / get_yG_Stb_A()


        Return Ballastgewicht_kg
    End Function

    ''' <summary>
    ''' Module length plus 5 mm, in metres. Example: 1650 mm gives (1650 + 5) / 1000 = 1.655 m.
    ''' </summary>
    Public Shared Function getLaengeSystem_m(p_Modul As Modul) As Double
        Return (p_Modul.Modullaenge_mm + 5) / 1000.0
    End Function

    ''' <summary>
    ''' Horizontal projection of the tilted module width, plus 50 mm. The height above 50 mm (221 -
    ''' 50 = 171 mm) is removed by Pythagoras. Example: 992 mm gives sqrt(992² - 171²) + 50 ≈ 977.15
    ''' + 50 = 1027.15 mm, so 1.02715 m. A width below 171 mm makes Math.Sqrt return NaN, which then
    ''' spreads through every load.
    ''' </summary>
    Public Shared Function getBreiteSystem_m(p_Modul As Modul) As Double
        Return (Math.Sqrt(p_Modul.Modulbreite_mm ^ 2 - (getHoeheSystem_m() * 1000 - 50) ^ 2) + 50) / 1000
    End Function

    ''' <summary>
    ''' Fixed system height of 221 mm, independent of the tilt angle. It shapes getBreiteSystem_m
    ''' and is the height factor in H_Gesamt.
    ''' </summary>
    Public Shared Function getHoeheSystem_m() As Double
        Return 0.221
    End Function

    ''' <summary>
    ''' Per-module dead weight. It is used against uplift and, multiplied by the module count, in
    ''' the sliding denominators. Example: a 20 kg module at 10° gives 22.15 kg.
    ''' </summary>
    Private Function getGewichtSystem() As Double
        Return ModulGewicht_kg + getBemessungsgewicht_kg(Modulneigung_grad)
    End Function

    ''' <summary>
    ''' Adds 2.15 kg only at exactly 10°. Every other tilt, including 9 or 15, adds nothing.
    ''' </summary>
    Private Function getBemessungsgewicht_kg(p_Modulneigung As Integer) As Double

        If p_Modulneigung = 10 Then
            Return 2.15
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Chooses the cp source by value range. Block values go through the row-based correction and
    ''' row values are taken as they are. Every other WerteBereich, not just single values, falls to
    ''' DachEinzelWerte.
    ''' </summary>
    Private Function get_cp_Wert(p_WerteBereich As modEnum.WerteBereich, p_BereichKombiniert As BereichKombiniert, p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double
        Select Case p_WerteBereich
            Case modEnum.WerteBereich.Blockwerte
                Return getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen)
            Case modEnum.WerteBereich.ReihenWerte
                Return DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)
            Case Else
                Return DachEinzelWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)
        End Select
    End Function

    ''' <summary>
    ''' Limits how far a block cp may deviate from the row cp of the same area and directions.
    ''' Within the tolerance the block value is kept; otherwise the row value plus the tolerance is
    ''' returned. Example with tolerance 0.1: row -0.50 and block -0.45 give -0.45, while row -0.50
    ''' and block -0.30 give -0.40. With tolerance 0 (no row division) the test is never true, so
    ''' the row value itself is returned.
    ''' </summary>
    Private Function getKorrigiertenBlockwerte(p_BereichKombiniert As BereichKombiniert, p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double
        If Math.Abs(DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) _
                    - DachblockWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)) _
                < getZulDifferenzReihenZuBlockCpInnerhalbFeld() Then
            Return DachblockWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)
        Else
            Return DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) + getZulDifferenzReihenZuBlockCpInnerhalbFeld()
        End If
    End Function


    ''' <summary>
    ''' Converts the allowed in-field force difference from kg into cp by dividing by the load per
    ''' unit cp. Example: 25 kg over a load of 250 kg per unit cp gives a tolerance of 0.1.
    ''' </summary>
    Private Function getZulDifferenzReihenZuBlockCpInnerhalbFeld() As Double
        Return getZulDifferenzkraftAbhebenImFeld_kg() / (get_yQ_A() * Winddruck * 100 * getLaengeSystem_m(Modul) * getBreiteSystem_m(Modul))
    End Function

    ''' <summary>
    ''' With no row division chosen the allowance is 0. Otherwise it is the smaller of the two fixed
    ''' limits, which with these constants is 25 kg.
    ''' </summary>
    Private Function getZulDifferenzkraftAbhebenImFeld_kg() As Double
        If Gestellsystem.GewaehlteReihenEinteilung_mm = 0 Then
            Return 0
        Else
            Return Math.Min(getZulDifferenzkraftREIV_kg(), getDifferenzkraftInnerhalbReihe_kg())
        End If
    End Function

    ''' <summary>
    ''' Fixed allowed force difference in kg. It is also subtracted twice in
    ''' getZusatzballastReihenendeNichtUebertragbareGroesseDeltaCP.
    ''' </summary>
    Private Function getZulDifferenzkraftREIV_kg() As Double
        Return 25.0
    End Function

    ''' <summary>
    ''' Fixed force difference in kg. It is larger than 25, so with these constants Math.Min in
    ''' getZulDifferenzkraftAbhebenImFeld_kg picks 25.
    ''' </summary>
    Private Function getDifferenzkraftInnerhalbReihe_kg() As Double
        Return 29.3
    End Function

    ''' <summary>
    ''' The limit depends only on the tilt: 50 at exactly 10°, 75 at any other angle. No unit is
    ''' attached to it in this class.
    ''' </summary>
    Public Function getMaximaleBelastungClip() As Double
        If Gestellsystem.AufstaenderungsWinkel = 10 Then Return 50
        Return 75
    End Function

    ''' <summary>
    ''' Field-edge surcharge in kg: the uncovered cp remainder times the load per unit cp, divided
    ''' by get_yG_Stb_A() and rounded to one decimal. The remainder is zero or negative, so Math.Abs
    ''' turns it into a positive load, and a zero remainder yields 0 kg.
    ''' </summary>
    Private Function getZusatzballastFeldrandWundO(p_bereich As BereichKombiniert) As Double
        Return Math.Round(get_yQ_A() * Math.Abs(getRestNachAbzugCpRZusätzlZuBallastieren(p_bereich)) * Winddruck * 100 * getLaengeSystem_m(Modul) * getBreiteSystem_m(Modul) / get_yG_Stb_A(), 1)
    End Function

    ''' <summary>
    ''' cp remainder at the field edge that the row value does not cover. It is the fixed in-pair
    ''' difference minus the row cp for Sued, West and Ost together, and only a negative remainder
    ''' is kept.
    ''' </summary>
    Private Function getRestNachAbzugCpRZusätzlZuBallastieren(p_bereich As BereichKombiniert) As Double
        Dim erg As Double
        Dim himmelsrichtungenReihe As List(Of Himmelsrichtung)
        Dim istRestPositiv As Boolean

        erg = 0.0
        himmelsrichtungenReihe = New List(Of Himmelsrichtung)
        himmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
        himmelsrichtungenReihe.Add(Himmelsrichtung.West)
        himmelsrichtungenReihe.Add(Himmelsrichtung.Ost)

        ' Example for O1: row cp -0.50 gives -0.37 - (-0.50) = 0.13, which is set to 0. Row cp
        ' -0.20 gives -0.37 + 0.20 = -0.17, which is kept.
        erg = getCpDifferenzWundOModuleinnerhalbModulpaar(p_bereich) - DachReihenWerte.getCpWertAusBereich(p_bereich, himmelsrichtungenReihe)
        ' A remainder of exactly 0 counts as positive and stays 0.
        istRestPositiv = Not (erg < 0)

        If istRestPositiv Then
            erg = 0.0
        End If

        Return erg
    End Function

    ''' <summary>
    ''' Fixed cp difference within a module pair: -0.37 for O1 and O2, and -0.15 for every other
    ''' area.
    ''' </summary>
    Private Function getCpDifferenzWundOModuleinnerhalbModulpaar(p_bereich As BereichKombiniert) As Double
        Dim Bereich As BereichKombiniert
        Dim Wert As Double

        Wert = 0.0
        Bereich = p_bereich
        Select Case Bereich
            Case BereichKombiniert.O1, BereichKombiniert.O2
                Wert = -0.37
            Case Else
                Wert = -0.15
        End Select

        Return Wert
    End Function

    ''' <summary>
    ''' Longitudinal surcharge in kg at a column end. It converts the not-yet-covered cp share into
    ''' kg, then subtracts what one module passes to its neighbour (14.7 kg) and twice the in-field
    ''' allowance (2 × 25 kg). Only a positive rest is returned, rounded to one decimal.
    ''' </summary>
    Private Function getZusatzballastReihenendeNichtUebertragbareGroesseDeltaCP(p_BereichKombiniert As BereichKombiniert, p_HimmelsrichtungBereichKomb As modEnum.Himmelsrichtung, p_WerteBereich As modEnum.WerteBereich) As Double
        Dim Vu As Double
        Dim IstVuKleinerNull As Boolean

        ' Example: a share worth 80 kg leaves 80 - 14.7 - 50 = 15.3 kg. A share worth 60 kg leaves
        ' -4.7 kg and returns 0. Shares up to 64.7 kg never produce a surcharge.
        Vu = get_yQ_A() * Math.Abs(getAnteilNochNichtDurchCpBKorrUndCpReKorrkomp(p_BereichKombiniert, p_HimmelsrichtungBereichKomb, p_WerteBereich)) * Winddruck * 100 * getLaengeSystem_m(Modul) * getBreiteSystem_m(Modul) / get_yG_Stb_A() _
        - getUebertragbareVertLastModulZuModulInReihenrichtungEinseitig() - 2 * getZulDifferenzkraftREIV_kg()

        ' Exactly 0 also returns 0, before any rounding.
        IstVuKleinerNull = (Vu <= 0.0)

        If IstVuKleinerNull Then
            Return 0.0
        Else
            Return Math.Round(Vu, 1)
        End If
    End Function

    ''' <summary>
    ''' cp share of the M1, O1 and OM1 areas that neither the block correction nor the row-end
    ''' correction already covers. It is a fixed base value plus corrections taken as the smaller of
    ''' the Sued and Nord results. For other areas the base is 0 and the direction lists hold only
    ''' Sued or only Nord.
    ''' </summary>
    Private Function getAnteilNochNichtDurchCpBKorrUndCpReKorrkomp(p_BereichKombiniert As BereichKombiniert, p_HimmelsrichtungBereichKomb As modEnum.Himmelsrichtung, p_WerteBereich As modEnum.WerteBereich) As Double
        Dim HimmelsrichtungenSued As List(Of modEnum.Himmelsrichtung)
        Dim HimmelsrichtungenNord As List(Of modEnum.Himmelsrichtung)
        Dim cpGrundwert As Double
        Dim CpReKorrSued As Double
        Dim CpReKorrNord As Double
        Dim CpReKorrkomp As Double
        Dim CpBKorrUndCpReKorrkomp As Double
        Dim istBlockwerte As Boolean
        Dim CpBKorrSued As Double
        Dim CpBKorrNord As Double
        Dim CpBKorr As Double
        Dim istReihenwerte As Boolean
        Dim deltaCPSued As Double
        Dim deltaCPNord As Double
        Dim deltaCP As Double

        HimmelsrichtungenSued = New List(Of modEnum.Himmelsrichtung)
        HimmelsrichtungenSued.Add(Himmelsrichtung.Sued)
        HimmelsrichtungenNord = New List(Of modEnum.Himmelsrichtung)
        HimmelsrichtungenNord.Add(Himmelsrichtung.Nord)

        ' O1 and OM1 add the direction resolved in getBallastGewicht, giving Sued plus that
        ' direction and Nord plus that direction. When that direction is Nord, the north list
        ' holds Nord twice. M1 adds both Ost and West to each list.
        Select Case p_BereichKombiniert
            Case BereichKombiniert.O1, BereichKombiniert.OM1
                HimmelsrichtungenNord.Add(p_HimmelsrichtungBereichKomb)
                HimmelsrichtungenSued.Add(p_HimmelsrichtungBereichKomb)
            Case BereichKombiniert.M1
                HimmelsrichtungenNord.Add(Himmelsrichtung.Ost)
                HimmelsrichtungenNord.Add(Himmelsrichtung.West)
                HimmelsrichtungenSued.Add(Himmelsrichtung.Ost)
                HimmelsrichtungenSued.Add(Himmelsrichtung.West)
        End Select

        cpGrundwert = 0.0
        ' Fixed base cp per area. Any area outside these three starts from 0.
        Select Case p_BereichKombiniert
            Case BereichKombiniert.O1
                cpGrundwert = -0.35
            Case BereichKombiniert.OM1
                cpGrundwert = -0.2
            Case BereichKombiniert.M1
                cpGrundwert = -0.15
        End Select

        CpReKorrSued = getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(p_BereichKombiniert, HimmelsrichtungenSued)
        CpReKorrNord = getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(p_BereichKombiniert, HimmelsrichtungenNord)
        ' Both row-end corrections are 0 or positive. Math.Min keeps the smaller one, so only the
        ' amount valid for both directions offsets the negative base.
        CpReKorrkomp = Math.Min(CpReKorrSued, CpReKorrNord)
        CpBKorrUndCpReKorrkomp = 0.0

        istBlockwerte = (p_WerteBereich = modEnum.WerteBereich.Blockwerte)
        ' Block values add the smaller block correction of the two directions on top of the
        ' row-end correction.
        If istBlockwerte Then
            CpBKorrSued = getCpBKorrektur(p_BereichKombiniert, HimmelsrichtungenSued)
            CpBKorrNord = getCpBKorrektur(p_BereichKombiniert, HimmelsrichtungenNord)
            CpBKorr = Math.Min(CpBKorrSued, CpBKorrNord)
            CpBKorrUndCpReKorrkomp = CpReKorrkomp + CpBKorr
        Else
            istReihenwerte = (p_WerteBereich = modEnum.WerteBereich.ReihenWerte)
            ' Row values add the smaller block-minus-row difference instead of the block
            ' correction. Any other value range adds nothing, so only the base cp is returned.
            If istReihenwerte Then
                deltaCPSued = DachblockWerte.getCpWertAusBereich(p_BereichKombiniert, HimmelsrichtungenSued) - DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, HimmelsrichtungenSued)
                deltaCPNord = DachblockWerte.getCpWertAusBereich(p_BereichKombiniert, HimmelsrichtungenNord) - DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, HimmelsrichtungenNord)
                deltaCP = Math.Min(deltaCPSued, deltaCPNord)
                CpBKorrUndCpReKorrkomp = CpReKorrkomp + deltaCP
            End If
        End If

        ' Example for O1 with block values: row-end corrections 0.05 and 0.08 and block
        ' corrections 0.02 and 0.00 give -0.35 + 0.05 + 0.00 = -0.30.
        Return cpGrundwert + CpBKorrUndCpReKorrkomp

    End Function

    ''' <summary>
    ''' Difference between the raw block value and the corrected block value. It is 0 inside the
    ''' tolerance, otherwise block minus (row + tolerance). Example with tolerance 0.1: block -0.30
    ''' and row -0.50 give -0.30 - (-0.40) = 0.10.
    ''' </summary>
    Private Function getCpBKorrektur(p_BereichKombiniert As BereichKombiniert, p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double
        Dim CpBKorr As Double
        CpBKorr = DachblockWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) - getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen)
        If CpBKorr <> 0 Then
            Return CpBKorr
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Extra correction at a row end: the part of the gap between the corrected block value and the
    ''' row value that exceeds what one module can pass to its neighbour. Example with a row-end
    ''' tolerance of 0.06: a gap of 0.10 gives 0.04, and a gap of 0.05 gives 0. A gap equal to the
    ''' tolerance passes the test and yields 0.
    ''' </summary>
    Private Function getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(p_BereichKombiniert As BereichKombiniert, p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double
        If getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen) - DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) < getZulDifferenzReihenZuBlockCpAmReihenende() Then
            Return 0
        Else
            Return getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen) - DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) - getZulDifferenzReihenZuBlockCpAmReihenende()
        End If
    End Function

    ''' <summary>
    ''' Converts the transferable 14.7 kg into a cp tolerance, using the same load per unit cp as
    ''' the in-field tolerance. Example: 14.7 kg over 245 kg per unit cp gives 0.06.
    ''' </summary>
    Private Function getZulDifferenzReihenZuBlockCpAmReihenende() As Double
        Return getUebertragbareVertLastModulZuModulInReihenrichtungEinseitig() / (get_yQ_A() * Winddruck * 100 * getLaengeSystem_m(Modul) * getBreiteSystem_m(Modul))
    End Function

    ''' <summary>
    ''' Fixed kg value. It serves as a cp tolerance after conversion and is also subtracted directly
    ''' in the longitudinal surcharge.
    ''' </summary>
    Private Function getUebertragbareVertLastModulZuModulInReihenrichtungEinseitig() As Double
        Return 14.7
    End Function

    ''' <summary>
    ''' One-sided surcharge at a column end in kg: the row-end cp correction converted back to kg
    ''' with the uplift conversion, rounded to one decimal.
    ''' </summary>
    Private Function getZusatzballastReihenendeWegenKraftübertragungEinseitig(p_BereichKombiniert As BereichKombiniert, p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double
        Dim CpZusatzBallastieren As Double

        ' Repeats the guard of getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur, so
        ' no conversion runs when there is nothing to add. Past it the correction is 0 or
        ' positive, so no Math.Abs is needed.
        If getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen) - DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) < getZulDifferenzReihenZuBlockCpAmReihenende() Then
            Return 0
        End If

        CpZusatzBallastieren = get_yQ_A() _
            * getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(p_BereichKombiniert, p_Himmelsrichtungen) _
            * Winddruck * 100 * getLaengeSystem_m(Modul) * getBreiteSystem_m(Modul) _
            / get_yG_Stb_A()

        ' Example: a correction of 0.04, a load per unit cp of 245 kg and a factor of 1 give 9.8
        ' kg.
        Return Math.Round(CpZusatzBallastieren, 1)
    End Function

    ''' <summary>
    ''' Sliding check for serviceability over a group of R and B modules. It chooses between two
    ''' ratios of horizontal force to sliding resistance and takes the matching numerator and
    ''' denominator. Their difference becomes the weight still needed, spread evenly over the
    ''' modules. p_GwRmodule and p_GwBmodule are only summed and added as ballast weight in
    ''' getNenner. The result is 0 when no case applies.
    ''' </summary>
    Public Function getNachweisGebrauchstaublichkeit(p_AnzRmodule As Integer,
                                                     p_AnzBmodule As Integer,
                                                     p_GwRmodule As Double,
                                                     p_GwBmodule As Double,
                                                     p_anzModuleGesamt As Integer,
                                                     p_istKleinanlage As Boolean,
                                                     p_dacheindeckungKiesOderWiese As Boolean,
                                                     p_dachneigungWinkel As Integer) As Double

        Dim Ergebnis As Double
        Dim muss_s_Gebrauchstauglichkeit As Double
        Dim vharO90 As Double
        Dim M As Double
        Dim vharN89 As Double
        Dim vharN92 As Double
        Dim R_G_g As Double
        Dim Rü_G_g As Double
        Dim vharO90gleichNull As Boolean
        Dim istMAusserhalb As Boolean
        Dim vharO90gleichN89 As Boolean
        Dim vharO90gleichN92 As Boolean
        Dim istZahlerUndNennerGleichNull As Boolean
        Dim istSGleichNull As Boolean

        muss_s_Gebrauchstauglichkeit = 0.0
        ' Holds N89, N92 or 0, as chosen by ergO90. The branches below identify which by exact
        ' comparison. This works because ergO90 returns one of the two ratios unchanged, computed
        ' from the same inputs.
        vharO90 = ergO90(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
        ' Plain ratio with both factors at 1.0, consulted only when vharO90 is 0.
        M = getZahler(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0) / _
            getNenner(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
        vharN89 = ergN89(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
        vharN92 = ergN92(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
        R_G_g = 0.0
        Rü_G_g = 0.0

        vharO90gleichNull = (vharO90 = 0)

        If vharO90gleichNull Then
            ' With vharO90 = 0, a result is produced only if this ratio is 0 or below, or above
            ' 1.00449. In between, R_G_g and Rü_G_g stay 0 and the method returns 0.
            istMAusserhalb = (M <= 0 OrElse M > 1.00449)
            If istMAusserhalb Then
                R_G_g = getZahler(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0)
                Rü_G_g = getNenner(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
            End If
        Else
            vharO90gleichN89 = (vharO90 = vharN89)
            ' vharO90 equals N89: the numerator is reduced by 0.8 and the denominator is
            ' unreduced.
            If vharO90gleichN89 Then
                R_G_g = getZahler(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 0.8)
                Rü_G_g = getNenner(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
            Else
                vharO90gleichN92 = (vharO90 = vharN92)
                ' vharO90 equals N92: the numerator is unreduced and the vertical load in the
                ' denominator is reduced by 0.8. If N89 and N92 are equal, the N89 branch wins.
                If vharO90gleichN92 Then
                    R_G_g = getZahler(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0)
                    Rü_G_g = getNenner(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 0.8, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
                End If
            End If
        End If

        ' Both at 0 means no branch applied, and the division below is skipped.
        istZahlerUndNennerGleichNull = (R_G_g = 0 AndAlso Rü_G_g = 0)

        If istZahlerUndNennerGleichNull Then
            muss_s_Gebrauchstauglichkeit = 0.0
        Else
            ' Excess of horizontal force over resistance, turned back into weight by dividing by
            ' the friction term and by get_yG_inf_g(). get_My receives True here, while the
            ' denominators are built with False.
            muss_s_Gebrauchstauglichkeit = (R_G_g - Rü_G_g) / (get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, True) / get_yGleiten()) / get_yG_inf_g()
        End If

        istSGleichNull = (muss_s_Gebrauchstauglichkeit = 0)

        If istSGleichNull Then
            Ergebnis = 0.0
        Else
            ' Per-module share. Example: an excess of 60 kg over 3 R and 2 B modules gives 12 kg
            ' each. A negative excess gives a negative share, which is returned as it is.
            Ergebnis = muss_s_Gebrauchstauglichkeit / (p_AnzRmodule + p_AnzBmodule)
        End If

        Return Ergebnis
    End Function

    ''' <summary>
    ''' Selects the governing ratio. If either ratio exceeds 1 and both are positive, it takes the
    ''' larger. Otherwise, if N92 is negative, it takes the smaller of the two; otherwise 0.
    ''' Examples: 1.2 and 0.9 give 1.2; 0.5 and 0.7 give 0; 0.3 and -0.4 give -0.4; 1.5 and -0.2
    ''' give -0.2.
    ''' </summary>
    Private Function ergO90(p_AnzRmodule As Integer,
                                    p_AnzBmodule As Integer,
                                    p_GwRmodule As Double,
                                    p_GwBmodule As Double,
                                    anzModuleGesamt As Integer,
                                    istKleinanlage As Boolean,
                                    p_dacheindeckungKiesOderWiese As Boolean,
                                    p_dachneigungWinkel As Integer,
                                    pReibungskraft As Boolean) As Double


        Dim erg As Double
        Dim N_G_g As Double
        Dim N_G As Double
        Dim istNGgroesserNull As Boolean
        Dim istNGkleinerNull As Boolean

        N_G_g = ergN89(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)
        N_G = ergN92(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)


        ' One ratio above 1 is enough to enter, but both must be positive to take the maximum.
        If N_G_g > 1 OrElse N_G > 1 Then
            istNGgroesserNull = (N_G_g > 0 AndAlso N_G > 0)
        Else
            istNGgroesserNull = False
        End If

        If istNGgroesserNull = True Then
            erg = Math.Max(N_G_g, N_G)
        Else
            ' Only the sign of N92 is tested, so a negative N89 with a non-negative N92 ends in 0.
            istNGkleinerNull = (N_G < 0)

            If istNGkleinerNull = True Then
                erg = Math.Min(N_G_g, N_G)
            Else
                erg = 0
            End If
        End If

        Return erg
    End Function

    ''' <summary>
    ''' Ratio with the horizontal numerator scaled by 0.8 and the full vertical load in the
    ''' denominator.
    ''' </summary>
    Private Function ergN89(p_AnzRmodule As Integer,
                                   p_AnzBmodule As Integer,
                                   p_GwRmodule As Double,
                                   p_GwBmodule As Double,
                                   anzModuleGesamt As Integer,
                                   istKleinanlage As Boolean,
                                   p_dacheindeckungKiesOderWiese As Boolean,
                                   p_dachneigungWinkel As Integer,
                                   pReibungskraft As Boolean) As Double

        Return getZahler(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage, 0.8) / getNenner(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)
    End Function

    ''' <summary>
    ''' Ratio with the full numerator, and with the vertical load subtracted in the denominator
    ''' scaled by 0.8.
    ''' </summary>
    Private Function ergN92(p_AnzRmodule As Integer,
                            p_AnzBmodule As Integer,
                            p_GwRmodule As Double,
                            p_GwBmodule As Double,
                            anzModuleGesamt As Integer,
                            istKleinanlage As Boolean,
                            p_dacheindeckungKiesOderWiese As Boolean,
                            p_dachneigungWinkel As Integer,
                            pReibungskraft As Boolean) As Double

        Return getZahler(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage, 1.0) / getNenner(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, 0.8, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)
    End Function

    ''' <summary>
    ''' Factored horizontal force for serviceability: get_yQ_G_GZG() × H_Gesamt × p_faktor.
    ''' </summary>
    Private Function getZahler(p_AnzRmodule As Integer,
                               p_AnzBmodule As Integer,
                               anzModuleGesamt As Integer,
                               istKleinanlage As Boolean,
                               p_faktor As Double) As Double
        Return get_yQ_G_GZG() * H_Gesamt(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage) * p_faktor
    End Function

    ''' <summary>
    ''' Sliding resistance for serviceability. Module weight and ballast are factored, the factored
    ''' vertical wind load is subtracted, and the rest is turned into resistance through the
    ''' friction and sliding factors.
    ''' </summary>
    Private Function getNenner(p_AnzRmodule As Integer,
                               p_AnzBmodule As Integer,
                               p_GwRmodule As Double,
                               p_GwBmodule As Double,
                               anzModuleGesamt As Integer,
                               istKleinanlage As Boolean,
                               p_faktor As Double,
                               p_dacheindeckungKiesOderWiese As Boolean,
                               p_dachneigungWinkel As Integer,
                               pReibungskraft As Boolean) As Double

        Dim ballastGewicht_kg As Double
        Dim gewichtsystem_kg As Double
        Dim _R_m As Double
        Dim Nenner As Double

        gewichtsystem_kg = getGewichtSystem() * (p_AnzBmodule + p_AnzRmodule)
        ' Ballast of the R and B modules is added as one total. It is not multiplied by a count,
        ' unlike the system weight.
        ballastGewicht_kg = p_GwBmodule + p_GwRmodule

        'Nenner bilden'
        _R_m = get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft) _
            / get_yGleiten() * ((get_yG_inf_g() * (gewichtsystem_kg + ballastGewicht_kg) _
            - get_yQ_G_GZG() * V_Gesamt(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage) * p_faktor) / get_yN_Gleiten())

        ' _R_m = get_My / get_yGleiten × (get_yG_inf_g × (system + ballast) - get_yQ_G_GZG ×
        ' V_Gesamt × p_faktor) / get_yN_Gleiten. If the factored vertical load exceeds the
        ' factored weight, the bracket turns negative. A value of 0 makes the ratios in ergN89 and
        ' ergN92 infinite or NaN.
        Nenner = _R_m

        Return Nenner

    End Function

    ''' <summary>
    ''' Sliding check for load-bearing safety. It uses the same selection and formula as
    ''' getNachweisGebrauchstaublichkeit, with get_yQ_G_GZT() in place of get_yQ_G_GZG() in
    ''' numerator and denominator. The tie-break, the 1.00449 bound and the final division by
    ''' get_yG_inf_g() are the same in both checks, so keep the two in step when changing either.
    ''' </summary>
    Public Function getNachweisTragsicherheit(p_AnzRmodule As Integer, p_AnzBmodule As Integer, p_GwRmodule As Double, p_GwBmodule As Double, p_anzModuleGesamt As Integer, p_istKleinanlage As Boolean, p_dacheindeckungKiesOderWiese As Boolean, p_dachneigungWinkel As Integer) As Double

        'definitionen'

        Dim Ergebnis As Double
        Dim muss_s_Tragsicherheit As Double
        Dim vharO108 As Double
        Dim M As Double
        Dim vharN107 As Double
        Dim vharN110 As Double
        Dim R_G_to As Double
        Dim N_G_to As Double
        Dim vharO108gleichNull As Boolean
        Dim istMAusserhalb As Boolean
        Dim vharO108gleichN107 As Boolean
        Dim vharO108gleichN110 As Boolean
        Dim istZahlerUndNennerGleichNull As Boolean
        Dim istSGleichNull As Boolean

        muss_s_Tragsicherheit = 0.0
        ' vharO108 is N107, N110 or 0, selected by ergO108 with the same rules as ergO90.
        vharO108 = ergO108(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)

        M = getZahlerGZT(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0) / _
            getNennerGZT(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)

        vharN107 = ergN107(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
        vharN110 = ergN110(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
        R_G_to = 0.0
        N_G_to = 0.0

        vharO108gleichNull = (vharO108 = 0)

        ' Zero case: there is a result only for a plain ratio of 0 or below, or above 1.00449.
        ' Otherwise both stay 0 and the method returns 0.
        If vharO108gleichNull Then
            istMAusserhalb = (M <= 0 OrElse M > 1.00449)
            If istMAusserhalb Then
                R_G_to = getZahlerGZT(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0)
                N_G_to = getNennerGZT(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
            End If
        Else
            'hier abhängig, ob O108=N107 ist'
            vharO108gleichN107 = (vharO108 = vharN107)
            If vharO108gleichN107 Then
                R_G_to = getZahlerGZT(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 0.8)
                N_G_to = getNennerGZT(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
            Else
                vharO108gleichN110 = (vharO108 = vharN110)
                ' If N107 and N110 are equal, the earlier N107 branch takes precedence.
                If vharO108gleichN110 Then
                    R_G_to = getZahlerGZT(p_AnzRmodule, p_AnzBmodule, p_anzModuleGesamt, p_istKleinanlage, 1.0)
                    N_G_to = getNennerGZT(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, p_anzModuleGesamt, p_istKleinanlage, 0.8, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False)
                End If
            End If
        End If

        istZahlerUndNennerGleichNull = (R_G_to = 0 AndAlso N_G_to = 0)

        If istZahlerUndNennerGleichNull Then
            muss_s_Tragsicherheit = 0.0
        Else
            ' As in the serviceability check, get_My is called with True here but with False
            ' inside getNennerGZT.
            muss_s_Tragsicherheit = (R_G_to - N_G_to) / (get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, True) / get_yGleiten()) / get_yG_inf_g()
        End If

        istSGleichNull = (muss_s_Tragsicherheit = 0)

        If istSGleichNull Then
            Ergebnis = 0.0
        Else
            ' Per-module share over the sum of R and B modules, as in the serviceability check.
            Ergebnis = muss_s_Tragsicherheit / (p_AnzRmodule + p_AnzBmodule)
        End If

        Return Ergebnis

    End Function

    ''' <summary>
    ''' Same selection as ergO90, on the GZT ratios. It takes the larger if either exceeds 1 and
    ''' both are positive, the smaller if N110 is negative, and 0 otherwise.
    ''' </summary>
    Private Function ergO108(p_AnzRmodule As Integer,
                             p_AnzBmodule As Integer,
                             p_GwRmodule As Double,
                             p_GwBmodule As Double,
                             anzModuleGesamt As Integer,
                             istKleinanlage As Boolean,
                             p_dacheindeckungKiesOderWiese As Boolean,
                             p_dachneigungWinkel As Integer,
                             pReibungskraft As Boolean) As Double


        Dim erg As Double
        Dim N_Werte_g_TS As Double
        Dim N_Werte_TS As Double
        Dim istNGgroesserNull As Boolean
        Dim istNGkleinerNull As Boolean


        N_Werte_g_TS = ergN107(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)
        N_Werte_TS = ergN110(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)

        If N_Werte_g_TS > 1 OrElse N_Werte_TS > 1 Then
            istNGgroesserNull = (N_Werte_g_TS > 0 AndAlso N_Werte_TS > 0)
        Else
            istNGgroesserNull = False
        End If

        If istNGgroesserNull = True Then
            erg = Math.Max(N_Werte_g_TS, N_Werte_TS)
        Else
            istNGkleinerNull = (N_Werte_TS < 0)

            If istNGkleinerNull = True Then
                erg = Math.Min(N_Werte_g_TS, N_Werte_TS)
            Else
                erg = 0
            End If
        End If

        Return erg
    End Function

    ''' <summary>
    ''' GZT ratio with the horizontal numerator scaled by 0.8.
    ''' </summary>
    Private Function ergN107(p_AnzRmodule As Integer,
                             p_AnzBmodule As Integer,
                             p_GwRmodule As Double,
                             p_GwBmodule As Double,
                             anzModuleGesamt As Integer,
                             istKleinanlage As Boolean,
                             p_dacheindeckungKiesOderWiese As Boolean,
                             p_dachneigungWinkel As Integer,
                             pReibungskraft As Boolean) As Double

        Return getZahlerGZT(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage, 0.8) / getNennerGZT(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, 1.0, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)
    End Function

    ''' <summary>
    ''' GZT ratio with the vertical load in the denominator scaled by 0.8.
    ''' </summary>
    Private Function ergN110(p_AnzRmodule As Integer,
                         p_AnzBmodule As Integer,
                         p_GwRmodule As Double,
                         p_GwBmodule As Double,
                         anzModuleGesamt As Integer,
                         istKleinanlage As Boolean,
                         p_dacheindeckungKiesOderWiese As Boolean,
                         p_dachneigungWinkel As Integer,
                         pReibungskraft As Boolean) As Double


        Return getZahlerGZT(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage, 1.0) / getNennerGZT(p_AnzRmodule, p_AnzBmodule, p_GwRmodule, p_GwBmodule, anzModuleGesamt, istKleinanlage, 0.8, p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft)
    End Function
    ''' <summary>
    ''' Factored horizontal force for load-bearing safety, using get_yQ_G_GZT().
    ''' </summary>
    Private Function getZahlerGZT(p_AnzRmodule As Integer,
                               p_AnzBmodule As Integer,
                               anzModuleGesamt As Integer,
                               istKleinanlage As Boolean,
                               p_faktor As Double) As Double

        Return get_yQ_G_GZT() * H_Gesamt(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage) * p_faktor
    End Function

    ''' <summary>
    ''' Resistance for load-bearing safety. The formula matches getNenner, except that the vertical
    ''' load is factored with get_yQ_G_GZT(). The permanent-load factor get_yG_inf_g() is shared by
    ''' both checks.
    ''' </summary>
    Private Function getNennerGZT(p_AnzRmodule As Integer,
                                   p_AnzBmodule As Integer,
                                   p_GwRmodule As Double,
                                   p_GwBmodule As Double,
                                   anzModuleGesamt As Integer,
                                   istKleinanlage As Boolean,
                                   p_faktor As Double,
                                   p_dacheindeckungKiesOderWiese As Boolean,
                                   p_dachneigungWinkel As Integer,
                                   pReibungskraft As Boolean) As Double

        Dim ballastGewicht_kg As Double
        Dim gewichtsystem_kg As Double
        Dim _R_m As Double
        Dim Nenner As Double

        gewichtsystem_kg = getGewichtSystem() * (p_AnzBmodule + p_AnzRmodule)
        ballastGewicht_kg = p_GwBmodule + p_GwRmodule

        'Nenner bilden'
        _R_m = get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, pReibungskraft) _
            / get_yGleiten() * ((get_yG_inf_g() * (gewichtsystem_kg + ballastGewicht_kg) _
            - get_yQ_G_GZT() * V_Gesamt(p_AnzRmodule, p_AnzBmodule, anzModuleGesamt, istKleinanlage) * p_faktor) / get_yN_Gleiten())
        Nenner = _R_m

        Return Nenner

    End Function

    ''' <summary>
    ''' Total vertical wind load of the group. Small installations take the lowest block cp over a
    ''' fixed set of areas and direction combinations. Larger ones take the getGlobaleCpWerte_V
    ''' curve for the total module count. The cp magnitude is multiplied by wind pressure,
    ''' footprint, module count and a fixed factor.
    ''' </summary>
    Private Function V_Gesamt(p_AnzRmodule As Integer, p_AnzBmodule As Integer, anzModuleGesamt As Integer, istKleinanlage As Boolean) As Double
        Dim cpMin As Double
        Dim Ergebnis As Double
        Dim HimmelsrichtungenÜberCP As List(Of Himmelsrichtung)
        Dim allCps As List(Of Double)
        Dim istKeinCpVorhanden As Boolean

        cpMin = 0

        ' istKleinanlage alone decides the source. anzModuleGesamt is used only by the global
        ' curve.
        If istKleinanlage Then
            HimmelsrichtungenÜberCP = New List(Of Himmelsrichtung)
            allCps = New List(Of Double)

            'O-Cp-Gruppe'
            HimmelsrichtungenÜberCP.Clear()
            ' The list is reused for each combination and cleared before refilling, so each query
            ' sees only the directions added just above it. O1, O2, OM1 and OM2 are queried for
            ' all four pairs of Sued or Nord with West or Ost.
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            ' O3 and OM3 take both Sued and Nord together with one of West or Ost, matching the
            ' three-direction cells in getHimmelsrichtungen.
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O3, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM3, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.O3, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.OM3, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            ' M1 and M2 take West and Ost with either Sued or Nord.
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.M1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.M2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.M1, HimmelsrichtungenÜberCP))
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.M2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            ' M3 is queried only once, with Sued, West and Ost. In total 25 values enter the
            ' minimum.
            allCps.Add(DachblockWerte.getCpWertAusBereich(BereichKombiniert.M3, HimmelsrichtungenÜberCP))

            ' Starting at Double.MaxValue lets any value lower it, and the loop ends at the most
            ' negative cp.
            cpMin = Double.MaxValue
            For Each cpEinzeln As Double In allCps
                cpMin = Math.Min(cpMin, cpEinzeln)
            Next

            ' Reached only if no value lowered the start. The list above always receives 25
            ' values.
            istKeinCpVorhanden = (cpMin = Double.MaxValue)
            If istKeinCpVorhanden Then
                cpMin = 0
            End If
        Else
            ' Global curve by total module count. For example, 10 modules give -0.246.
            cpMin = getGlobaleCpWerte_V(anzModuleGesamt)
        End If

        ' Example: cp -0.246, Winddruck 0.5, footprint 1.02715 m × 1.655 m and 10 modules give
        ' 0.246 × 0.5 × 1.6999 × 10 × 101.9368 ≈ 213.1. The fixed factor here is
        ' 101.9367991845056, not the 100 of the uplift conversions.
        Ergebnis = Math.Abs(cpMin) * Winddruck * getBreiteSystem_m(Modul) * getLaengeSystem_m(Modul) * (p_AnzRmodule + p_AnzBmodule) * 101.9367991845056

        Return Ergebnis
    End Function

    ''' <summary>
    ''' Total horizontal wind load of the group. It is built like V_Gesamt, but with horizontal cp
    ''' values for small installations, getGlobaleCpWerte_H otherwise, and the fixed system height
    ''' in place of the width.
    ''' </summary>
    Private Function H_Gesamt(p_AnzRmodule As Integer, p_AnzBmodule As Integer, anzModuleGesamt As Integer, istKleinanlage As Boolean) As Double
        Dim cp_gT As Double
        Dim Ergebnis As Double
        Dim HimmelsrichtungenÜberCP As List(Of Himmelsrichtung)
        Dim AllCps As List(Of Double)
        Dim istKeinCpVorhanden As Boolean

        cp_gT = 0

        If istKleinanlage Then
            HimmelsrichtungenÜberCP = New List(Of Himmelsrichtung)
            AllCps = New List(Of Double)

            '---O-CP-Gruppe---------------'
            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            ' Same 25 area and direction combinations as in V_Gesamt, read from
            ' DachHorizontalWerteFuerKleineFelder instead of the block values.
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O2, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O3, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM3, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.O3, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.OM3, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Nord)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M1, HimmelsrichtungenÜberCP))
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M2, HimmelsrichtungenÜberCP))

            HimmelsrichtungenÜberCP.Clear()
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Sued)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.West)
            HimmelsrichtungenÜberCP.Add(Himmelsrichtung.Ost)
            AllCps.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M3, HimmelsrichtungenÜberCP))

            ' Most negative horizontal cp; only its magnitude is used below.
            cp_gT = Double.MaxValue
            For Each cpEinzeln As Double In AllCps
                cp_gT = Math.Min(cp_gT, cpEinzeln)
            Next

            istKeinCpVorhanden = (cp_gT = Double.MaxValue)
            If istKeinCpVorhanden Then
                cp_gT = 0
            End If
        Else
            ' Global curve by total module count. For example, 10 modules give -0.468.
            cp_gT = getGlobaleCpWerte_H(anzModuleGesamt)
        End If

        ' Example: cp -0.468, Winddruck 0.5, height 0.221 m, length 1.655 m and 10 modules give
        ' 0.468 × 0.5 × 0.3658 × 10 × 101.9368 ≈ 87.2.
        Ergebnis = Math.Abs(cp_gT) * Winddruck * getHoeheSystem_m() * getLaengeSystem_m(Modul) * (p_AnzBmodule + p_AnzRmodule) * 101.9367991845056

        Return Ergebnis
    End Function

    ''' <summary>
    ''' Global horizontal cp: the lower of a quadratic in the module count and the curve -21/a² -
    ''' 0.258, with the count capped at 100. Example: 10 modules give min(-0.3417, -0.468) = -0.468.
    ''' 100 or more give min(-0.24, -0.2601) = -0.2601.
    ''' </summary>
    Public Function getGlobaleCpWerte_H(anzModuleGesamt As Integer) As Double
        Dim m_A_g As Double
        Dim a As Integer
        Dim m_B_G As Double
        Dim c As Double
        Dim d As Double
        Dim m_Cp_g As Double


        m_A_g = -0.000012
        m_B_G = 0.00245
        m_Cp_g = 0.365
        ' a is an Integer, but the VB / operator divides in floating point, so 1 / a is not
        ' truncated. A count of 0 gives 1 / 0 = positive infinity, and the method returns negative
        ' infinity.
        a = Math.Min(100, anzModuleGesamt)
        c = -21.0
        d = 0.258
        Return Math.Min(m_A_g * a ^ 2.0 + m_B_G * a - m_Cp_g, c * (1 / a) ^ 2 - d)

    End Function

    ''' <summary>
    ''' Global vertical cp: the curve -20.8/a² - 0.038, but never above -0.05. Example: 10 modules
    ''' give -0.208 - 0.038 = -0.246. From 42 modules on, the curve lies above -0.05 and -0.05 is
    ''' returned.
    ''' </summary>
    Public Function getGlobaleCpWerte_V(anzModuleGesamt As Integer) As Double
        Dim m_A_g As Double
        Dim m_B_G As Double
        Dim a As Integer
        Dim m_Cp_g As Double

        ' The cap at 100 does not change the result, because every count above 41 already returns
        ' -0.05. A count of 0 leads to 1 / 0 and a result of negative infinity.
        a = Math.Min(100, anzModuleGesamt)
        m_A_g = -20.8
        m_B_G = 0.038
        m_Cp_g = -0.05
        Return Math.Min(m_Cp_g, m_A_g * (1 / a) ^ 2 - m_B_G)

    End Function

    ''' <summary>
    ''' An attic height of 110 mm or less selects ATT, anything higher selects ATH. 110.0 itself
    ''' gives ATT, 110.5 gives ATH.
    ''' </summary>
    Public Shared Function getSystemWahlAttika(p_HoeheAttika_mm As Double) As modEnum.SystemWahlAttika
        If p_HoeheAttika_mm <= 110.0 Then
            Return modEnum.SystemWahlAttika.ATT
        Else
            Return modEnum.SystemWahlAttika.ATH
        End If
    End Function

    ''' <summary>
    ''' Builds the displayed table of corrected block values: five rows keyed 1 to 5, each with five
    ''' columns. Rows 1 to 3 pass West and rows 4 and 5 pass Ost. Columns 1 to 3 pass Sued and
    ''' columns 4 and 5 pass Nord, with column 3 holding the area ending in 3. Where
    ''' getHimmelsrichtungen widens the list (M areas, areas ending in 3), these flags have no
    ''' effect.
    ''' </summary>
    Public Function getKorrigierteBlockwerte() As TabelleCpWerte
        Dim dictionary As New SortedList(Of Integer, TabellenZeileCpWerte)
        Dim zeile As TabellenZeileCpWerte

        ' Row 1 holds the O areas. Its columns mirror around the middle (O1, O2, O3, O2, O1), so
        ' the outer cells share area and colour but differ between Sued and Nord.
        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich1ModulMit, 1,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, getKorrigiertenBlockwerte(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, True, False)), getFarbe(BereichKombiniert.O1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, getKorrigiertenBlockwerte(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, True, False)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, getKorrigiertenBlockwerte(BereichKombiniert.O3, getHimmelsrichtungen(BereichKombiniert.O3, True, False)), getFarbe(BereichKombiniert.O3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, getKorrigiertenBlockwerte(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, True, True)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, getKorrigiertenBlockwerte(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, True, True)), getFarbe(BereichKombiniert.O1)))
        ' SortedList.Add throws ArgumentException on a duplicate key, so each row must carry a
        ' distinct Zeile.
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich2ModulMit, 2,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, getKorrigiertenBlockwerte(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, True, False)), getFarbe(BereichKombiniert.OM1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, getKorrigiertenBlockwerte(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, True, False)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, getKorrigiertenBlockwerte(BereichKombiniert.OM3, getHimmelsrichtungen(BereichKombiniert.OM3, True, False)), getFarbe(BereichKombiniert.OM3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, getKorrigiertenBlockwerte(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, True, True)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, getKorrigiertenBlockwerte(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, True, True)), getFarbe(BereichKombiniert.OM1)))
        dictionary.Add(zeile.Zeile, zeile)

        ' Row 3 holds the M areas, whose direction lists always contain both West and Ost, so the
        ' West flag passed here changes nothing for them.
        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich2, 3,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, getKorrigiertenBlockwerte(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True, False)), getFarbe(BereichKombiniert.M1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, getKorrigiertenBlockwerte(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True, False)), getFarbe(BereichKombiniert.M2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, getKorrigiertenBlockwerte(BereichKombiniert.M3, getHimmelsrichtungen(BereichKombiniert.M3, True, False)), getFarbe(BereichKombiniert.M3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, getKorrigiertenBlockwerte(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True, True)), getFarbe(BereichKombiniert.M2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, getKorrigiertenBlockwerte(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True, True)), getFarbe(BereichKombiniert.M1)))
        dictionary.Add(zeile.Zeile, zeile)

        ' Row 4 repeats the OM areas of row 2 with Ost instead of West.
        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich4ModulMit, 4,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, getKorrigiertenBlockwerte(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, False, False)), getFarbe(BereichKombiniert.OM1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, getKorrigiertenBlockwerte(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, False, False)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, getKorrigiertenBlockwerte(BereichKombiniert.OM3, getHimmelsrichtungen(BereichKombiniert.OM3, False, False)), getFarbe(BereichKombiniert.OM3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, getKorrigiertenBlockwerte(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, False, True)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, getKorrigiertenBlockwerte(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, False, True)), getFarbe(BereichKombiniert.OM1)))
        dictionary.Add(zeile.Zeile, zeile)

        ' Row 5 repeats the O areas of row 1 with Ost instead of West.
        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich3Ausgeben, 5,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, getKorrigiertenBlockwerte(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, False, False)), getFarbe(BereichKombiniert.O1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, getKorrigiertenBlockwerte(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, False, False)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, getKorrigiertenBlockwerte(BereichKombiniert.O3, getHimmelsrichtungen(BereichKombiniert.O3, False, False)), getFarbe(BereichKombiniert.O3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, getKorrigiertenBlockwerte(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, False, True)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, getKorrigiertenBlockwerte(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, False, True)), getFarbe(BereichKombiniert.O1)))
        dictionary.Add(zeile.Zeile, zeile)


        ' Only the title resource and the value source differ between this table, getReihenwerte
        ' and getEinzelwerte; the layout is shared.
        Return New TabelleCpWerte(My.Resources.ZWTitelRzwa, dictionary)
    End Function

    ''' <summary>
    ''' Same layout as getKorrigierteBlockwerte, filled with uncorrected row values. The two tables
    ''' can be compared cell by cell to see where the block correction acted.
    ''' </summary>
    Public Function getReihenwerte() As TabelleCpWerte
        Dim dictionary As New SortedList(Of Integer, TabellenZeileCpWerte)
        Dim zeile As TabellenZeileCpWerte

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich1ModulMit, 1,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, True, False)), getFarbe(BereichKombiniert.O1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, True, False)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O3, getHimmelsrichtungen(BereichKombiniert.O3, True, False)), getFarbe(BereichKombiniert.O3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, True, True)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, True, True)), getFarbe(BereichKombiniert.O1)))
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich2ModulMit, 2,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, True, False)), getFarbe(BereichKombiniert.OM1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, True, False)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM3, getHimmelsrichtungen(BereichKombiniert.OM3, True, False)), getFarbe(BereichKombiniert.OM3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, True, True)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, True, True)), getFarbe(BereichKombiniert.OM1)))
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich2, 3,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True, False)), getFarbe(BereichKombiniert.M1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True, False)), getFarbe(BereichKombiniert.M2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M3, getHimmelsrichtungen(BereichKombiniert.M3, True, False)), getFarbe(BereichKombiniert.M3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True, True)), getFarbe(BereichKombiniert.M2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True, True)), getFarbe(BereichKombiniert.M1)))
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich4ModulMit, 4,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, False, False)), getFarbe(BereichKombiniert.OM1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, False, False)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM3, getHimmelsrichtungen(BereichKombiniert.OM3, False, False)), getFarbe(BereichKombiniert.OM3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, False, True)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, False, True)), getFarbe(BereichKombiniert.OM1)))
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich3Ausgeben, 5,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, False, False)), getFarbe(BereichKombiniert.O1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, False, False)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O3, getHimmelsrichtungen(BereichKombiniert.O3, False, False)), getFarbe(BereichKombiniert.O3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, False, True)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, False, True)), getFarbe(BereichKombiniert.O1)))
        dictionary.Add(zeile.Zeile, zeile)

        Return New TabelleCpWerte(My.Resources.ZWTitelRiwa, dictionary)
    End Function

    ''' <summary>
    ''' Same layout again, with single values from DachEinzelWerte. That cache is built here if
    ''' get_cp_Wert has not already built it.
    ''' </summary>
    Public Function getEinzelwerte() As TabelleCpWerte
        Dim dictionary As New SortedList(Of Integer, TabellenZeileCpWerte)
        Dim zeile As TabellenZeileCpWerte


        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich1ModulMit, 1,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, True, False)), getFarbe(BereichKombiniert.O1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, True, False)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O3, getHimmelsrichtungen(BereichKombiniert.O3, True, False)), getFarbe(BereichKombiniert.O3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, True, True)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, True, True)), getFarbe(BereichKombiniert.O1)))
        dictionary.Add(zeile.Zeile, zeile)


        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich2ModulMit, 2,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, True, False)), getFarbe(BereichKombiniert.OM1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, True, False)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM3, getHimmelsrichtungen(BereichKombiniert.OM3, True, False)), getFarbe(BereichKombiniert.OM3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, True, True)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, True, True)), getFarbe(BereichKombiniert.OM1)))
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich2, 3,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True, False)), getFarbe(BereichKombiniert.M1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True, False)), getFarbe(BereichKombiniert.M2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M3, getHimmelsrichtungen(BereichKombiniert.M3, True, False)), getFarbe(BereichKombiniert.M3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True, True)), getFarbe(BereichKombiniert.M2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True, True)), getFarbe(BereichKombiniert.M1)))
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich4ModulMit, 4,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, False, False)), getFarbe(BereichKombiniert.OM1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, False, False)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM3, getHimmelsrichtungen(BereichKombiniert.OM3, False, False)), getFarbe(BereichKombiniert.OM3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM2, getHimmelsrichtungen(BereichKombiniert.OM2, False, True)), getFarbe(BereichKombiniert.OM2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.OM1, getHimmelsrichtungen(BereichKombiniert.OM1, False, True)), getFarbe(BereichKombiniert.OM1)))
        dictionary.Add(zeile.Zeile, zeile)

        zeile = New TabellenZeileCpWerte(My.Resources.ZWBereich3Ausgeben, 5,
                                            New CpWert(My.Resources.ZWSpalte1Zusaetzlich, 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, False, False)), getFarbe(BereichKombiniert.O1)),
                                            New CpWert(My.Resources.ZWSpalte2Zusaetzlich, 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, False, False)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte3Zusaetzlich, 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O3, getHimmelsrichtungen(BereichKombiniert.O3, False, False)), getFarbe(BereichKombiniert.O3)),
                                            New CpWert(My.Resources.ZWSpalte4Zusaetzlich, 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O2, getHimmelsrichtungen(BereichKombiniert.O2, False, True)), getFarbe(BereichKombiniert.O2)),
                                            New CpWert(My.Resources.ZWSpalte5Zusaetzlich, 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.O1, getHimmelsrichtungen(BereichKombiniert.O1, False, True)), getFarbe(BereichKombiniert.O1)))
        dictionary.Add(zeile.Zeile, zeile)

        Return New TabelleCpWerte(My.Resources.ZWTitelRjwa, dictionary)
    End Function

    ''' <summary>
    ''' Direction list for one table cell. M areas always get West and Ost; the others get West or
    ''' Ost by istWest. Areas ending in 3 always get Nord and Sued; the others get Nord or Sued by
    ''' istNord. Examples: O1 with True, False gives West, Sued, while M3 gives West, Ost, Nord,
    ''' Sued whatever the flags.
    ''' </summary>
    Private Function getHimmelsrichtungen(p_BereichKobi As BereichKombiniert, istWest As Boolean, istNord As Boolean) As List(Of modEnum.Himmelsrichtung)
        Dim list As New List(Of modEnum.Himmelsrichtung)
        Dim istMBereich As Boolean
        Dim istDreierBereich As Boolean

        ' Areas not listed leave istMBereich at its default of False.
        Select Case p_BereichKobi
            Case BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3
                istMBereich = True
        End Select

        If istMBereich Then
            list.Add(Himmelsrichtung.West)
            list.Add(Himmelsrichtung.Ost)
        Else
            If istWest Then
                list.Add(Himmelsrichtung.West)
            Else
                list.Add(Himmelsrichtung.Ost)
            End If
        End If


        Select Case p_BereichKobi
            Case BereichKombiniert.O3, BereichKombiniert.OM3, BereichKombiniert.M3
                istDreierBereich = True
        End Select

        ' The horizontal direction always comes first in the list and the vertical direction after
        ' it.
        If istDreierBereich Then
            list.Add(Himmelsrichtung.Nord)
            list.Add(Himmelsrichtung.Sued)
        Else
            If istNord Then
                list.Add(Himmelsrichtung.Nord)
            Else
                list.Add(Himmelsrichtung.Sued)
            End If
        End If

        Return list
    End Function

    ''' <summary>
    ''' Fixed display colour per area, shared by all three tables so that the same area is coloured
    ''' alike everywhere. Any area not listed gets Transparent.
    ''' </summary>
    Public Shared Function getFarbe(p_bereichKobi As BereichKombiniert) As System.Drawing.Color
        Select Case p_bereichKobi
            Case BereichKombiniert.O1
                Return Color.Red
            Case BereichKombiniert.O3
                Return Color.Yellow
            Case BereichKombiniert.OM2
                Return Color.FromArgb(0, 128, 0)
            Case BereichKombiniert.OM3
                Return Color.FromArgb(0, 255, 128)
            Case BereichKombiniert.M1
                Return Color.Blue
            Case BereichKombiniert.M3
                Return Color.Violet
            Case BereichKombiniert.OM1
                Return Color.FromArgb(114, 56, 56)
            Case BereichKombiniert.O2
                Return Color.Orange
            Case BereichKombiniert.M2
                Return Color.BlueViolet
            Case Else
                Return Color.Transparent
        End Select

    End Function
End Class
End Namespace
