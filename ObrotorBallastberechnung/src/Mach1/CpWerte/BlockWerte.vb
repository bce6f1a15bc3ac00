' Computes nine coefficients (N1–N3, M1–M3, S1–S3) for a block, each read as a linear
' interpolation between a value tabulated for 1500 mm and one for 1900 mm row spacing. Every
' public coefficient first builds a combination code from the edge distance, edge zone and attika
' height (kombiSysWahl), then asks the matching get…_1500mm and get…_1900mm functions for that
' code. The 1500 mm functions hold fixed constants; only N1's are scaled by a tilt-dependent
' factor. The 1900 mm functions return a fixed constant for KLRA_ATT and otherwise subtract a
' row-spacing offset from the 1500 mm value. Nothing is cached, so each read recomputes from the
' current fields, and the row spacing is the only field that can change after construction.
Imports Galnelio.Begriffe
Imports Galnelio
Namespace Mach1.CpWerte
    ''' <summary>
    ''' Fields are private and set in the constructor; only GewaehlteReihenEinteilung_mm has a
    ''' setter. Readers can therefore treat the combination code as fixed per instance, while the
    ''' interpolated coefficients follow the row spacing.
    ''' </summary>
    Public Class BlockWerte

#Region "Member"

        ''' <summary>
        ''' Tilt in degrees. Only the N1 lookups use it, through
        ''' modFunktionenen.getFaktorFuerBlockN1; N2 to S3 ignore it.
        ''' </summary>
        Private m_Modulneigung_Grad As Integer
        ''' <summary>
        ''' Passed together with m_RandZone_mm to modEnum.getSystemWahlRand to pick the edge part of
        ''' the combination code.
        ''' </summary>
        Private m_AbstandZumRand_mm As Double
        ''' <summary>
        ''' Passed to Kalkulation.getSystemWahlAttika to pick the attika part of the combination
        ''' code.
        ''' </summary>
        Private m_HoeheAttika_mm As Double
        ''' <summary>
        ''' Interpolation variable for every coefficient. 1500 yields the 1500 mm table value and
        ''' 1900 yields the 1900 mm value. Nothing clamps it, so values outside that range
        ''' extrapolate along the same line.
        ''' </summary>
        Private m_GewaehlteReihenEinteilung_mm As Double
        ''' <summary>
        ''' Only used with m_AbstandZumRand_mm when the combination code is derived.
        ''' </summary>
        Private m_RandZone_mm As Double

#End Region

#Region "Konstruktor"

        ''' <summary>
        ''' With everything zero, the row spacing is 0. Each coefficient is then extrapolated by a
        ''' factor of (1500 - 0) / -400 = -3.75 times its 1500-to-1900 difference. For N2 under
        ''' KLRA_ATT, -0.12 - 0.01 * -3.75 = -0.0825.
        ''' </summary>
        Public Sub New()
            Me.New(0, 0.0, 0.0, 0.0, 0.0)
        End Sub

        ''' <summary>
        ''' Stores the inputs unchanged, with no range checks. Units follow the parameter suffixes:
        ''' degrees for the tilt and millimetres for the rest.
        ''' </summary>
        Public Sub New(ByVal p_Modulneigung_Grad As Integer, _
                       ByVal p_AbstandZumRand_mm As Double, _
                       ByVal p_HoeheAttika_mm As Double, _
                       ByVal p_GewaehlteReihenEinteilung_mm As Double, _
                       ByVal p_RandZone_mm As Double)
            m_Modulneigung_Grad = p_Modulneigung_Grad
            m_AbstandZumRand_mm = p_AbstandZumRand_mm
            m_HoeheAttika_mm = p_HoeheAttika_mm
            m_GewaehlteReihenEinteilung_mm = p_GewaehlteReihenEinteilung_mm
            m_RandZone_mm = p_RandZone_mm
        End Sub

#End Region

