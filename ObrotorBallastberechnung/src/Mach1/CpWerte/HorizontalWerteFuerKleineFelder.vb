Namespace Mach1.CpWerte
''' <summary>
''' Each coefficient (N1 to N3, M1 to M3, S1 to S3) comes from two lookup tables, one for 1500 mm
''' and one for 1900 mm row spacing, both keyed by the edge/parapet combination. The public
''' properties blend the two tables by the chosen row spacing. Only the row spacing can change after
''' construction; edge distance, parapet height and edge zone keep the values given to the
''' constructor.
''' </summary>
Public Class HorizontalWerteFuerKleineFelder

    Private m_Modulneigung_Grad As Integer
    ''' <summary>
    ''' Edge distance in mm. Together with the edge zone it is passed to modEnum.getSystemWahlRand
    ''' to pick the table combination. It is fixed after construction, because no setter writes it.
    ''' </summary>
    Private m_AbstandZumRand_mm As Double
    ''' <summary>
    ''' Parapet height in mm, passed to Kalkulation.getSystemWahlAttika when the combination is
    ''' chosen. Like the edge distance, it only affects which table entry is used, never the
    ''' interpolation weight.
    ''' </summary>
    Private m_HoeheAttika_mm As Double
    ''' <summary>
    ''' Row spacing in mm. It is the only input of the blend between the 1500 mm and 1900 mm tables
    ''' and the only field with a public setter.
    ''' </summary>
    Private m_GewaehlteReihenEinteilung_mm As Double
    ''' <summary>
    ''' Edge zone in mm, handed to modEnum.getSystemWahlRand together with the edge distance. It has
    ''' no setter, so the combination it helps choose stays fixed for the object's lifetime.
    ''' </summary>
    Private m_RandZone_mm As Double

    ''' <summary>
    ''' All inputs become zero here. With a row spacing of 0 the coefficients are extrapolated far
    ''' outside the 1500 to 1900 mm range; N1 for KLRA_ATT would give -0.2675. Set
    ''' GewaehlteReihenEinteilung_mm before reading any value.
    ''' </summary>
    Public Sub New()
        ' Edge distance, edge zone and parapet height have no setters. An object built here
        ' therefore keeps, for its whole life, whatever combination the two selection helpers
        ' return for zero inputs. Only the row spacing can be corrected afterwards.
        Me.New(0, 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Values are stored as given, without any check. Row spacing is in mm, the same unit the
    ''' constants 1500 and 1900 in the interpolation assume.
    ''' </summary>
    Public Sub New(ByVal p_Modulneigung_Grad As Integer, ByVal p_AbstandZumRand_mm As Double, ByVal p_HoeheAttika_mm As Double, ByVal p_GewaehlteReihenEinteilung_mm As Double, ByVal p_RandZone_mm As Double)
        ' Plain assignments. Nothing is derived or cached here, so the combination and every
        ' coefficient are recomputed from these fields on each property read.
        m_Modulneigung_Grad = p_Modulneigung_Grad
        m_AbstandZumRand_mm = p_AbstandZumRand_mm
        m_HoeheAttika_mm = p_HoeheAttika_mm
        m_GewaehlteReihenEinteilung_mm = p_GewaehlteReihenEinteilung_mm
        m_RandZone_mm = p_RandZone_mm
    End Sub

    '1500mm---------------------------------------------------------------------------------------------------------------

    Public ReadOnly Property N1_1500mm() As Double
        Get
            Dim wert As Double = 0
            wert = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT)
            wert = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM)
            wert = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
            wert = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
            wert = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
            ' Only this last call determines the returned value: the raw 1500 mm N1 entry for the
            ' current combination, with no blending. The result therefore does not depend on row
            ' spacing; when the combination is KLRA_ATM it is -0.47 whatever spacing is set.
            wert = getN1_1500mm(kombiSysWahl)
            Return wert
        End Get
    End Property

    ''' <summary>
    ''' Every coefficient property reads this value on each access, so a new spacing takes effect on
    ''' the next read without rebuilding the object. No range check is made here.
    ''' </summary>
    Public Property GewaehlteReihenEinteilung_mm() As Double
        Get
            ' Returned unchanged. The coefficient getters read this property rather than the
            ' field, so both paths see the same value.
            Return m_GewaehlteReihenEinteilung_mm
        End Get
        Set(ByVal value As Double)
            ' Any Double is stored, including 0, negative numbers or NaN. A NaN here makes every
            ' interpolated coefficient NaN, S2 included, because a zero difference times NaN is
            ' still NaN.
            m_GewaehlteReihenEinteilung_mm = value
        End Set
    End Property

    'Abstraktion---------------------------------------------------------------------------------------------------------------

    Private ReadOnly Property kombiSysWahl() As modEnum.KombinationSystemWahlRandAttika
        Get
            ' Evaluated anew on every access from edge distance, edge zone and parapet height; row
            ' spacing plays no part in picking the combination. If the result is a combination
            ' none of the tables lists, every lookup yields 0 and so does the interpolated
            ' coefficient.
            Return modEnum.getKombinationSystemWahlRandAttika(modEnum.getSystemWahlRand(m_AbstandZumRand_mm, m_RandZone_mm), Kalkulation.getSystemWahlAttika(m_HoeheAttika_mm))
        End Get
    End Property

    '#### Dimension 2 Normalkraefte ####################################################################
    '"47.11_Cp-Werte_2-1bis2-3"

    '--------------------------------------------------------------------------------------------------------------
    'N1
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property N1() As Double
        Get
            ' Read once so that the 1500 mm and 1900 mm lookups below use the same combination.
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' Linear interpolation between the 1500 mm and 1900 mm tables: exactly the 1500 mm
            ' value at 1500 mm and exactly the 1900 mm value at 1900 mm. Outside that range the
            ' line is extrapolated, not clamped. Example for KLRA_ATT at 1700 mm: -0.53 - (-0.53 -
            ' -0.6) / -400 * -200 = -0.53 - 0.035 = -0.565. The "/" operator divides in floating
            ' point, so the Integer constant -400 does not truncate the result.
            Return getN1_1500mm(kombi) - (getN1_1500mm(kombi) - getN1_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '--------------------------------------------------------------------------------------------------------------
    'N2
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property N2() As Double
        Get
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' Same blend as N1. For GRRA_ATH, -0.33 and -0.44 give -0.385 at 1700 mm.
            Return getN2_1500mm(kombi) - (getN2_1500mm(kombi) - getN2_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '--------------------------------------------------------------------------------------------------------------
    'N3
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property N3() As Double
        Get
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' Same blend as N1. For KLRA_ATH, -0.15 at 1500 mm and -0.16 at 1900 mm give -0.155 at
            ' 1700 mm.
            Return getN3_1500mm(kombi) - (getN3_1500mm(kombi) - getN3_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '#### Dimension 3 Momente ####################################################################
    '"47.10_Cp-Werte_3-1bis3-3"

    '--------------------------------------------------------------------------------------------------------------
    'M1
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property M1() As Double
        Get
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' Same blend as N1. For GRRA_ATT, -0.45 at 1500 mm and -0.62 at 1900 mm give -0.5775
            ' at 1800 mm.
            Return getM1_1500mm(kombi) - (getM1_1500mm(kombi) - getM1_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '--------------------------------------------------------------------------------------------------------------
    'M2
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property M2() As Double
        Get
            ' Rewritten, each blend is a + (b - a) * t, with a the 1500 mm value, b the 1900 mm
            ' value and t = (spacing - 1500) / 400. So t is 0 at 1500 mm, 0.5 at 1700 mm, 1 at
            ' 1900 mm, 1.5 at 2100 mm and -3.75 at 0 mm.
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' Same blend as N1. For KLRA_ATT, -0.34 at 1500 mm and -0.48 at 1900 mm give -0.41 at
            ' 1700 mm. For GRRA_ATH, -0.42 and -0.59 give -0.42 - 0.0425 = -0.4625 at 1600 mm.
            Return getM2_1500mm(kombi) - (getM2_1500mm(kombi) - getM2_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '--------------------------------------------------------------------------------------------------------------
    'M3
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property M3() As Double
        Get
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' Below 1500 mm the line is extrapolated toward smaller magnitudes. For KLRA_ATH,
            ' -0.36 and -0.48 at 1300 mm give -0.36 - (0.12 / -400 * 200) = -0.36 + 0.06 = -0.30.
            Return getM3_1500mm(kombi) - (getM3_1500mm(kombi) - getM3_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '#### Dimension 3 Schubkraefte ####################################################################
    '"47.12_Cp-Werte_4-1bis4-3"

    '--------------------------------------------------------------------------------------------------------------
    'S1
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property S1() As Double
        Get
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' Beyond the table range the result moves past both table values. S1 for GRRA_ATT at
            ' 2100 mm: -0.38 - (0.11) / -400 * -600 = -0.38 - 0.165 = -0.545.
            Return getS1_1500mm(kombi) - (getS1_1500mm(kombi) - getS1_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '--------------------------------------------------------------------------------------------------------------
    'S2
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property S2() As Double
        Get
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' The S2 tables hold identical values at 1500 mm and 1900 mm for every combination.
            ' The difference term is therefore zero, and S2 does not vary with row spacing, even
            ' when extrapolated.
            Return getS2_1500mm(kombi) - (getS2_1500mm(kombi) - getS2_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '--------------------------------------------------------------------------------------------------------------
    'S3
    '--------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property S3() As Double
        Get
            Dim kombi As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
            ' At exactly 1900 mm the formula returns the 1900 mm entry. For GRRA_ATH, -0.4 - (0.04
            ' / -400 * -400) = -0.44; at 1750 mm the same pair gives -0.4 - 0.025 = -0.425.
            Return getS3_1500mm(kombi) - (getS3_1500mm(kombi) - getS3_1900mm(kombi)) / (1500 - 1900) * (1500 - GewaehlteReihenEinteilung_mm)
        End Get
    End Property

    '_Property-------------------------------------------------------------------------------------

    Default Public ReadOnly Property cp_Wert(ByVal p_Bereich As BereichKombiniert) As Double
        Get
            ' Declared Default, so callers can index the object directly, for example
            ' obj(BereichKombiniert.M1). That lands here, and each branch reads one coefficient
            ' property.
            Dim wert As Double = 0
            ' Only the requested coefficient is computed. A BereichKombiniert value not listed
            ' here returns 0 instead of raising an error.
            Select Case p_Bereich
                Case BereichKombiniert.N1
                    wert = N1
                Case BereichKombiniert.N2
                    wert = N2
                Case BereichKombiniert.N3
                    wert = N3
                Case BereichKombiniert.M1
                    wert = M1
                Case BereichKombiniert.M2
                    wert = M2
                Case BereichKombiniert.M3
                    wert = M3
                Case BereichKombiniert.S1
                    wert = S1
                Case BereichKombiniert.S2
                    wert = S2
                Case BereichKombiniert.S3
                    wert = S3
            End Select
            ' Nothing is cached. Two reads of the same region return different values if
            ' GewaehlteReihenEinteilung_mm was changed between them, since each read redoes the
            ' combination lookup and the blend.
            Return wert
        End Get
    End Property


    '_OwnFunction_------------------------------------------------------------------------------------
    '#1500MM#############################################################################################################

    '#Normalkraefte

    Private Function getN1_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        ' Coefficients at 1500 mm row spacing, all negative. A combination not listed falls
        ' through with the initial 0.
        Dim wert As Double = 0
        Select Case p_KombinationSystemWahlRandAttika
            ' KLRA_ATT and GRRA_ATT share -0.53 here and -0.6 at 1900 mm, so their N1 is identical
            ' at any row spacing.
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.53
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.47
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.35
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.53
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.67
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.4
        End Select
        ' Each entry here is 0.05 to 0.09 less negative than its 1900 mm counterpart, so N1 grows
        ' in magnitude as the row spacing rises.
        Return wert
    End Function

    '#1900MM#################################################################################################

    '#Normalkraefte

    Private Function getN1_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        ' Counterpart of getN1_1500mm at 1900 mm. Both tables of a pair must list the same six
        ' combinations; otherwise the interpolation mixes a table value with the default 0.
        Dim wert As Double = 0

        ' GRRA_ATM has the largest magnitude at both spacings, -0.67 and -0.76. At 1700 mm its N1
        ' is -0.67 - 0.045 = -0.715.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.6
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.53
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.4
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.6
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.76
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.45
        End Select

        ' A mismatch would look like this: a combination with -0.4 here but missing from
        ' getN1_1500mm would give N1 = 0 at 1500 mm and 0 - (0.4 / -400 * -200) = -0.2 at 1700 mm.
        Return wert
    End Function

    '#1500MM#################################################################################################

    '#Normalkraefte

    Private Function getN2_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0

        ' The case order differs between tables and has no effect. Each combination appears
        ' exactly once, so only the value matters when editing.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.27
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.29
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.27
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.31
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                ' KLRA_ATT has the smallest magnitude in this table. With its 1900 mm value of
                ' -0.29 it gives -0.22 - 0.035 = -0.255 at 1700 mm.
                wert = -0.22
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.33
        End Select

        ' Every N2 entry here is 0.07 to 0.11 less negative than the matching 1900 mm entry.
        Return wert
    End Function

    '#1900MM#################################################################################################

    '#Normalkraefte

    Private Function getN2_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0

        ' Unlike N1, KLRA_ATT and GRRA_ATT differ for N2 at both spacings: -0.22 against -0.27,
        ' and -0.29 against -0.36.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.29
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.36
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.38
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.36
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.41
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.44
        End Select

        ' The steepest N2 slope belongs to GRRA_ATH, 0.11 over 400 mm, which is 0.0275 per 100 mm
        ' of row spacing.
        Return wert
    End Function

    '#1500MM#################################################################################################

    '#Normalkraefte

    Private Function getN3_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0
        ' The three GRRA combinations share -0.23 here and -0.24 at 1900 mm, so their N3 agrees at
        ' every row spacing.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.23
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.23
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.16
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.21
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.15
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.23
        End Select
        ' For every combination the 1900 mm value is exactly 0.01 more negative. N3 therefore
        ' changes by -0.0025 per 100 mm of spacing whatever the combination.
        Return wert
    End Function

    '#1900MM#################################################################################################

    '#Normalkraefte

    Private Function getN3_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0

        ' The case order differs from getN3_1500mm. The two tables are paired by combination name,
        ' not by position.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.22
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.17
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.16
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.24
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.24
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.24
        End Select
        ' At a row spacing of 2300 mm, GRRA_ATT extrapolates to -0.23 - (0.01 / -400 * -800) =
        ' -0.25.
        Return wert
    End Function

    '#1500MM#################################################################################################
    '#Momente

    Private Function getM1_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' GRRA_ATT and GRRA_ATM share both M1 values, -0.45 here and -0.62 at 1900 mm, so their M1
        ' agrees at every spacing.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.3
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.32
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.33
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.45
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.45
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.47
        End Select
        ' M1 entries here are 0.11 to 0.17 less negative than at 1900 mm; the three GRRA
        ' combinations all have the largest gap, 0.17.
        Return wert
    End Function

    '#1900MM#################################################################################################
    '#Momente

    Private Function getM1_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' For KLRA_ATT, -0.3 and -0.41 give -0.3 - (0.11 / -400 * -300) = -0.3825 at 1800 mm.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.41
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.44
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.45
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.62
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.62
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.64
        End Select
        Return wert
    End Function

    '#1500MM#################################################################################################
    '#Momente

    Private Function getM2_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' KLRA_ATT and GRRA_ATT share -0.34 here and -0.48 at 1900 mm, giving identical M2 at any
        ' spacing.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.34
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.38
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.41
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.34
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.39
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.42
        End Select
        ' M2 differs between the two tables by 0.14 to 0.17 for every combination, more than any
        ' other coefficient except the GRRA entries of M1.
        Return wert
    End Function

    '#1900MM#################################################################################################
    '#Momente

    Private Function getM2_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' With the row spacing left at 0, as after the parameterless constructor, KLRA_ATH gives
        ' -0.41 - (0.17 / -400 * 1500) = -0.41 + 0.6375 = 0.2275. The extrapolation flips the
        ' sign.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.48
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.54
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.58
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.48
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.55
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.59
        End Select
        Return wert
    End Function


    '#1500MM#################################################################################################
    '#Momente

    Private Function getM3_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' KLRA_ATH has the largest M3 magnitude both here (-0.36) and at 1900 mm (-0.48).
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.23
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.25
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.32
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.34
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.29
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.36
        End Select
        ' From here to 1900 mm, M3 grows in magnitude by 0.07 (GRRA_ATT) up to 0.12 (KLRA_ATH).
        Return wert
    End Function

    '#1900MM#################################################################################################
    '#Momente

    Private Function getM3_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' For GRRA_ATM, -0.29 and -0.38 give -0.29 - 0.045 = -0.335 at 1700 mm.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.38
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.3
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.42
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.33
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.45
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.48
        End Select
        Return wert
    End Function

    '#1500MM#################################################################################################
    '#Schubkräfte

    Private Function getS1_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' KLRA_ATM, KLRA_ATH, GRRA_ATM and GRRA_ATH share -0.36 here and -0.46 at 1900 mm, so
        ' their S1 is identical at any spacing. Only KLRA_ATT and GRRA_ATT differ.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.31
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.36
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.36
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.38
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.36
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.36
        End Select
        ' The gap to the 1900 mm table is 0.09 for KLRA_ATT, 0.11 for GRRA_ATT and 0.1 for the
        ' other four combinations.
        Return wert
    End Function

    '#1900MM#################################################################################################
    '#Schubkräfte

    Private Function getS1_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' For KLRA_ATT, -0.31 and -0.4 give -0.31 - (0.09 / -400 * -100) = -0.3325 at 1600 mm.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.46
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.4
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.46
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.49
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.46
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.46
        End Select
        Return wert
    End Function

    '#1500MM#################################################################################################
    '#Schubkräfte

    Private Function getS2_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        ' This table and getS2_1900mm agree entry by entry. Editing only one of them would make S2
        ' depend on row spacing for that combination.
        Dim wert As Double = 0


        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.46
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.38
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.5
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.34
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.41
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.46
        End Select
        ' For GRRA_ATT, S2 is -0.34 at any spacing, including 0 or values beyond 1900 mm.
        Return wert
    End Function

    '#1900MM#################################################################################################
    '#Schubkräfte

    Private Function getS2_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' Same numbers as getS2_1500mm, only in a different case order.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.46
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.38
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.5
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.41
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.34
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.46
        End Select
        Return wert
    End Function


    '#1500MM#################################################################################################
    '#Schubkräfte

    Private Function getS3_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' GRRA_ATM and GRRA_ATH share -0.4 here and -0.44 at 1900 mm, so their S3 matches at every
        ' spacing.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.35
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.33
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.34
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.4
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.32
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.4
        End Select
        ' S3 gaps to the 1900 mm table are 0.03 for the KLRA combinations and GRRA_ATT, and 0.04
        ' for GRRA_ATM and GRRA_ATH. Only N3 and the constant S2 vary less.
        Return wert
    End Function

    '#1900MM#################################################################################################
    '#Schubkräfte

    Private Function getS3_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
        Dim wert As Double = 0


        ' For KLRA_ATH, -0.32 and -0.35 give -0.32 - (0.03 / -400 * -100) = -0.3275 at 1600 mm.
        Select Case p_KombinationSystemWahlRandAttika
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                wert = -0.44
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                wert = -0.38
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                wert = -0.44
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                wert = -0.36
            Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                wert = -0.37
            Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                wert = -0.35
        End Select
        ' Across all nine table pairs, no 1900 mm entry is less negative than its 1500 mm entry.
        ' So between 1500 and 1900 mm, a larger row spacing never reduces a coefficient's
        ' magnitude.
        Return wert
    End Function


End Class
End Namespace
