' Supplies cp values for nine areas, N1 to N3, M1 to M3 and S1 to S3, from five inputs held in
' fields. Each area property first reduces edge distance, edge zone and attika height to one
' KombinationSystemWahlRandAttika through kombiSysWahl. It then takes a tabulated value for 1500
' mm row spacing and a derived value for 1900 mm, and interpolates linearly between them at the
' chosen row spacing. The default indexer cp_Wert selects an area by BereichKombiniert. Nothing is
' cached, so every read recomputes from the current fields, and a new row spacing shows in the
' next read.
Option Infer On
Imports Obrotor.Ballastberechnung.modEnum

Namespace Mach1.CpWerte
''' <summary>
''' The inputs are plain fields. Only the row spacing has a public setter, so the combination that
''' drives every lookup is fixed once the constructor has run.
''' </summary>
Public Class EinzelWerte

#Region "Felder"

    ''' <summary>
    ''' Module inclination in whole degrees. Only getN1_1500mm reads it, passing it to
    ''' getFaktorFuerBlockN1 to scale the N1 table; the other eight areas do not depend on it.
    ''' </summary>
    Private m_Modulneigung_Grad As Integer
    ''' <summary>
    ''' Distance to the edge. Together with m_RandZone_mm it goes to getSystemWahlRand, which yields
    ''' the edge part of the combination.
    ''' </summary>
    Private m_AbstandZumRand_mm As Double
    ''' <summary>
    ''' Attika height, passed to Kalkulation.getSystemWahlAttika for the attika part of the
    ''' combination.
    ''' </summary>
    Private m_HoeheAttika_mm As Double
    ''' <summary>
    ''' Row spacing at which every area value is interpolated. 1500 and 1900 are the two support
    ''' points of the line.
    ''' </summary>
    Private m_GewaehlteReihenEinteilung_mm As Double
    ''' <summary>
    ''' Edge zone width, read only together with the edge distance in kombiSysWahl.
    ''' </summary>
    Private m_RandZone_mm As Double

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' Delegates with every input zero, so the row spacing starts at 0 and the interpolation
    ''' extrapolates to 1500 mm below the lower support point until the setter is used. For a
    ''' combination whose underlying value is not 0, that adds 0.05 / 400 × 1500 = 0.1875 to the
    ''' 1500 mm value.
    ''' </summary>
    Public Sub New()
        Me.New(0, 0, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Stores the inputs without validation. Zero or negative values go unchanged to the selection
    ''' functions and the interpolation; the order of the assignments does not matter, since none
    ''' reads another field.
    ''' </summary>
    Public Sub New(ByVal p_Modulneigung_Grad As Integer, _
                ByVal p_AbstandZumRand_mm As Double, _
                ByVal p_HoeheAttika_mm As Double, _
                ByVal p_GewaehlteReihenEinteilung_mm As Double, _
                ByVal p_RandZone_mm As Double)
        m_RandZone_mm = p_RandZone_mm
        m_AbstandZumRand_mm = p_AbstandZumRand_mm
        m_HoeheAttika_mm = p_HoeheAttika_mm
        m_Modulneigung_Grad = p_Modulneigung_Grad
        m_GewaehlteReihenEinteilung_mm = p_GewaehlteReihenEinteilung_mm
    End Sub

#End Region

