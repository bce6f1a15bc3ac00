' Supplies nine cp values, N1 to S3, for one configuration held in the instance. The edge
' distance, edge zone and parapet height select one KombinationSystemWahlRandAttika. Each cp
' getter takes that combination's table value at a row division of 1500 mm and at 1900 mm, then
' interpolates linearly to GewaehlteReihenEinteilung_mm. GRRA_ATH entries are built from the
' KLRA_ATH entries minus a fixed offset, and 1900-mm entries other than KLRA_ATT are built from
' the 1500-mm entries minus a per-area difference. Nothing is cached, so every read recomputes
' from the fields, and the default indexer routes a BereichKombiniert value to the matching
' property.
Imports Obrotor.Ballastberechnung.modEnum

Namespace Mach1.CpWerte
Public Class ReihenWerte


    ''' <summary>
    ''' Read only by the two N1 table functions, which pass it to getFaktorFuerBlockN1. No other cp
    ''' value depends on the tilt angle.
    ''' </summary>
    Private m_Modulneigung_Grad As Int32
    ''' <summary>
    ''' Used only together with m_RandZone_mm, as the two arguments to getSystemWahlRand inside
    ''' kombiSysWahl. Like the tilt and parapet fields, it is written only by the constructor.
    ''' </summary>
    Private m_AbstandZumRand_mm As Double
    ''' <summary>
    ''' Only passed to Kalkulation.getSystemWahlAttika in kombiSysWahl. It affects the result solely
    ''' through which combination is selected.
    ''' </summary>
    Private m_HoeheAttika_mm As Double
    ''' <summary>
    ''' Interpolation input for all nine cp values. 1500 and 1900 are the two anchor points, and
    ''' values outside that range are extrapolated along the same line.
    ''' </summary>
    Private m_GewaehlteReihenEinteilung_mm As Double
    Private m_RandZone_mm As Double

    ''' <summary>
    ''' All inputs are zero. A row division of 0 lies 1500 mm below the first anchor, so the getters
    ''' extrapolate with a factor of (0 - 1500) / 400 = -3.75. For N2 with KLRA_ATT this gives -0.27
    ''' + (-0.01)(-3.75) = -0.2325.
    ''' </summary>
    Public Sub New()
        Me.New(0, 0.0, 0.0, 0.0, 0.0)
    End Sub

    ''' <summary>
    ''' The parameter order is tilt, edge distance, parapet height, row division, edge zone. Keep it
    ''' in mind at call sites, because the last three are all Double and a swap would not be caught.
    ''' The row division goes through the property setter, which only stores it.
    ''' </summary>
    Public Sub New(ByVal p_Modulneigung_Grad As Int32, ByVal p_AbstandZumRand_mm As Double, p_HoeheAttika_mm As Double, p_GewaehlteReihenEinteilung_mm As Double, p_RandZone_mm As Double)
        m_Modulneigung_Grad = p_Modulneigung_Grad
        m_AbstandZumRand_mm = p_AbstandZumRand_mm
        Me.GewaehlteReihenEinteilung_mm = p_GewaehlteReihenEinteilung_mm
        m_HoeheAttika_mm = p_HoeheAttika_mm
        m_RandZone_mm = p_RandZone_mm
    End Sub

    ''' <summary>
    ''' The only input that can change after construction. Because the cp getters read it on each
    ''' call, a new value is reflected immediately by N1 to S3 and by the indexer.
    ''' </summary>
    Public Property GewaehlteReihenEinteilung_mm As Double
        Get
            Return m_GewaehlteReihenEinteilung_mm
        End Get
        Set(value As Double)
            m_GewaehlteReihenEinteilung_mm = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read from the three constructor fields. The result drives every Select
    ''' Case in this class, and a combination outside the six named ones falls into each Case Else
    ''' branch.
    ''' </summary>
    Private ReadOnly Property kombiSysWahl As KombinationSystemWahlRandAttika
        Get
            Return getKombinationSystemWahlRandAttika(getSystemWahlRand(m_AbstandZumRand_mm, m_RandZone_mm), Kalkulation.getSystemWahlAttika(m_HoeheAttika_mm))
        End Get
    End Property


    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property N1 As Double
        Get
            ' The combination is read once into a local, so both table lookups in the formula use
            ' the same selection without calling kombiSysWahl twice.
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' Linear interpolation: dividing (1500 - x) by -400 gives (x - 1500) / 400. The result
            ' is therefore v1500 + (v1900 - v1500) * (x - 1500) / 400, which equals v1500 at x =
            ' 1500 and v1900 at x = 1900. For N1 the table values include the tilt factor, and
            ' only the 1500-mm value is rounded to three decimals.
            Return getN1_1500mm(l_Kombination) - (getN1_1500mm(l_Kombination) - getN1_1900mm(l_Kombination)) / (-400.0) * (1500.0 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property
    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property N2 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' With KLRA_ATT, v1500 = -0.27 and v1900 = -0.28. At a row division of 1700 this gives
            ' -0.27 + (-0.01)(200 / 400) = -0.275. For the GRRA combinations the two anchors are
            ' equal, so N2 does not vary with the row division.
            Return getN2_1500mm(l_Kombination) - (getN2_1500mm(l_Kombination) - getN2_1900mm(l_Kombination)) / (-400.0) * (1500.0 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property
    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property N3 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' For KLRA_ATM, v1500 = -0.18 and v1900 = -0.18 - 0.05 = -0.23. At 1800 mm this gives
            ' -0.18 + (-0.05)(0.75) = -0.2175. The GRRA combinations have equal anchors.
            Return getN3_1500mm(l_Kombination) - (getN3_1500mm(l_Kombination) - getN3_1900mm(l_Kombination)) / (-400.0) * (1500.0 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property M1 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' Both anchors are equal for every combination: KLRA_ATT has -0.13 at both, and the
            ' others subtract a difference of 0. M1 therefore returns the 1500-mm value whatever
            ' the row division. The integer literals here are widened, so the arithmetic is still
            ' Double.
            Return getM1_1500mm(l_Kombination) - (getM1_1500mm(l_Kombination) - getM1_1900mm(l_Kombination)) / (-400) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property
    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property M2 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' For GRRA_ATM, v1500 = -0.15 and v1900 = -0.15 - 0.02 = -0.17. At 1600 mm this gives
            ' -0.15 + (-0.02)(0.25) = -0.155.
            Return getM2_1500mm(l_Kombination) - (getM2_1500mm(l_Kombination) - getM2_1900mm(l_Kombination)) / (-400.0) * (1500.0 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property M3 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' Every combination drops by 0.02 between the anchors: KLRA_ATT goes from -0.10 to
            ' -0.12, and the rest subtract 0.02. The slope is therefore -0.00005 per mm; at 2300
            ' mm, KLRA_ATM gives -0.12 - 0.04 = -0.16.
            Return getM3_1500mm(l_Kombination) - (getM3_1500mm(l_Kombination) - getM3_1900mm(l_Kombination)) / (-400.0) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property S1 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' As with M1, the anchors coincide for every combination (KLRA_ATT has -0.26 at both,
            ' and the others subtract 0), so S1 is independent of the row division.
            Return getS1_1500mm(l_Kombination) - (getS1_1500mm(l_Kombination) - getS1_1900mm(l_Kombination)) / (-400.0) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property
    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property S2 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' Only KLRA_ATT differs between the anchors, going from -0.25 to -0.24. At 2300 mm it
            ' extrapolates to -0.25 + 0.01 * 2 = -0.23, and every other combination stays
            ' constant.
            Return getS2_1500mm(l_Kombination) - (getS2_1500mm(l_Kombination) - getS2_1900mm(l_Kombination)) / (-400.0) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    ''' <summary>
    ''' cp-Werte in Abhängigkeit des Modulneigungswinkels (an die GewählteReihenEinteilung angepasst)
    ''' </summary>
    Public ReadOnly Property S3 As Double
        Get
            Dim l_Kombination As KombinationSystemWahlRandAttika = kombiSysWahl
            ' Only KLRA_ATT varies, going from -0.17 to -0.16. At 1500 mm the result is exactly
            ' the 1500-mm table value.
            Return getS3_1500mm(l_Kombination) - (getS3_1500mm(l_Kombination) - getS3_1900mm(l_Kombination)) / (-400.0) * (1500.0 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property


    ''' <summary>
    ''' Default indexer, so an instance can be read as obj(area). Each call evaluates the selected
    ''' property afresh.
    ''' </summary>
    Default Public ReadOnly Property cp_Wert(p_Bereich As BereichKombiniert) As Double
        Get
            Select Case p_Bereich
                Case BereichKombiniert.N1
                    Return N1
                Case BereichKombiniert.N2
                    Return N2
                Case BereichKombiniert.N3
                    Return N3
                Case BereichKombiniert.M1
                    Return M1
                Case BereichKombiniert.M2
                    Return M2
                Case BereichKombiniert.M3
                    Return M3
                Case BereichKombiniert.S1
                    Return S1
                Case BereichKombiniert.S2
                    Return S2
                Case BereichKombiniert.S3
                    Return S3
            End Select
            ' Reached for any BereichKombiniert value other than the nine listed, which yields a
            ' cp of 0.0 rather than an error.
            Return 0.0
        End Get
    End Property

    ''' <summary>
    ''' Scales each combination's base coefficient by getFaktorFuerBlockN1 of the tilt angle. This
    ''' is the only table that depends on the tilt, and an unrecognised combination gives 0.0.
    ''' </summary>
    Private Function getN1_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = (-0.22) * getFaktorFuerBlockN1(m_Modulneigung_Grad)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = (-0.29) * getFaktorFuerBlockN1(m_Modulneigung_Grad)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = (-0.2) * getFaktorFuerBlockN1(m_Modulneigung_Grad)
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = (-0.19) * getFaktorFuerBlockN1(m_Modulneigung_Grad)
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = (-0.24) * getFaktorFuerBlockN1(m_Modulneigung_Grad)
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' Subtracting the fixed KLRA_ATH offset of -0.03 gives -0.2 * factor + 0.03. With
                ' a factor of 1 that is -0.17.
                return_value = (-0.2) * getFaktorFuerBlockN1(m_Modulneigung_Grad) - getDifferenzenN1(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                Return_value = 0.0
        End Select
        ' Math.Round with two arguments rounds midpoints to even. The rounded value also feeds
        ' getN1_1900mm for every combination but KLRA_ATT, so those 1900-mm values inherit the
        ' rounding.
        Return System.Math.Round(return_value, 3)
    End Function

    ''' <summary>
    ''' KLRA_ATT has its own unrounded coefficient, -0.26 times the tilt factor. Every other
    ''' combination starts from the rounded 1500-mm value.
    ''' </summary>
    Private Function getN1_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                Return_value = (-0.26) * getFaktorFuerBlockN1(m_Modulneigung_Grad)
            Case Else
                ' KLRA_ATM and KLRA_ATH subtract 0.04, for example -0.29 * factor - 0.04. The GRRA
                ' combinations and unknown ones subtract 0, so their 1900-mm value equals the
                ' 1500-mm one.
                return_value = getN1_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungN1(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function


    ''' <summary>
    ''' Fixed coefficients independent of tilt. An unrecognised combination gives 0.0.
    ''' </summary>
    Private Function getN2_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.27
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.28
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.27
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.22
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.24
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is -0.04, so the GRRA_ATH value is -0.27 + 0.04 = -0.23.
                return_value = -0.27 - getDifferenzenN2(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getN2_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                Return_value = -0.28
            Case Else
                ' KLRA_ATM and KLRA_ATH subtract 0.01, giving -0.29 and -0.28. The GRRA
                ' combinations subtract 0 and keep their 1500-mm value.
                return_value = getN2_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungN2(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function

    Private Function getN3_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.18
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.18
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.18
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.19
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.22
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is 0.04, giving -0.18 - 0.04 = -0.22 for GRRA_ATH.
                return_value = -0.18 - getDifferenzenN3(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getN3_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.23
            Case Else
                ' KLRA_ATM and KLRA_ATH subtract 0.05, so all three KLRA combinations reach -0.23
                ' at 1900 mm. The GRRA combinations stay unchanged.
                return_value = getN3_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungN3(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function

    Private Function getM1_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.13
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.13
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.14
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.16
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.17
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is 0.04, giving -0.14 - 0.04 = -0.18.
                return_value = -0.14 - getDifferenzenM1(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getM1_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.13
            Case Else
                ' The difference function returns 0 for every combination reaching this branch, so
                ' the result is always the 1500-mm value.
                return_value = getM1_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungM1(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function

    Private Function getM2_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.14
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.15
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.16
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.14
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.15
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is 0, so GRRA_ATH equals KLRA_ATH at -0.16.
                return_value = -0.16 - getDifferenzenM2(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getM2_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.16
            Case Else
                ' The difference is 0.02 for every combination reaching here, including
                ' unrecognised ones. For example, GRRA_ATT becomes -0.16, and an unknown
                ' combination becomes 0 - 0.02 = -0.02 although its 1500-mm value is 0.
                return_value = getM2_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungM2(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function


    Private Function getM3_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.1
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.12
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.13
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.11
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.11
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is 0.01, giving -0.13 - 0.01 = -0.14.
                return_value = -0.13 - getDifferenzenM3(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getM3_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.12
            Case Else
                ' Subtracts 0.02 for all combinations here, for example KLRA_ATH goes from -0.13
                ' to -0.15. An unknown combination becomes -0.02.
                return_value = getM3_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungM3(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function

    Private Function getS1_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.26
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.4
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.21
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.18
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.25
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is -0.08, so GRRA_ATH becomes -0.21 + 0.08 = -0.13.
                return_value = -0.21 - getDifferenzenS1(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getS1_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double

        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.26
            Case Else
                ' The difference is 0 for every combination reaching this branch, so each keeps
                ' its 1500-mm value.
                return_value = getS1_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungS1(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function


    Private Function getS2_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double

        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.25
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.27
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.26
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.23
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.29
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is 0.02, giving -0.26 - 0.02 = -0.28.
                return_value = -0.26 - getDifferenzenS2(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getS2_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.24
            Case Else
                ' The difference is 0 here, so only the KLRA_ATT branch above gives a 1900-mm
                ' value distinct from 1500 mm.
                Return_value = getS2_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungS2(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function

    Private Function getS3_1500mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.17
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = -0.18
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.18
            Case KombinationSystemWahlRandAttika.GRRA_ATT
                return_value = -0.19
            Case KombinationSystemWahlRandAttika.GRRA_ATM
                return_value = -0.21
            Case KombinationSystemWahlRandAttika.GRRA_ATH
                ' The KLRA_ATH offset is 0.03, giving -0.18 - 0.03 = -0.21.
                return_value = -0.18 - getDifferenzenS3(KombinationSystemWahlRandAttika.KLRA_ATH)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    Private Function getS3_1900mm(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = -0.16
            Case Else
                ' The difference is 0 for every combination but KLRA_ATT, so those values stay as
                ' at 1500 mm.
                return_value = getS3_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungS3(p_KombinationSystemWahlRandAttika)
        End Select
        Return return_value
    End Function


    ''' <summary>
    ''' Offsets between a KLRA and a GRRA combination at 1500 mm. In the shown code the cp values
    ''' use only the KLRA_ATH entry, via the GRRA_ATH branch of getN1_1500mm. None of the 1500-mm
    ''' lookups here call back into a difference function, so there is no recursion.
    ''' </summary>
    Private Function getDifferenzenN1(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.03
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' Only the KLRA_ATH entry (-0.04) feeds a cp value, through the GRRA_ATH branch of
    ''' getN2_1500mm. An unrecognised combination gives 0.
    ''' </summary>
    Private Function getDifferenzenN2(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.04
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' Differences of the N3 1500-mm table: KLRA_ATM gives -0.18 - (-0.22) = 0.04 and KLRA_ATT
    ''' gives -0.18 - (-0.19) = 0.01. The fixed KLRA_ATH entry, 0.04, is the one getN3_1500mm
    ''' subtracts.
    ''' </summary>
    Private Function getDifferenzenN3(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.04
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATM gives -0.13 - (-0.17) = 0.04 and KLRA_ATT gives -0.13 - (-0.16) = 0.03. The fixed
    ''' KLRA_ATH 0.04 is used by getM1_1500mm.
    ''' </summary>
    Private Function getDifferenzenM1(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getM1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getM1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.04
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getM1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT and KLRA_ATM both work out to 0 (-0.14 - (-0.14) and -0.15 - (-0.15)), and KLRA_ATH
    ''' is also 0.
    ''' </summary>
    Private Function getDifferenzenM2(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getM2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getM2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getM2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.0
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT gives -0.10 - (-0.11) = 0.01 and KLRA_ATM gives -0.12 - (-0.11) = -0.01. The fixed
    ''' KLRA_ATH entry is 0.01.
    ''' </summary>
    Private Function getDifferenzenM3(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getM3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getM3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getM3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.01
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT gives -0.26 - (-0.18) = -0.08 and KLRA_ATM gives -0.40 - (-0.25) = -0.15. The fixed
    ''' KLRA_ATH entry is -0.08.
    ''' </summary>
    Private Function getDifferenzenS1(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getS1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getS1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getS1_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = -0.08
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT gives -0.25 - (-0.23) = -0.02 and KLRA_ATM gives -0.27 - (-0.29) = 0.02. KLRA_ATH
    ''' is listed first with its fixed 0.02; case order does not matter because the cases are
    ''' distinct.
    ''' </summary>
    Private Function getDifferenzenS2(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.02
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getS2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getS2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getS2_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case Else
                Return_value = 0.0
        End Select

        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT gives -0.17 - (-0.19) = 0.02 and KLRA_ATM gives -0.18 - (-0.21) = 0.03. The fixed
    ''' KLRA_ATH entry is 0.03.
    ''' </summary>
    Private Function getDifferenzenS3(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.03
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getS3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = getS3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATM) - getS3_1500mm(KombinationSystemWahlRandAttika.GRRA_ATM)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function


    ''' <summary>
    ''' Amount getN1_1900mm subtracts from the 1500-mm value. The GRRA combinations and unknown ones
    ''' fall to 0, which keeps their N1 flat across the row division.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungN1(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                ' getN1_1900mm(GRRA_ATT) resolves through this function's Case Else, which returns
                ' 0, so the nested call does not loop back here.
                return_value = getN1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN1_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = 0.04
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.04
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' The KLRA_ATT entry evaluates to -0.27 - (-0.22) = -0.05. The KLRA_ATM and KLRA_ATH entries,
    ''' 0.01 each, are subtracted by getN2_1900mm.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungN2(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getN2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN2_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = 0.01
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.01
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT works out to -0.18 - (-0.19) = 0.01, since N3 at 1900 mm for GRRA_ATT equals its
    ''' 1500-mm value. KLRA_ATM and KLRA_ATH use 0.05.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungN3(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getN3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case KombinationSystemWahlRandAttika.KLRA_ATM
                return_value = 0.05
            Case KombinationSystemWahlRandAttika.KLRA_ATH
                return_value = 0.05
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT evaluates to -0.13 - (-0.16) = 0.03. Everything else is 0.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungM1(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getM1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM1_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' Here Case Else returns 0.02, not 0, so the GRRA combinations, KLRA_ATM, KLRA_ATH and
    ''' unrecognised values are all lowered. KLRA_ATT gives -0.14 - (-0.16) = 0.02, where the nested
    ''' GRRA_ATT lookup itself uses the Case Else.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungM2(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getM2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM2_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.02
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' Same pattern as M2. KLRA_ATT gives -0.10 - (-0.13) = 0.03, because GRRA_ATT at 1900 mm is
    ''' -0.11 - 0.02.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungM3(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getM3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getM3_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.02
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT gives -0.26 - (-0.18) = -0.08. All other combinations get 0.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungS1(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getS1_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS1_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT gives -0.25 - (-0.23) = -0.02. All other combinations get 0.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungS2(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getS2_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS2_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

    ''' <summary>
    ''' KLRA_ATT gives -0.17 - (-0.19) = 0.02. All other combinations get 0, so their S3 does not
    ''' vary with the row division.
    ''' </summary>
    Private Function getDifferenzenReihenEinteilungS3(p_KombinationSystemWahlRandAttika As KombinationSystemWahlRandAttika) As Double
        Dim return_value As Double
        Select Case p_KombinationSystemWahlRandAttika
            Case KombinationSystemWahlRandAttika.KLRA_ATT
                return_value = getS3_1500mm(KombinationSystemWahlRandAttika.KLRA_ATT) - getS3_1900mm(KombinationSystemWahlRandAttika.GRRA_ATT)
            Case Else
                Return_value = 0.0
        End Select
        Return return_value
    End Function

End Class
End Namespace