#Region "Cp-Werte (N1, N2, N3, M1, M2, M3, S1, S2, S3)"

        ''' <summary>
        ''' Coefficient N1 in mm.
        ''' </summary>
        Public ReadOnly Property N1_1500mm() As Double
            Get
                ' The intermediate results for the five fixed combinations are each overwritten by
                ' the next assignment.
                Dim ergebnis As Double = 0.0
                ergebnis = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT)
                ergebnis = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM)
                ergebnis = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                ergebnis = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                ergebnis = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                ' Only this result is returned. It is the rounded 1500 mm N1 value for the
                ' combination derived from the current fields, with no row-spacing interpolation.
                ergebnis = getN1_1500mm(kombiSysWahl)
                Return ergebnis
            End Get
        End Property

        ''' <summary>
        ''' The only way to change an instance after construction. The next read of any coefficient
        ''' or of cp_Wert uses the new spacing, because nothing is cached.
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
        ''' Recomputed on every access from the edge distance, edge zone and attika height. Each
        ''' coefficient getter copies it into a local once, so one read sees a single combination
        ''' throughout.
        ''' </summary>
        Private ReadOnly Property kombiSysWahl() As modEnum.KombinationSystemWahlRandAttika
            Get
                Return modEnum.getKombinationSystemWahlRandAttika(modEnum.getSystemWahlRand(m_AbstandZumRand_mm, m_RandZone_mm), _
                                                          Kalkulation.getSystemWahlAttika(m_HoeheAttika_mm))
            End Get
        End Property

        ''' <summary>
        ''' Coefficient N1.
        ''' </summary>
        Public ReadOnly Property N1() As Double
            Get
                ' Taking the combination once keeps both table lookups in this getter on the same
                ' code.
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl

                ' Linear interpolation: X1500 - (X1500 - X1900) / -400 * (1500 - spacing). For
                ' KLRA_ATT with a tilt factor of 1 and spacing 1700, the step is 0.02 / -400 *
                ' -200 = 0.01, so N1 = -0.11 - 0.01 = -0.12. Unlike the other coefficients, only
                ' N1 rounds the interpolation term, to 4 decimals with .NET's default
                ' midpoint-to-even rule.
                Return getN1_1500mm(SysWahl) _
                    - Math.Round((getN1_1500mm(SysWahl) - getN1_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm), 4)
            End Get
        End Property


        ''' <summary>
        ''' Coefficient N2.
        ''' </summary>
        Public ReadOnly Property N2() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' Same interpolation, without rounding. Under KLRA_ATM the values are -0.13 at
                ' 1500 and -0.14 at 1900, so spacing 1700 gives -0.13 - 0.01 / -400 * -200 =
                ' -0.135.
                Return getN2_1500mm(SysWahl) - (getN2_1500mm(SysWahl) - getN2_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Coefficient N3.
        ''' </summary>
        Public ReadOnly Property N3() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' Under KLRA_ATT the end points are -0.1 and -0.11. The other five combinations
                ' drop by 0.01 from 1500 to 1900, so each 100 mm of extra spacing lowers N3 by
                ' 0.0025.
                Return getN3_1500mm(SysWahl) - (getN3_1500mm(SysWahl) - getN3_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Coefficient M1.
        ''' </summary>
        Public ReadOnly Property M1() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' For all six combinations the 1900 mm value equals the 1500 mm value, so the
                ' interpolation term is zero and M1 does not depend on the row spacing.
                Return getM1_1500mm(SysWahl) - (getM1_1500mm(SysWahl) - getM1_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Coefficient M2.
        ''' </summary>
        Public ReadOnly Property M2() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' For GRRA_ATM the values are -0.11 at 1500 and -0.13 at 1900. Spacing 1800 gives
                ' -0.11 - 0.02 / -400 * -300 = -0.125.
                Return getM2_1500mm(SysWahl) - (getM2_1500mm(SysWahl) - getM2_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Coefficient M3.
        ''' </summary>
        Public ReadOnly Property M3() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' Both tables give -0.1 for all six combinations, so M3 is -0.1 regardless of
                ' spacing. An unmatched combination gives 0.
                Return getM3_1500mm(SysWahl) - (getM3_1500mm(SysWahl) - getM3_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Coefficient S1.
        ''' </summary>
        Public ReadOnly Property S1() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' Only KLRA_ATT changes with spacing, from -0.11 at 1500 to -0.1 at 1900. The
                ' other combinations return their 1500 mm value.
                Return getS1_1500mm(SysWahl) - (getS1_1500mm(SysWahl) - getS1_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Coefficient S2.
        ''' </summary>
        Public ReadOnly Property S2() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' Only KLRA_ATT changes with spacing, rising from -0.12 to -0.11. For it, spacing
                ' 1700 gives -0.115; the other combinations stay at their 1500 mm value.
                Return getS2_1500mm(SysWahl) - (getS2_1500mm(SysWahl) - getS2_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Coefficient S3.
        ''' </summary>
        Public ReadOnly Property S3() As Double
            Get
                Dim SysWahl As modEnum.KombinationSystemWahlRandAttika = kombiSysWahl
                ' KLRA_ATT is -0.1 at both points and the other combinations subtract zero, so S3
                ' equals its 1500 mm value for every spacing.
                Return getS3_1500mm(SysWahl) - (getS3_1500mm(SysWahl) - getS3_1900mm(SysWahl)) / -400 * (1500 - GewaehlteReihenEinteilung_mm)
            End Get
        End Property

        ''' <summary>
        ''' Default indexer that maps an area to the matching coefficient property, so callers can
        ''' write blockWerte(bereich). Each call recomputes the combination code and the
        ''' interpolation.
        ''' </summary>
        Default Public ReadOnly Property cp_Wert(ByVal p_Bereich As BereichKombiniert) As Double
            Get
                Select Case p_Bereich
                    Case BereichKombiniert.M1
                        Return M1
                    Case BereichKombiniert.M2
                        Return M2
                    Case BereichKombiniert.M3
                        Return M3
                    Case BereichKombiniert.N1
                        Return N1
                    Case BereichKombiniert.N2
                        Return N2
                    Case BereichKombiniert.N3
                        Return N3
                    Case BereichKombiniert.S1
                        Return S1
                    Case BereichKombiniert.S2
                        Return S2
                    Case BereichKombiniert.S3
                        Return S3
                    ' Any area outside the nine listed ones yields 0.0 rather than an error.
                    Case Else
                        Return 0.0
                End Select
            End Get
        End Property

#End Region

#Region "N1, N2, N3, M1, M2, M3 [1.500mm]"

        ''' <summary>
        ''' Coefficient N1 in mm.
        ''' </summary>
        Private Function getN1_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Each base value is multiplied by the tilt factor from modFunktionenen, and the
            ' result is rounded to 3 decimals. A combination matching no case leaves the
            ' function's implicit result at 0.0, which stays 0 after rounding.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' GRRA_ATH reuses the KLRA_ATH base and subtracts the fixed zone difference
                    ' getDifferenzenN1 returns for KLRA_ATH (0.02). With a factor of 1 that is
                    ' -0.12 - 0.02 = -0.14.
                    getN1_1500mm = (-0.12 * modFunktionenen.getFaktorFuerBlockN1(m_Modulneigung_Grad)) - (getDifferenzenN1(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH))
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getN1_1500mm = (-0.15 * modFunktionenen.getFaktorFuerBlockN1(m_Modulneigung_Grad))

                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getN1_1500mm = (-0.13 * modFunktionenen.getFaktorFuerBlockN1(m_Modulneigung_Grad))
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getN1_1500mm = (-0.13 * modFunktionenen.getFaktorFuerBlockN1(m_Modulneigung_Grad))
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getN1_1500mm = (-0.11 * modFunktionenen.getFaktorFuerBlockN1(m_Modulneigung_Grad))
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getN1_1500mm = (-0.12 * modFunktionenen.getFaktorFuerBlockN1(m_Modulneigung_Grad))
            End Select

            'runden auf 3 Stellen
            getN1_1500mm = Math.Round(getN1_1500mm, 3)
        End Function

        ''' <summary>
        ''' Coefficient N1 in mm.
        ''' </summary>
        Private Function getN1_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' The KLRA_ATT branch scales -0.13 by the tilt factor but does not round it, unlike
            ' the 1500 mm value it is paired with in N1.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getN1_1900mm = (-0.13 * modFunktionenen.getFaktorFuerBlockN1(m_Modulneigung_Grad))
                Case Else
                    ' getDifferenzenReihenEinteilungN1 returns 0.02 for every combination reaching
                    ' this branch. The 1900 mm value is therefore the rounded 1500 mm value minus
                    ' 0.02; GRRA_ATM with a factor of 1 gives -0.15 - 0.02 = -0.17.
                    getN1_1900mm = getN1_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungN1(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

        ''' <summary>
        ''' Coefficient N2 in mm.
        ''' </summary>
        Private Function getN2_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Fixed table with no tilt factor and no rounding. An unmatched combination returns
            ' 0.0.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' -0.11 - 0.03 (KLRA_ATH zone difference for N2) = -0.14.
                    getN2_1500mm = -0.11 - getDifferenzenN2(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getN2_1500mm = -0.16
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getN2_1500mm = -0.13
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getN2_1500mm = -0.14
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getN2_1500mm = -0.12
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getN2_1500mm = -0.11
            End Select
        End Function

        ''' <summary>
        ''' Coefficient N2 in mm.
        ''' </summary>
        Private Function getN2_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.13. Every other combination is its 1500 mm value minus 0.01,
            ' because getDifferenzenReihenEinteilungN2 returns 0.01 outside KLRA_ATT.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getN2_1900mm = -0.13
                Case Else
                    ' Example: GRRA_ATT gives -0.14 - 0.01 = -0.15.
                    getN2_1900mm = getN2_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungN2(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

        ''' <summary>
        ''' Coefficient N3 in mm.
        ''' </summary>
        Private Function getN3_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double
            ' Fixed table. An unmatched combination returns 0.0. These values also feed
            ' getDifferenzenN1, getDifferenzenN2 and getDifferenzenN3.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' -0.1 - 0.06 (KLRA_ATH zone difference for N3) = -0.16.
                    getN3_1500mm = -0.1 - getDifferenzenN3(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getN3_1500mm = -0.15
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getN3_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getN3_1500mm = -0.13
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getN3_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getN3_1500mm = -0.1
            End Select
        End Function

        ''' <summary>
        ''' Coefficient N3 in mm.
        ''' </summary>
        Private Function getN3_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.11. Every other combination subtracts
            ' getDifferenzenReihenEinteilungN3, which is 0.01 there, so GRRA_ATH gives -0.16 -
            ' 0.01 = -0.17.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getN3_1900mm = -0.11
                Case Else
                    getN3_1900mm = getN3_1500mm(p_KombinationSystemWahlRandAttika) - getDifferenzenReihenEinteilungN3(p_KombinationSystemWahlRandAttika)
            End Select
            ' Returns the value assigned above; this is equivalent to ending without Return.
            Return getN3_1900mm
        End Function

        ''' <summary>
        ''' Coefficient M1 in mm.
        ''' </summary>
        Private Function getM1_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Fixed table. An unmatched combination returns 0.0.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' -0.12 - 0.03 (KLRA_ATH zone difference for M1) = -0.15.
                    getM1_1500mm = -0.12 - getDifferenzenM1(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getM1_1500mm = -0.14
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getM1_1500mm = -0.11
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getM1_1500mm = -0.13
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getM1_1500mm = -0.11
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getM1_1500mm = -0.12
            End Select
        End Function

        ''' <summary>
        ''' Coefficient M1 in mm.
        ''' </summary>
        Private Function getM1_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.11, the same as its 1500 mm value.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getM1_1900mm = -0.11
                Case Else
                    ' getDifferenzenReihenEinteilungM1 returns 0 for every combination reaching
                    ' here, so this equals the 1500 mm value.
                    getM1_1900mm = getM1_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungM1(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

        ''' <summary>
        ''' Coefficient M2 in mm.
        ''' </summary>
        Private Function getM2_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Fixed table. GRRA_ATT and KLRA_ATT share one branch with -0.1. An unmatched
            ' combination returns 0.0.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' -0.11 - 0.01 (KLRA_ATH zone difference for M2) = -0.12.
                    getM2_1500mm = -0.11 - getDifferenzenM2(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getM2_1500mm = -0.11
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getM2_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT,
                 modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getM2_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getM2_1500mm = -0.11
            End Select
        End Function

        ''' <summary>
        ''' Coefficient M2 in mm.
        ''' </summary>
        Private Function getM2_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.11, while its 1500 mm value is -0.1, so M2 falls with
            ' spacing there.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getM2_1900mm = -0.11
                Case Else
                    ' getDifferenzenReihenEinteilungM2 returns 0.02 for every combination reaching
                    ' here. KLRA_ATM goes from -0.1 to -0.12, and GRRA_ATH from -0.12 to -0.14.
                    getM2_1900mm = getM2_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungM2(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

        ''' <summary>
        ''' Coefficient M3 in mm.
        ''' </summary>
        Private Function getM3_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' All six combinations resolve to -0.1. An unmatched combination returns 0.0.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' getDifferenzenM3 has no KLRA_ATH case, so it returns 0 and GRRA_ATH stays at
                    ' -0.1.
                    getM3_1500mm = -0.1 - getDifferenzenM3(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getM3_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM, modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getM3_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT, modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getM3_1500mm = -0.1
            End Select
        End Function

        ''' <summary>
        ''' Coefficient M3 in mm.
        ''' </summary>
        Private Function getM3_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.1. Other combinations subtract 0 from
            ' getDifferenzenReihenEinteilungM3, so every 1900 mm value also equals -0.1.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getM3_1900mm = -0.1
                Case Else
                    ' An unmatched combination gives 0 - 0 = 0 here as well.
                    getM3_1900mm = getM3_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungM3(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

#End Region

#Region "S1, S2, S3 [1.500mm]"

        ''' <summary>
        ''' Coefficient S1 in mm.
        ''' </summary>
        Private Function getS1_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Fixed table. GRRA_ATT and GRRA_ATH share -0.1, and GRRA_ATH subtracts no zone
            ' difference. An unmatched combination returns 0.0.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT, _
                    modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    getS1_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getS1_1500mm = -0.14
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getS1_1500mm = -0.11
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getS1_1500mm = -0.16
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getS1_1500mm = -0.1
            End Select
        End Function

        ''' <summary>
        ''' Coefficient S1 in mm.
        ''' </summary>
        Private Function getS1_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.1, while its 1500 mm value is -0.11, so S1 rises with
            ' spacing for that combination.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getS1_1900mm = -0.1
                Case Else
                    ' getDifferenzenReihenEinteilungS1 returns 0 for every combination reaching
                    ' here, so this equals the 1500 mm value.
                    getS1_1900mm = getS1_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungS1(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

        ''' <summary>
        ''' Coefficient S2 in mm.
        ''' </summary>
        Private Function getS2_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Fixed table. An unmatched combination returns 0.0.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getS2_1500mm = -0.16
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getS2_1500mm = -0.12
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getS2_1500mm = -0.15
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getS2_1500mm = -0.14
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' -0.15 - 0.02 (KLRA_ATH zone difference for S2) = -0.17.
                    getS2_1500mm = -0.15 - getDifferenzenS2(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getS2_1500mm = -0.15
            End Select
        End Function

        ''' <summary>
        ''' Coefficient S2 in mm.
        ''' </summary>
        Private Function getS2_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.11, against -0.12 at 1500 mm.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getS2_1900mm = -0.11
                Case Else
                    ' getDifferenzenReihenEinteilungS2 returns 0 for every combination reaching
                    ' here, so this equals the 1500 mm value.
                    getS2_1900mm = getS2_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungS2(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

        ''' <summary>
        ''' Coefficient S3 in mm.
        ''' </summary>
        Private Function getS3_1500mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Fixed table. An unmatched combination returns 0.0.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getS3_1500mm = -0.12
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getS3_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getS3_1500mm = -0.1
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATM
                    getS3_1500mm = -0.14
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATH
                    ' -0.1 - 0.04 (KLRA_ATH zone difference for S3) = -0.14.
                    getS3_1500mm = -0.1 - getDifferenzenS3(modEnum.KombinationSystemWahlRandAttika.KLRA_ATH)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getS3_1500mm = -0.1
            End Select
        End Function

        ''' <summary>
        ''' Coefficient S3 in mm.
        ''' </summary>
        Private Function getS3_1900mm(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT is fixed at -0.1, equal to its 1500 mm value.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getS3_1900mm = -0.1
                Case Else
                    ' getDifferenzenReihenEinteilungS3 returns 0 for every combination reaching
                    ' here, so this equals the 1500 mm value.
                    getS3_1900mm = getS3_1500mm(p_KombinationSystemWahlRandAttika) - (getDifferenzenReihenEinteilungS3(p_KombinationSystemWahlRandAttika))
            End Select
        End Function

#End Region

#Region "Differenzen zwischen Dachzone und Freifeld-Zone"

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenN1(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Within this class it is called only with KLRA_ATH, from the GRRA_ATH case of
            ' getN1_1500mm, where it yields the fixed 0.02.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    ' Computed from the N3 table rather than the N1 table. For KLRA_ATT this is
                    ' -0.1 - (-0.13) = 0.03.
                    getDifferenzenN1 = getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    ' Also from the N3 table: -0.1 - (-0.15) = 0.05.
                    getDifferenzenN1 = getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    ' Fixed value. It is subtracted from the KLRA_ATH base in getN1_1500mm to form
                    ' GRRA_ATH.
                    getDifferenzenN1 = 0.02
                Case Else
                    getDifferenzenN1 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenN2(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Within this class it is called only with KLRA_ATH, from the GRRA_ATH case of
            ' getN2_1500mm, where it yields 0.03.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    ' Also read from the N3 table, giving the same 0.03 for KLRA_ATT and 0.05 for
                    ' KLRA_ATM as getDifferenzenN1.
                    getDifferenzenN2 = getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenN2 = getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getDifferenzenN2 = 0.03
                Case Else
                    getDifferenzenN2 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenN3(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT versus GRRA_ATT gives 0.03, KLRA_ATM versus GRRA_ATM gives 0.05, and
            ' KLRA_ATH is fixed at 0.06. Within this class only the KLRA_ATH case is called, from
            ' getN3_1500mm.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    ' These calls never reach getN3_1500mm's GRRA_ATH branch, so there is no
                    ' mutual recursion here.
                    getDifferenzenN3 = getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenN3 = getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getDifferenzenN3 = 0.06
                Case Else
                    getDifferenzenN3 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenM1(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT gives -0.11 - (-0.13) = 0.02, KLRA_ATM gives -0.11 - (-0.14) = 0.03, and
            ' KLRA_ATH is fixed at 0.03. Within this class only KLRA_ATH is used, from
            ' getM1_1500mm.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenM1 = getM1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getM1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenM1 = getM1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getM1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getDifferenzenM1 = 0.03
                Case Else
                    getDifferenzenM1 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenM2(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT gives -0.1 - (-0.1) = 0, KLRA_ATM gives -0.1 - (-0.11) = 0.01, and KLRA_ATH
            ' is fixed at 0.01. Within this class only KLRA_ATH is used, from getM2_1500mm.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenM2 = getM2_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getM2_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenM2 = getM2_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getM2_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getDifferenzenM2 = 0.01
                Case Else
                    getDifferenzenM2 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenM3(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' There is no KLRA_ATH case, so the call from getM3_1500mm gets 0. The two table cases
            ' are both 0, since every M3 value is -0.1.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenM3 = getM3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getM3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenM3 = getM3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getM3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case Else
                    getDifferenzenM3 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenS1(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT gives -0.11 - (-0.1) = -0.01, KLRA_ATM gives -0.16 - (-0.14) = -0.02, and
            ' KLRA_ATH is fixed at -0.01. getS1_1500mm does not call this function.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenS1 = getS1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getS1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenS1 = getS1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getS1_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getDifferenzenS1 = -0.01
                Case Else
                    getDifferenzenS1 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenS2(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT gives -0.12 - (-0.14) = 0.02, KLRA_ATM gives -0.15 - (-0.16) = 0.01, and
            ' KLRA_ATH is fixed at 0.02. Within this class only KLRA_ATH is used, from
            ' getS2_1500mm.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenS2 = getS2_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getS2_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenS2 = getS2_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getS2_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getDifferenzenS2 = 0.02
                Case Else
                    getDifferenzenS2 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenz in mm.
        ''' </summary>
        Private Function getDifferenzenS3(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' KLRA_ATT gives -0.1 - (-0.12) = 0.02, KLRA_ATM gives -0.1 - (-0.14) = 0.04, and
            ' KLRA_ATH is fixed at 0.04. Within this class only KLRA_ATH is used, from
            ' getS3_1500mm.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenS3 = getS3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getS3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenS3 = getS3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATM) - getS3_1500mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATM)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATH
                    getDifferenzenS3 = 0.04
                Case Else
                    getDifferenzenS3 = 0.0

            End Select
        End Function

#End Region

#Region "Differenzen bei verschiedenen Reihenabständen (1.500mm und 1.900mm"

        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungN1(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Offset subtracted from the 1500 mm N1 value to get the 1900 mm value. getN1_1900mm
            ' handles KLRA_ATT itself, so the calls it makes always land in Case Else.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    ' Mixes the KLRA_ATT 1500 mm value with the GRRA_ATT 1900 mm value. With a
                    ' tilt factor of 1 this is -0.11 - (-0.13 - 0.02) = 0.04. Evaluating it goes
                    ' through getN1_1900mm(GRRA_ATT) and back here with GRRA_ATT, which ends in
                    ' Case Else.
                    getDifferenzenReihenEinteilungN1 = getN1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getN1_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case Else
                    ' So for every combination except KLRA_ATT, N1 drops by 0.02 between 1500 and
                    ' 1900 mm spacing.
                    getDifferenzenReihenEinteilungN1 = 0.02
            End Select
        End Function

        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungN2(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' getN2_1900mm only calls this outside KLRA_ATT, where it returns 0.01. The KLRA_ATT
            ' branch would give -0.12 - (-0.14 - 0.01) = 0.03.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungN2 = getN2_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getN2_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case Else
                    getDifferenzenReihenEinteilungN2 = 0.01
            End Select
        End Function

        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungN3(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' getN3_1900mm only calls this outside KLRA_ATT, where it returns 0.01. The KLRA_ATT
            ' branch would give -0.1 - (-0.13 - 0.01) = 0.04.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungN3 = getN3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getN3_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case Else
                    getDifferenzenReihenEinteilungN3 = 0.01
            End Select
        End Function

        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungM1(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Every case except KLRA_ATT returns 0, which makes the 1900 mm M1 value equal the
            ' 1500 mm one. The KLRA_ATT branch would give -0.11 - (-0.13) = 0.02.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getDifferenzenReihenEinteilungM1 = 0.0
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungM1 = getM1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getM1_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenReihenEinteilungM1 = 0.0
                Case Else
                    getDifferenzenReihenEinteilungM1 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungM2(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' getM2_1900mm only calls this outside KLRA_ATT, where it returns 0.02. The KLRA_ATT
            ' branch would give -0.1 - (-0.1 - 0.02) = 0.02.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungM2 = getM2_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getM2_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case Else
                    getDifferenzenReihenEinteilungM2 = 0.02
            End Select
        End Function

        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungM3(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Every case except KLRA_ATT returns 0. The KLRA_ATT branch would give -0.1 - (-0.1) =
            ' 0, so M3 has no spacing offset anywhere.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getDifferenzenReihenEinteilungM3 = 0.0
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungM3 = getM3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getM3_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenReihenEinteilungM3 = 0.0
                Case Else
                    getDifferenzenReihenEinteilungM3 = 0.0
            End Select
        End Function


        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungS1(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Every case except KLRA_ATT returns 0. The KLRA_ATT branch would give -0.11 - (-0.1)
            ' = -0.01.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getDifferenzenReihenEinteilungS1 = 0.0
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungS1 = getS1_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getS1_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenReihenEinteilungS1 = 0.0
                Case Else
                    getDifferenzenReihenEinteilungS1 = 0.0
            End Select
        End Function

        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungS2(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Every case except KLRA_ATT returns 0. The KLRA_ATT branch would give -0.12 - (-0.14)
            ' = 0.02.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getDifferenzenReihenEinteilungS2 = 0.0
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungS2 = getS2_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getS2_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenReihenEinteilungS2 = 0.0
                Case Else
                    getDifferenzenReihenEinteilungS2 = 0.0
            End Select
        End Function


        ''' <summary>
        ''' Differenzen bei verschiedenen Reihenabständen in mm.
        ''' </summary>
        Private Function getDifferenzenReihenEinteilungS3(ByVal p_KombinationSystemWahlRandAttika As modEnum.KombinationSystemWahlRandAttika) As Double

            ' Every case except KLRA_ATT returns 0. The KLRA_ATT branch would give -0.1 - (-0.12)
            ' = 0.02.
            Select Case p_KombinationSystemWahlRandAttika
                Case modEnum.KombinationSystemWahlRandAttika.GRRA_ATT
                    getDifferenzenReihenEinteilungS3 = 0.0
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATT
                    getDifferenzenReihenEinteilungS3 = getS3_1500mm(modEnum.KombinationSystemWahlRandAttika.KLRA_ATT) - getS3_1900mm(modEnum.KombinationSystemWahlRandAttika.GRRA_ATT)
                Case modEnum.KombinationSystemWahlRandAttika.KLRA_ATM
                    getDifferenzenReihenEinteilungS3 = 0.0
                Case Else
                    getDifferenzenReihenEinteilungS3 = 0.0
            End Select
        End Function

#End Region
    End Class
End Namespace