#Region "Eigenschaften"

    ''' <summary>
    ''' Returns the 1500 mm N1 value, already scaled by the inclination factor, for the combination
    ''' derived from this instance's inputs. No interpolation to the chosen row spacing is applied.
    ''' </summary>
    Public ReadOnly Property N1_1500mm() As Double
        Get
            Dim mN1_1500mm As Double

            mN1_1500mm = getN1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT)
            mN1_1500mm = getN1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM)
            mN1_1500mm = getN1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATH)
            mN1_1500mm = getN1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            mN1_1500mm = getN1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            mN1_1500mm = getN1_1500mm(kombiSysWahl)
            Return mN1_1500mm

        End Get
    End Property

    ''' <summary>
    ''' The only input that can change after construction. There is no range check, so spacings
    ''' outside 1500 to 1900 extrapolate the line instead of being clamped.
    ''' </summary>
    Public Property GewaehlteReihenEinteilung_mm() As Double
        Get
            Return m_GewaehlteReihenEinteilung_mm
        End Get
        Set(ByVal value As Double)
            m_GewaehlteReihenEinteilung_mm = value
        End Set
    End Property

    ''' <summary>
    ''' Built fresh from the current fields on each read. Each area property reads it once into a
    ''' local and reuses it for its three table lookups.
    ''' </summary>
    Private ReadOnly Property kombiSysWahl() As KombinationSystemWahlRandAttika
        Get
            Return getKombinationSystemWahlRandAttika(getSystemWahlRand(m_AbstandZumRand_mm, m_RandZone_mm), _
                                                      Kalkulation.getSystemWahlAttika(m_HoeheAttika_mm))
        End Get
    End Property

    Public ReadOnly Property N1() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' (1500 − spacing) / −400 is the fraction of the way from 1500 toward 1900 mm. At 1500
            ' it is 0 and the 1500 mm value comes back; at 1900 it is 1 and the 1900 mm value
            ' comes back. Here both values carry the inclination factor, so the factor scales the
            ' whole line.
            Return getN1_1500mm(mKombiSysWahl) - (getN1_1500mm(mKombiSysWahl) - getN1_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property N2() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' Worked example for GRRA_ATT, assuming its underlying value is not 0: v1500 = −0.49
            ' and v1900 = −0.49 − 0.05 = −0.54. At a spacing of 1700 the result is −0.49 − (0.05 /
            ' −400) × (−200) = −0.49 − 0.025 = −0.515, halfway between the two.
            Return getN2_1500mm(mKombiSysWahl) - (getN2_1500mm(mKombiSysWahl) - getN2_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property N3() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' Same interpolation on the N3 table. For KLRA_ATT at 1900 mm the result is −0.35 −
            ' 0.05 = −0.40, unless KLRA_ATT is the member with value 0, which instead uses the
            ' fixed −0.43.
            Return getN3_1500mm(mKombiSysWahl) - (getN3_1500mm(mKombiSysWahl) - getN3_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property M1() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' For every combination but value 0 the 1500/1900 gap is the constant 0.05, so the
            ' result falls by 0.000125 per millimetre of spacing. The combination with value 0
            ' takes its slope from its fixed 1900 mm constant instead.
            Return getM1_1500mm(mKombiSysWahl) - (getM1_1500mm(mKombiSysWahl) - getM1_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property M2() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' M2 interpolation. A spacing of 1300 lies 200 mm below the range and raises a
            ' non-zero combination's value by 0.025, for example −0.31 becomes −0.285.
            Return getM2_1500mm(mKombiSysWahl) - (getM2_1500mm(mKombiSysWahl) - getM2_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property M3() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' M3 interpolation. Three of the listed combinations share −0.26 at 1500 mm, so they
            ' return equal results at every spacing unless one of them is value 0.
            Return getM3_1500mm(mKombiSysWahl) - (getM3_1500mm(mKombiSysWahl) - getM3_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property S1() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' S1 interpolation. KLRA_ATM holds the largest magnitude of every table, −0.85 at 1500
            ' mm, which this returns unchanged when the spacing is exactly 1500.
            Return getS1_1500mm(mKombiSysWahl) - (getS1_1500mm(mKombiSysWahl) - getS1_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property S2() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' S2 interpolation. Only the combination with value 0 departs from the fixed 0.05 gap,
            ' using −0.47 at 1900 mm.
            Return getS2_1500mm(mKombiSysWahl) - (getS2_1500mm(mKombiSysWahl) - getS2_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    Public ReadOnly Property S3() As Double
        Get
            Dim mKombiSysWahl = kombiSysWahl
            ' S3 interpolation. A combination outside the table gives 0 at 1500 and −0.05 at 1900
            ' through Case Else, so it still yields a non-zero result away from 1500.
            Return getS3_1500mm(mKombiSysWahl) - (getS3_1500mm(mKombiSysWahl) - getS3_1900mm(mKombiSysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    ''' <summary>
    ''' Default property, so an instance can be indexed directly with a BereichKombiniert. Any area
    ''' without a Case returns 0, because mCpWert keeps its default. Each call runs the full lookup
    ''' and interpolation again.
    ''' </summary>
    Default Public ReadOnly Property cp_Wert(ByVal p_Bereich As BereichKombiniert) As Double
        Get
            Dim mCpWert As Double

            Select Case p_Bereich
                Case BereichKombiniert.N2
                    mCpWert = N2
                Case BereichKombiniert.N1
                    mCpWert = N1
                Case BereichKombiniert.M1
                    mCpWert = M1
                Case BereichKombiniert.S3
                    mCpWert = S3
                Case BereichKombiniert.N3
                    mCpWert = N3
                Case BereichKombiniert.M2
                    mCpWert = M2
                Case BereichKombiniert.S2
                    mCpWert = S2
                Case BereichKombiniert.M3
                    mCpWert = M3
                Case BereichKombiniert.S1
                    mCpWert = S1
            End Select

            Return mCpWert

        End Get
    End Property

#End Region

#Region "Methode"

    ''' <summary>
    ''' Unlike the other tables, N1 is multiplied by getFaktorFuerBlockN1 of the inclination. With
    ''' no Case Else, an unlisted combination returns 0 through the default of mN1_1500mm. GRRA_ATH
    ''' and GRRA_ATM share −0.47.
    ''' </summary>
    Private Function getN1_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mN1_1500mm As Double
        ' Der Wert ist in Abhängigkeit zur Neigung verlinkt

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mN1_1500mm = -0.47 * getFaktorFuerBlockN1(m_Modulneigung_Grad)

            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mN1_1500mm = -0.45 * getFaktorFuerBlockN1(m_Modulneigung_Grad)

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mN1_1500mm = -0.39 * getFaktorFuerBlockN1(m_Modulneigung_Grad)

            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mN1_1500mm = -0.47 * getFaktorFuerBlockN1(m_Modulneigung_Grad)

            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mN1_1500mm = -0.37 * getFaktorFuerBlockN1(m_Modulneigung_Grad)

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mN1_1500mm = -0.52 * getFaktorFuerBlockN1(m_Modulneigung_Grad)

        End Select

        Return mN1_1500mm

    End Function

    ''' <summary>
    ''' Case 0 matches the enum member whose underlying value is 0, not a named member. That member
    ''' gets a fixed −0.46 scaled by the inclination factor. Every other combination gets its 1500
    ''' mm value minus getDifferenzenReihenEinteilung, so an unlisted one ends at 0 − 0.05 = −0.05.
    ''' </summary>
    Private Function getN1_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mN1_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mN1_1900mm = -0.46 * getFaktorFuerBlockN1(m_Modulneigung_Grad)

            Case Else
                mN1_1900mm = getN1_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select

        Return mN1_1900mm
    End Function

    ''' <summary>
    ''' Fixed coefficients per combination, independent of inclination. GRRA_ATH and GRRA_ATM share
    ''' −0.56, KLRA_ATM and KLRA_ATT share −0.52, and Case Else gives 0.
    ''' </summary>
    Private Function getN2_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mN2_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mN2_1500mm = -0.56
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mN2_1500mm = -0.56
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mN2_1500mm = -0.49
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mN2_1500mm = -0.49
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mN2_1500mm = -0.52
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mN2_1500mm = -0.52
            Case Else
                mN2_1500mm = 0

        End Select

        Return mN2_1500mm
    End Function

    ''' <summary>
    ''' The combination with value 0 uses the fixed −0.55. Every other one is shifted 0.05 below its
    ''' 1500 mm entry, for example GRRA_ATH gives −0.56 − 0.05 = −0.61.
    ''' </summary>
    Private Function getN2_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mN2_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mN2_1900mm = -0.55

            Case Else
                mN2_1900mm = getN2_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select

        Return mN2_1900mm
    End Function

    ''' <summary>
    ''' N3 entries lie between −0.35 and −0.46, and every GRRA entry is more negative than the KLRA
    ''' entry with the same suffix.
    ''' </summary>
    Private Function getN3_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mN3_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mN3_1500mm = -0.46
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mN3_1500mm = -0.46
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mN3_1500mm = -0.4
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mN3_1500mm = -0.37
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mN3_1500mm = -0.37
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mN3_1500mm = -0.35
            Case Else
                mN3_1500mm = 0
        End Select

        Return mN3_1500mm
    End Function

    ''' <summary>
    ''' Fixed −0.43 for the combination with value 0; otherwise the 1500 mm entry less 0.05.
    ''' </summary>
    Private Function getN3_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mN3_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mN3_1900mm = -0.43

            Case Else
                mN3_1900mm = getN3_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select

        Return mN3_1900mm

    End Function

    ''' <summary>
    ''' M1 is −0.32 for four combinations; GRRA_ATM has −0.30 and KLRA_ATT −0.26.
    ''' </summary>
    Private Function getM1_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mM1_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mM1_1500mm = -0.32
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mM1_1500mm = -0.3
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mM1_1500mm = -0.32
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mM1_1500mm = -0.32
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mM1_1500mm = -0.32
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mM1_1500mm = -0.26
            Case Else
                mM1_1500mm = 0
        End Select

        Return mM1_1500mm
    End Function

    ''' <summary>
    ''' Fixed −0.28 for the combination with value 0; otherwise the entry less 0.05, for example
    ''' KLRA_ATT gives −0.26 − 0.05 = −0.31.
    ''' </summary>
    Private Function getM1_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mM1_1900mm As Double


        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mM1_1900mm = -0.28

            Case Else
                mM1_1900mm = getM1_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()
        End Select

        Return mM1_1900mm
    End Function

    ''' <summary>
    ''' GRRA and KLRA share M2 values for ATH (−0.37) and ATM (−0.35) but differ for ATT (−0.31
    ''' against −0.34).
    ''' </summary>
    Private Function getM2_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mM2_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mM2_1500mm = -0.37

            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mM2_1500mm = -0.35

            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mM2_1500mm = -0.31


            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mM2_1500mm = -0.37

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mM2_1500mm = -0.35

            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mM2_1500mm = -0.34

            Case Else
                mM2_1500mm = 0
        End Select

        Return mM2_1500mm
    End Function

    ''' <summary>
    ''' Fixed −0.31 for the combination with value 0; otherwise the 1500 mm entry less 0.05.
    ''' </summary>
    Private Function getM2_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mM2_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mM2_1900mm = -0.31

            Case Else
                mM2_1900mm = getM2_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select


        Return mM2_1900mm
    End Function

    ''' <summary>
    ''' KLRA_ATM (−0.29) and KLRA_ATH (−0.28) are the only M3 entries that differ from −0.26.
    ''' </summary>
    Private Function getM3_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mM3_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mM3_1500mm = -0.29

            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mM3_1500mm = -0.26

            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mM3_1500mm = -0.26

            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mM3_1500mm = -0.26

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mM3_1500mm = -0.28

            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mM3_1500mm = -0.26
            Case Else
                mM3_1500mm = 0

        End Select

        Return mM3_1500mm
    End Function

    ''' <summary>
    ''' Fixed −0.25 for the combination with value 0; otherwise the 1500 mm entry less 0.05.
    ''' </summary>
    Private Function getM3_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mM3_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mM3_1900mm = -0.25

            Case Else
                mM3_1900mm = getM3_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select

        Return mM3_1900mm
    End Function

    ''' <summary>
    ''' S1 spreads widest between combinations, from −0.43 for GRRA_ATT to −0.85 for KLRA_ATM.
    ''' </summary>
    Private Function getS1_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mS1_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mS1_1500mm = -0.5

            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mS1_1500mm = -0.5
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mS1_1500mm = -0.43
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mS1_1500mm = -0.44
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mS1_1500mm = -0.85
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mS1_1500mm = -0.63
            Case Else
                mS1_1500mm = 0

        End Select

        Return mS1_1500mm
    End Function

    ''' <summary>
    ''' Fixed −0.64 for the combination with value 0; otherwise the entry less 0.05, for example
    ''' KLRA_ATT gives −0.63 − 0.05 = −0.68.
    ''' </summary>
    Private Function getS1_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mS1_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mS1_1900mm = -0.64

            Case Else
                mS1_1900mm = getS1_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select

        Return mS1_1900mm
    End Function

    ''' <summary>
    ''' S2 entries run from −0.44 for KLRA_ATT to −0.55 for GRRA_ATH and GRRA_ATM; unlisted
    ''' combinations give 0.
    ''' </summary>
    Private Function getS2_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mS2_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mS2_1500mm = -0.55

            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mS2_1500mm = -0.55

            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mS2_1500mm = -0.5

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mS2_1500mm = -0.51

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mS2_1500mm = -0.52

            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mS2_1500mm = -0.44

            Case Else
                mS2_1500mm = 0
        End Select

        Return mS2_1500mm
    End Function

    ''' <summary>
    ''' Fixed −0.47 for the combination with value 0; otherwise the 1500 mm entry less 0.05.
    ''' </summary>
    Private Function getS2_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double


        Dim mS2_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mS2_1900mm = -0.47

            Case Else
                mS2_1900mm = getS2_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select

        Return mS2_1900mm
    End Function

    ''' <summary>
    ''' GRRA_ATH and GRRA_ATM share −0.43, and KLRA_ATH and KLRA_ATM share −0.35.
    ''' </summary>
    Private Function getS3_1500mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mS3_1500mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                mS3_1500mm = -0.43

            Case KombinationSystemWahlRandAttika.GRRA_ATM
                mS3_1500mm = -0.43

            Case KombinationSystemWahlRandAttika.GRRA_ATT
                mS3_1500mm = -0.39

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mS3_1500mm = -0.35

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mS3_1500mm = -0.35

            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mS3_1500mm = -0.32

            Case Else
                mS3_1500mm = 0

        End Select

        Return mS3_1500mm
    End Function

    ''' <summary>
    ''' Fixed −0.32 for the combination with value 0; otherwise the entry less 0.05, for example
    ''' GRRA_ATT gives −0.39 − 0.05 = −0.44.
    ''' </summary>
    Private Function getS3_1900mm(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double


        Dim mS3_1900mm As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case 0
                mS3_1900mm = -0.32

            Case Else
                mS3_1900mm = getS3_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilung()

        End Select

        Return mS3_1900mm
    End Function

    ''' <summary>
    ''' Subtracts the GRRA entry from the KLRA entry with the same suffix, reading the N3 1500 mm
    ''' table. KLRA_ATM gives −0.37 − (−0.46) = 0.09 and KLRA_ATT gives −0.35 − (−0.40) = 0.05.
    ''' KLRA_ATH is fixed at 0.02, and every other combination gives 0.
    ''' </summary>
    Private Function getDifferenzenN1(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzN1 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzN1 = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)

            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzN1 = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzN1 = 0.02

            Case Else
                mDifferenzN1 = 0

        End Select

        Return mDifferenzN1
    End Function

    ''' <summary>
    ''' Reads the N3 table as well, so KLRA_ATM and KLRA_ATT return the same 0.09 and 0.05 as the N1
    ''' variant. KLRA_ATH is fixed at 0.03 instead.
    ''' </summary>
    Private Function getDifferenzenN2(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzN2 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzN2 = 0.03
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzN2 = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzN2 = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                mDifferenzN2 = 0


        End Select

        Return mDifferenzN2
    End Function

    ''' <summary>
    ''' KLRA_ATT gives −0.35 − (−0.40) = 0.05 and KLRA_ATM gives 0.09. KLRA_ATH is fixed at 0.06,
    ''' and all others give 0.
    ''' </summary>
    Private Function getDifferenzenN3(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzN3 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzN3 = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzN3 = 0.06
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzN3 = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case Else
                mDifferenzN3 = 0

        End Select

        Return mDifferenzN3
    End Function

    ''' <summary>
    ''' Results can be negative: KLRA_ATM gives −0.32 − (−0.30) = −0.02, while KLRA_ATT gives −0.26
    ''' − (−0.32) = 0.06. KLRA_ATH is fixed at 0.03.
    ''' </summary>
    Private Function getDifferenzenM1(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzM1 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzM1 = getM1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getM1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzM1 = getM1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzM1 = 0.03
            Case Else
                mDifferenzM1 = 0

        End Select

        Return mDifferenzM1
    End Function

    ''' <summary>
    ''' KLRA_ATM gives −0.35 − (−0.35) = 0 and KLRA_ATT gives −0.34 − (−0.31) = −0.03. KLRA_ATH is
    ''' fixed at 0.01.
    ''' </summary>
    Private Function getDifferenzenM2(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzM2 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzM2 = 0.01
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzM2 = getM2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getM2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)

            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzM2 = getM2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)

            Case Else
                mDifferenzM2 = 0

        End Select

        Return mDifferenzM2
    End Function

    ''' <summary>
    ''' KLRA_ATT gives −0.26 − (−0.26) = 0 and KLRA_ATM gives −0.29 − (−0.26) = −0.03. KLRA_ATH is
    ''' fixed at 0.01.
    ''' </summary>
    Private Function getDifferenzenM3(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzM3 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzM3 = getM3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzM3 = 0.01

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzM3 = getM3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getM3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)

            Case Else
                mDifferenzM3 = 0

        End Select

        Return mDifferenzM3
    End Function

    ''' <summary>
    ''' KLRA_ATT gives −0.63 − (−0.43) = −0.20 and KLRA_ATM gives −0.85 − (−0.50) = −0.35. KLRA_ATH
    ''' is fixed at −0.01, the only negative constant among these functions.
    ''' </summary>
    Private Function getDifferenzenS1(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzS1 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzS1 = getS1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzS1 = getS1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getS1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzS1 = -0.01
            Case Else
                mDifferenzS1 = 0
        End Select

        Return mDifferenzS1
    End Function

    ''' <summary>
    ''' KLRA_ATT gives −0.44 − (−0.50) = 0.06 and KLRA_ATM gives −0.52 − (−0.55) = 0.03. KLRA_ATH is
    ''' fixed at 0.02.
    ''' </summary>
    Private Function getDifferenzenS2(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzS2 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzS2 = getS2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzS2 = getS2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getS2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzS2 = 0.02

            Case Else
                mDifferenzS2 = 0

        End Select

        Return mDifferenzS2
    End Function

    ''' <summary>
    ''' KLRA_ATT gives −0.32 − (−0.39) = 0.07 and KLRA_ATM gives −0.35 − (−0.43) = 0.08. KLRA_ATH is
    ''' fixed at 0.04.
    ''' </summary>
    Private Function getDifferenzenS3(ByVal p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim mDifferenzS3 As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                mDifferenzS3 = getS3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)

            Case KombinationSystemWahlRandAttika.KLRA_ATM
                mDifferenzS3 = getS3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getS3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)

            Case KombinationSystemWahlRandAttika.KLRA_ATH
                mDifferenzS3 = 0.04

            Case Else
                mDifferenzS3 = 0
        End Select

        Return mDifferenzS3
    End Function

    ''' <summary>
    ''' Single offset shared by every 1900 mm function for combinations other than value 0. Changing
    ''' it changes all nine slopes at once: 0.05 over the 400 mm span is 0.000125 per millimetre.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilung() As Double
        Return 0.05
    End Function

#End Region

End Class
End Namespace
