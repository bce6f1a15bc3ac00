' Computes ballast in kilograms for module positions from pressure coefficients (cp), module size
' and weight, rack angle, row spacing and the Winddruck value, and builds cp tables for display. A
' caller sets Dach, Modul, Gestellsystem and Winddruck, then calls getBallastGewicht for a field.
' That call takes the uplift ballast from the selected cp table, adds an edge supplement when a
' side neighbour is missing, and adds a large-difference supplement in the N1, M1 and S1 regions.
' The block, row, single and small-field cp tables are created on first use and shared by every
' later call. Corrected block values limit the gap to the row values by an allowed cp difference,
' which comes from allowed forces in kg divided by the same area product the ballast formulas use.
' Two sliding checks turn horizontal and vertical wind forces into extra ballast per module, and
' three table methods lay the cp values out in a three-by-five grid with a colour per region.
Imports Obrotor.Ballastberechnung.Hilfsklasse
Imports System.Drawing

Namespace Mach1
    Public Class Kalkulation

#Region " Felder "

        ''' <summary>
        ''' Supplies Modullaenge_mm, Modulbreite_mm and ModulGewicht_kg to every geometry and weight
        ''' formula. The private wrapper properties below read and write straight through this
        ''' object, so a Modul must be set before any calculation runs.
        ''' </summary>
        Private m_Modul As Modul
        Private m_Winddruck As Double
        ''' <summary>
        ''' Supplies two values. For AufstaenderungsWinkel, every branch in this class only tells 10
        ''' apart from any other value. For GewaehlteReihenEinteilung_mm, a value of 0 turns both
        ''' allowed force differences into 0.
        ''' </summary>
        Private m_Gestellsystem As Gestellsystem
        ''' <summary>
        ''' Read directly only in getGlobaleCpWerte_H, for its four edge distances and RandZone_mm;
        ''' otherwise it is only handed to the cp table constructors.
        ''' </summary>
        Private m_Dach As Dach
        ''' <summary>
        ''' The four cp tables are built lazily by the matching read-only properties, once, from the
        ''' Dach, Modul and Gestellsystem set at that moment. Setting those three properties
        ''' afterwards does not rebuild them. Winddruck is not passed to them and takes
        ''' effect on every call.
        ''' </summary>
        Private m_DachBlockWerte As CpWerte.DachBlockWerte
        Private m_DachReihenWerte As CpWerte.DachReihenWerte
        Private m_DachEinzelWerte As CpWerte.DachEinzelWerte
        Private m_DachHorizontalWerteFuerKleineFelder As CpWerte.DachHorizontalWerteFuerKleineFelder

#End Region


        ''' <summary>
        ''' Leaves Dach, Modul and Gestellsystem as Nothing and Winddruck at 0, so the properties
        ''' must be set before any calculation method is called; member access on a Nothing
        ''' reference raises a NullReferenceException.
        ''' </summary>
        Public Sub New()

            Me.New(Nothing, Nothing, Nothing, 0)
        End Sub

        ''' <summary>
        ''' Stores the four inputs only and builds no cp table here, so each table is built from
        ''' whatever Dach, Modul and Gestellsystem hold at its own first access.
        ''' </summary>
        Public Sub New(p_Dach As Dach, p_Modul As Modul, p_Gestellsystem As Gestellsystem, p_Winddruck As Double)
            m_Dach = p_Dach
            ' Clears two of the cached tables; the other two table fields already start as Nothing
            ' in a new instance, so all four are built lazily later.
            m_DachBlockWerte = Nothing
            m_DachReihenWerte = Nothing
            m_Modul = p_Modul
            m_Gestellsystem = p_Gestellsystem
            m_Winddruck = p_Winddruck
        End Sub

#Region " Eigenschaften "

        ''' <summary>
        ''' Assigning only replaces the reference; methods read AufstaenderungsWinkel and
        ''' GewaehlteReihenEinteilung_mm from the current object on every call.
        ''' </summary>
        Public Property Gestellsystem() As Gestellsystem
            Get
                Return m_Gestellsystem
            End Get
            Set(value As Gestellsystem)
                m_Gestellsystem = value
            End Set
        End Property

        ''' <summary>
        ''' Replacing the roof changes getGlobaleCpWerte_H at once, since that method reads the edge
        ''' distances on each call.
        ''' </summary>
        Public Property Dach() As Dach
            Get
                Return m_Dach
            End Get
            Set(value As Dach)
                m_Dach = value
            End Set
        End Property

        ''' <summary>
        ''' Every kg formula reads length, width and weight from the current object each time it
        ''' runs.
        ''' </summary>
        Public Property Modul() As Modul
            Get
                Return m_Modul
            End Get
            Set(value As Modul)
                m_Modul = value
            End Set
        End Property

        ' Modullangseite_mm,
        ' ModulbreiteSeite_mm, Moduldicke_mm und Modulneigung_grad
        ' bereitstellen.

        Private Property Modullaenge_mm() As Double
            Get
                ' Reads through the current Modul; with Modul set to Nothing this raises a
                ' NullReferenceException.
                Return Modul.Modullaenge_mm
            End Get
            Set(value As Double)
                ' Writes into the Modul object held in m_Modul, so anything else holding that same
                ' object sees the new length.
                Modul.Modullaenge_mm = value
            End Set
        End Property

        Private Property Modulbreite_mm() As Double
            Get
                Return Modul.Modulbreite_mm
            End Get
            Set(value As Double)
                Modul.Modulbreite_mm = value
            End Set
        End Property

        Private Property Moduldicke_mm() As Double
            Get
                Return Modul.Moduldicke_mm
            End Get
            Set(value As Double)
                Modul.Moduldicke_mm = value
            End Set
        End Property

        ''' <summary>
        ''' Takes the angle from the rack, not from the module; writing it changes
        ''' Gestellsystem.AufstaenderungsWinkel and, with it, the height, width, rack weight, clip
        ''' and connector values chosen below.
        ''' </summary>
        Private Property Modulneigung_grad() As Integer
            Get
                Return Gestellsystem.AufstaenderungsWinkel
            End Get
            Set(value As Integer)
                Gestellsystem.AufstaenderungsWinkel = value
            End Set
        End Property

        Private Property ModulGewicht_kg() As Double
            Get
                Return Modul.ModulGewicht_kg
            End Get
            Set(value As Double)
                Modul.ModulGewicht_kg = value
            End Set
        End Property

        ''' <summary>
        ''' Every wind term in this class is a linear product with this value, so doubling it
        ''' doubles the wind part of each ballast before weights and allowances are subtracted.
        ''' </summary>
        Public Property Winddruck() As Double
            Get
                Return m_Winddruck
            End Get
            Set(p_Winddruckneu As Double)
                m_Winddruck = p_Winddruckneu
            End Set
        End Property

        Private ReadOnly Property DachblockWerte() As CpWerte.DachBlockWerte
            Get
                If m_DachBlockWerte Is Nothing Then
                    m_DachBlockWerte = New CpWerte.DachBlockWerte(Dach, Modul, Gestellsystem)
                End If

                Return m_DachBlockWerte
            End Get
        End Property

        Private ReadOnly Property DachReihenWerte() As CpWerte.DachReihenWerte
            Get
                If m_DachReihenWerte Is Nothing Then
                    m_DachReihenWerte = New CpWerte.DachReihenWerte(Dach, Modul, Gestellsystem)
                End If

                Return m_DachReihenWerte
            End Get
        End Property

        Private ReadOnly Property DachEinzelWerte() As CpWerte.DachEinzelWerte
            Get
                If m_DachEinzelWerte Is Nothing Then
                    m_DachEinzelWerte = New CpWerte.DachEinzelWerte(Dach, Modul, Gestellsystem)
                End If

                Return m_DachEinzelWerte
            End Get
        End Property

        ''' <summary>
        ''' Only the two sliding checks read this table, and only when p_istKleinanlage is True.
        ''' </summary>
        Private ReadOnly Property DachHorizontalWerteFuerKleineFelder() As CpWerte.DachHorizontalWerteFuerKleineFelder
            Get
                If m_DachHorizontalWerteFuerKleineFelder Is Nothing Then
                    m_DachHorizontalWerteFuerKleineFelder =
                        New CpWerte.DachHorizontalWerteFuerKleineFelder(Dach, Modul, Gestellsystem)
                End If

                Return m_DachHorizontalWerteFuerKleineFelder
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Berechnet das Ballastgewicht an dieser Stelle.
        ''' </summary>
        ''' <param name="p_WerteBereich">Für Cp Wert.</param>
        ''' <param name="p_BereichKombiniert">Für Cp Wert.</param>
        ''' <param name="p_Himmelsrichtungen">Für Cp Wert.</param>
        ''' <returns>Der Ballast in [kg].</returns>
        Public Function getBallastGewicht(ByVal p_WerteBereich As WerteBereich, _
            ByVal p_BereichKombiniert As BereichKombiniert, _
            ByVal p_Himmelsrichtungen As List(Of Himmelsrichtung), _
            ByVal p_LinksOderRechtsKeinNachbar As Boolean, _
            ByVal p_SpaltenposSued As Boolean) As Double

            ' Starts from the uplift ballast of the chosen table; the edge and large-difference
            ' supplements below are worked out separately from the same cp tables and stacked on
            ' top.
            Dim yBallast_kg As Double = Me.getBallastGewichtGegenAbheben(p_WerteBereich, _
                p_BereichKombiniert, _
                p_Himmelsrichtungen, _
                p_LinksOderRechtsKeinNachbar, _
                p_SpaltenposSued)

            ' Keeps the running total from starting below zero before the supplements are added.
            If yBallast_kg < 0 Then yBallast_kg = 0

            ' Zusatzbelastung für die Randfelder
            If p_LinksOderRechtsKeinNachbar Then yBallast_kg += getZusatzballast(p_BereichKombiniert, p_Himmelsrichtungen)

            ' The edge supplement on the line above can apply to any region, but the
            ' large-difference supplement is added only for N1, M1 and S1; every other region
            ' leaves the total unchanged here.
            Select Case p_BereichKombiniert

                Case BereichKombiniert.N1
                    yBallast_kg += getZusatzBallastGrossesDeltaCp_kg(BereichKombiniert.N1, False)

                Case BereichKombiniert.M1
                    yBallast_kg += getZusatzBallastGrossesDeltaCp_kg(BereichKombiniert.M1, False)

                Case BereichKombiniert.S1
                    ' The stronger S1 base value of -0.35 is used only when all three conditions
                    ' hold: no side neighbour, a table other than EinzelWerte, and
                    ' p_SpaltenposSued True. For example, a Blockwerte field with no neighbour and
                    ' p_SpaltenposSued True gets the -0.35 base, while the same field with
                    ' EinzelWerte gets -0.2.
                    If p_LinksOderRechtsKeinNachbar _
                        AndAlso p_BereichKombiniert = BereichKombiniert.S1 _
                        AndAlso p_WerteBereich <> WerteBereich.EinzelWerte _
                        AndAlso p_SpaltenposSued Then
                        yBallast_kg += getZusatzBallastGrossesDeltaCp_kg(BereichKombiniert.S1, True)
                    Else
                        yBallast_kg += getZusatzBallastGrossesDeltaCp_kg(BereichKombiniert.S1, False)
                    End If
            End Select

            ' The total is in kg and is not rounded as a whole; only the two supplements are
            ' rounded to one decimal.
            Return yBallast_kg
        End Function

        ''' <summary>
        ''' Can be called on its own to get the uplift share without either supplement; only the
        ''' first three arguments affect its result.
        ''' </summary>
        Public Function getBallastGewichtGegenAbheben(ByVal p_WerteBereich As WerteBereich, _
           ByVal p_BereichKombiniert As BereichKombiniert, _
           ByVal p_Himmelsrichtungen As List(Of Himmelsrichtung), _
           ByVal p_LinksOderRechtsKeinNachbar As Boolean, _
           ByVal p_SpaltenposSued As Boolean) As Double

            ' Equals yQ_A / yG_Stb_A × |cp| × Winddruck × 100 × system length × system
            ' width, minus getGewichtSystem() (module weight plus getBemessungsgewicht_kg). Only
            ' the magnitude of the cp counts, so a positive coefficient also acts as uplift.
            ' Example: length 1.655 m and width 1.062 m give 1.758 m². With |cp| 0.5 and a wind
            ' value of 0.5, the product before the factors is 43.9.
            Dim Ballast_kg As Double = (modFunktionenen.get_yQ_A() * _
                Math.Abs(get_cp_Wert(p_WerteBereich, p_BereichKombiniert, p_Himmelsrichtungen)) * _
                Winddruck * 100 * _
                getLaengeSystem_m(Modul) * _
                getBreiteSystem_m(Modul, Modulneigung_grad) - _
                modFunktionenen.get_yG_Stb_A() * _
                getGewichtSystem()) _
                    / modFunktionenen.get_yG_Stb_A()

            ' A negative value means the factored system weight alone outweighs the factored wind
            ' term. A NaN result, for example from a NaN cp, passes this check unchanged because
            ' any comparison with NaN is False.
            If Ballast_kg < 0 Then Ballast_kg = 0
            Return Ballast_kg
        End Function

        ''' <summary>
        ''' Adds ballast only for the part of the signed difference (corrected block cp minus row
        ''' cp) that exceeds the allowed row-end difference. The condition here is the same one
        ''' getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur tests before it returns
        ''' that excess.
        ''' </summary>
        Private Function getZusatzballast(ByVal p_BereichKombiniert As BereichKombiniert, ByVal p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double
            ' korrigierte Blockwerte nehmen.
            ' wenn differenz nicht zulässig, dann Zusatzballast benötigt

            If getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen) _
                - DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) < _
                Me.getZulDifferenzReihenZuBlockCpAmReihenende() Then

                ' A difference equal to the allowance is not below it, so it goes to the Else
                ' branch; there the excess is 0, and the result is 0 as well.
                Return 0
            Else
                ' Example: an excess cp of 0.02 with Winddruck 0.5 and a 1.758 m² system area
                ' gives 0.02 × 0.5 × 100 × 1.758 = 1.758 before yQ_A and yG_Stb_A are applied; the
                ' result is rounded to 0.1 kg.
                Return Math.Round(modFunktionenen.get_yQ_A() * _
                    getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(p_BereichKombiniert, _
                        p_Himmelsrichtungen) * _
                    Winddruck * 100 * getLaengeSystem_m(Modul) * _
                    getBreiteSystem_m(Modul, Modulneigung_grad) / modFunktionenen.get_yG_Stb_A(), 1)
            End If
        End Function

        ' Liefert die Modul-Gegenständliche Systemlängeseite_m.
        Public Shared Function getLaengeSystem_m(ByVal p_Modul As Modul) As Double
            ' Adds 5 mm to the module length and converts to metres; for example, 1650 mm gives
            ' 1.655 m.
            Return (p_Modul.Modullaenge_mm + 5) / 1000
        End Function

        ''' <summary>
        ''' Projects the module width with Pythagoras, using the rack height from getHoeheSystem_m
        ''' as the other side, then adds a fixed 84 mm at angle 10 or 137 mm at any other angle. A
        ''' width smaller than that height makes the square root argument negative, and Math.Sqrt
        ''' then returns NaN.
        ''' </summary>
        Public Shared Function getBreiteSystem_m(ByVal p_Modul As Modul, ByVal p_Modulneigung As Integer) As Double
            Dim Breiteamsystem_m As Double
            Select Case p_Modulneigung
                Case 10
                    ' Example at angle 10: a width of 1000 mm with a height of 209 mm gives
                    ' sqrt(1000² - 209²) = 977.9; adding 84 gives 1061.9 mm, so 1.062 m.
                    Breiteamsystem_m = (Math.Sqrt(p_Modul.Modulbreite_mm ^ 2 - (getHoeheSystem_m(p_Modulneigung) * 1000) ^ 2) + 84) / 1000
                Case Else
                    ' Example at any other angle: a width of 1000 mm with a height of 304 mm gives
                    ' sqrt(1000² - 304²) = 952.7; adding 137 gives 1089.7 mm, so 1.090 m.
                    Breiteamsystem_m = (Math.Sqrt(p_Modul.Modulbreite_mm ^ 2 - (getHoeheSystem_m(p_Modulneigung) * 1000) ^ 2) + 137) / 1000
            End Select
            Return Breiteamsystem_m
        End Function

        ''' <summary>
        ''' Only angle 10 gets 0.209 m; 0, 15, 20 or any other value gets 0.304 m.
        ''' </summary>
        Public Shared Function getHoeheSystem_m(ByVal p_Modulneigung As Integer) As Double
            Dim Hoeheamsystem_m As Double
            Select Case p_Modulneigung
                Case 10
                    Hoeheamsystem_m = 0.209
                Case Else
                    Hoeheamsystem_m = 0.304
            End Select
            Return Hoeheamsystem_m
        End Function

        ''' <summary>
        ''' Per-system dead load is the module weight plus a fixed rack weight chosen by angle; a 20
        ''' kg module at angle 10 gives 22.1692 kg.
        ''' </summary>
        Private Function getGewichtSystem() As Double
            Return ModulGewicht_kg + getBemessungsgewicht_kg(Modulneigung_grad)
        End Function

        ''' <summary>
        ''' Same split as the other angle switches: exactly 10 gets 2.1692 kg, and every other angle
        ''' gets 2.5192 kg.
        ''' </summary>
        Private Function getBemessungsgewicht_kg(p_Modulneigung As Integer) As Double
            Dim Bemessungsgewicht_kg As Double
            Select Case p_Modulneigung
                Case 10
                    Bemessungsgewicht_kg = 2.1692
                Case Else
                    Bemessungsgewicht_kg = 2.5192
            End Select
            Return Bemessungsgewicht_kg
        End Function

        ''' <summary>
        ''' Erfragt den Cp-Wert in Abhängigkeit der übergebenen Parameter.
        ''' </summary>
        Private Function get_cp_Wert(ByVal p_WerteBereich As WerteBereich, ByVal p_BereichKombiniert As BereichKombiniert, ByVal p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double

            ' Blockwerte is the only case that goes through the corrected block value. ReihenWerte
            ' reads the row table directly, and EinzelWerte or any other enum value falls through
            ' to the single-value table.
            Select Case p_WerteBereich
                Case WerteBereich.Blockwerte
                    Return getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen)

                Case WerteBereich.ReihenWerte
                    Return DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)

                Case Else
                    Return DachEinzelWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)
            End Select

        End Function

        ''' <summary>
        ''' Ermitteln der korrigierten Blockwerte.
        ''' Je nach Ursprungsergebnis wird der eine, oder der angepasste Wert verwendet.
        ''' </summary>
        ''' <param name="p_BereichKombiniert">Für Cp Wert.</param>
        ''' <param name="p_Himmelsrichtungen">Für Cp Wert.</param>
        ''' <returns>Den hier verwendeten Cp Wert.</returns>
        Private Function getKorrigiertenBlockwerte(ByVal p_BereichKombiniert As BereichKombiniert, _
            ByVal p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double

            ' Keeps the block cp while it lies within the allowed in-field difference of the row
            ' cp; otherwise it returns row cp plus that allowance, on whichever side the block
            ' value lies. Example: row -0.8, block -0.5 and allowance 0.1 give a gap of 0.3, so
            ' the result is -0.7. A block of -1.0 gives a gap of 0.2 and also -0.7.
            If Math.Abs(DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) _
                    - DachblockWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)) _
                        < getZulDifferenzReihenZuBlockCpInnerhalbFeld() Then

                Return DachblockWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)
            Else
                ' With row spacing 0 and a non-zero divisor the allowance is 0; no gap is below 0,
                ' so this branch then returns the plain row cp.
                Return DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) + _
                    getZulDifferenzReihenZuBlockCpInnerhalbFeld()
            End If
        End Function

        ''' <summary>
        ''' Zulässige Differenzkraft geteilt durch alles andere.
        ''' </summary>
        Private Function getZulDifferenzReihenZuBlockCpInnerhalbFeld() As Double
            ' Turns the allowed force in kg into an allowed cp difference. It divides by the same
            ' product that turns a cp into kg in the uplift formula: yQ_A × Winddruck ×
            ' 100 × system length × system width. A wind value or system size of 0 makes the
            ' divisor 0. The result is then Infinity, or NaN when the allowed force is 0 as well,
            ' and no exception is raised.
            Return getZulDifferenzkraftAbhebenImFeld_kg() / _
                (modFunktionenen.get_yQ_A() * Winddruck * 100 * getLaengeSystem_m(Modul) * _
                 getBreiteSystem_m(Modul, Modulneigung_grad))
        End Function

        ''' <summary>
        ''' Gibt die zulässige Differenzkraft für ein abzuhebendes Modul.
        ''' Minimum aus der zulässigen Differenzkraft am Reihenverbinder
        ''' und der Differenzkraft innerhalb der Reihe.
        ''' </summary>
        Private Function getZulDifferenzkraftAbhebenImFeld_kg() As Double
            ' Spacing 0 returns 0, which makes every allowed cp difference 0 whenever the divisor
            ' is non-zero.
            If Gestellsystem.GewaehlteReihenEinteilung_mm <> 0 Then
                ' The smaller limit governs. At 1500 mm spacing the connector limit is 31.70 kg,
                ' so 29.3 kg is used; at 2000 mm it is 26.61 kg and wins. The two limits meet near
                ' 1736 mm.
                Return Math.Min(getZulDifferenzkraftREIV_kg(), getDifferenzkraftInnerhalbReihe_kg())
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Die zulässige Differenzkraft für eine abzuhebende REIV
        ''' </summary>
        ''' <remarks>
        ''' FDZ-REIV=(-100*(Rasterreihenabstand/1000)+461)/9.81
        ''' </remarks>
        Private Function getZulDifferenzkraftREIV_kg() As Double
            ' Falls linearly with spacing, by 100 per metre before the division: (461 - 150) /
            ' 9.81 = 31.70 at 1500 mm. The value turns negative above 4610 mm.
            Return (-100 * (Gestellsystem.GewaehlteReihenEinteilung_mm / 1000) + 461) / 9.81
        End Function

        Private Function getDifferenzkraftInnerhalbReihe_kg() As Double
            ' Fixed in-row limit in kg that depends on no input.
            Return 29.3
        End Function

        Private Function getZulDifferenzReihenZuBlockCpAmReihenende() As Double
            ' Same kg-to-cp conversion as getZulDifferenzReihenZuBlockCpInnerhalbFeld, with the
            ' row-end force as numerator. With a 1.758 m² area and Winddruck 0.5 the allowance is
            ' 14.7 / (yQ_A × 87.9).
            Return getZulDifferenzkraftAbhebenAmReihenende() / (modFunktionenen.get_yQ_A() * Winddruck * 100 * getLaengeSystem_m(Modul) * getBreiteSystem_m(Modul, Modulneigung_grad))
        End Function

        ''' <summary>
        ''' Gibt die zulässige Differenzkraft für ein abzuhebendes inneres Modul an einem Reihenende an.
        ''' </summary>
        Private Function getZulDifferenzkraftAbhebenAmReihenende() As Double

            ' A fixed 14.7 kg whenever a row spacing is set and 0 otherwise; the spacing value
            ' itself does not change it.
            If Gestellsystem.GewaehlteReihenEinteilung_mm <> 0 Then
                Return 14.7
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Returns how far the signed gap (corrected block cp minus row cp) exceeds the row-end
        ''' allowance, or 0 when it does not; a block value below the row value gives a negative gap
        ''' and so 0. Example: corrected -0.7, row -0.8 and allowance 0.05 give 0.1 - 0.05 = 0.05.
        ''' </summary>
        Private Function getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(ByVal p_BereichKombiniert As BereichKombiniert, ByVal p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double

            ' Berechnung des Cp-Wertes am Reihenende
            ' cp-korr - cp ref - zulässige differenzCPREIV

            If getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen) - _
                DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) < _
                    getZulDifferenzReihenZuBlockCpAmReihenende() Then

                Return 0
            Else
                Return getKorrigiertenBlockwerte(p_BereichKombiniert, p_Himmelsrichtungen) - _
                    DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) - _
                    getZulDifferenzReihenZuBlockCpAmReihenende()
            End If
        End Function


        ''' <summary>
        ''' Ermittelt die maximale Belastung eines Clips bezogen auf die Einzellast.
        ''' </summary>
        Public Function getMaximaleBelastungClip() As Double

            ' Exactly angle 10 gives 50 and every other angle gives 96; no other state is read.
            If Gestellsystem.AufstaenderungsWinkel = 10 Then
                Return 50
            Else
                Return 96
            End If
        End Function

        ''' <summary>
        ''' Maximale Belastung bezogen auf eine Einzellast, die pro Reihenverbinder maximal aufgenommen werden kann.
        ''' </summary>
        ''' <remarks>
        ''' ab v1419.1
        ''' </remarks>
        Public Function getMaximaleBelastungReihenverbinder() As Double
            ' At angle 10 the Double.MaxValue result is larger than any finite load it could be
            ' compared with; every other angle gets 70.
            If Gestellsystem.AufstaenderungsWinkel = 10 Then
                Return Double.MaxValue
            Else
                Return 70
            End If

        End Function

        ''' <summary>
        ''' Nachweis der Gebrauchstauglichkeit gegen Gleiten.
        ''' </summary>
        ''' <returns>Der zusätzliche Ballast je Modul in [kg].</returns>
        Public Function getNachweisGebrauchstauglichkeit(p_AnzRmodule As Integer, p_AnzBmodule As Integer, p_GwRmodule As Double, p_GwBmodule As Double, p_anzModuleGesamt As Integer, p_istKleinanlage As Boolean, p_dacheindeckungKiesOderWiese As Boolean, p_dachneigungWinkel As Integer) As Double

            ' Works out extra ballast per module against sliding for the GZG case. A horizontal
            ' and a vertical cp are each turned into a force scaled by the module count. The
            ' factored horizontal force is compared with a friction resistance built from weight
            ' minus factored uplift, and when the utilisation is out of range the surplus is
            ' converted into weight. p_anzModuleGesamt is used only when p_istKleinanlage is
            ' False.
            Dim ycp_H As Double = 0
            ' Small installations take the smallest horizontal cp over a fixed set of region and
            ' direction combinations from the small-field table; all others use the formula in
            ' getGlobaleCpWerte_H.
            If p_istKleinanlage Then
                Dim yHimmelsrichtungen As New List(Of Himmelsrichtung)
                Dim DataSeriesTab As New List(Of Double)

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                ' The same direction list is cleared and refilled between groups, so each call
                ' receives the list as filled at that moment.
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N3, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M3, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S3, yHimmelsrichtungen))

                ' Fifteen values are collected, so the minimum is the most negative cp; starting
                ' from Double.MaxValue lets the first real value replace it.
                ycp_H = Double.MaxValue
                For Each itemils1 As Double In DataSeriesTab
                    ycp_H = Math.Min(ycp_H, itemils1)
                Next
                ' The list is never empty here, so this reset fires only if every value equals
                ' Double.MaxValue.
                If ycp_H = Double.MaxValue Then ycp_H = 0
            Else
                ' The global value depends on the total module count, the edge classes and the row
                ' spacing.
                ycp_H = getGlobaleCpWerte_H(p_anzModuleGesamt)
            End If

            ' Horizontal force is |cp_H| × Winddruck × rack height × system length × module count
            ' × a fixed factor. Example at angle 10 with cp -0.6, Winddruck 0.5, length 1.655 m
            ' and 10 modules: 0.6 × 0.5 × 0.209 × 1.655 × 10 = 1.038 before the factor.
            Dim yF_H As Double = Math.Abs(ycp_H) * Winddruck * _
                getHoeheSystem_m(Gestellsystem.AufstaenderungsWinkel) * _
                getLaengeSystem_m(Modul) * (p_AnzBmodule + p_AnzRmodule) * 101.9367991845056

            ' The vertical cp is chosen the same way, but from the row table for small
            ' installations and from the constant -0.1 otherwise.
            Dim ycp_V As Double = 0
            If p_istKleinanlage Then
                Dim yReihenWerte As New List(Of Double)
                Dim yHimmelsrichtungenReihe As New List(Of Himmelsrichtung)

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N3, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M3, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S3, yHimmelsrichtungenReihe))

                ' Fifteen row values are collected, and the most negative one wins.
                ycp_V = Double.MaxValue
                For Each itemils2 As Double In yReihenWerte
                    ycp_V = Math.Min(ycp_V, itemils2)
                Next
                If ycp_V = Double.MaxValue Then ycp_V = 0
            Else
                ycp_V = getGlobaleCpWerte_V()
            End If

            ' Uses the projected system width where the horizontal force used the height. Example:
            ' cp -0.1, Winddruck 0.5, width 1.062 m, length 1.655 m and 10 modules give 0.879
            ' before the fixed factor.
            Dim yF_V As Double = Math.Abs(ycp_V) * Winddruck * _
                getBreiteSystem_m(Modul, Gestellsystem.AufstaenderungsWinkel) * _
                getLaengeSystem_m(Modul) * (p_AnzBmodule + p_AnzRmodule) * 101.9367991845056

            ' getGewichtSystem (module plus rack) times the module count.
            Dim yGewichtSystem As Double = getGewichtSystem() * (p_AnzBmodule + p_AnzRmodule)
            ' p_GwBmodule and p_GwRmodule are added as given, without being multiplied by any
            ' count.
            Dim yGewichtModule As Double = p_GwBmodule + p_GwRmodule

            ' The action side uses the GZG factor; getNachweisTragsicherheit uses the GZT factor
            ' instead.
            Dim yEinwirkung As Double = modFunktionenen.get_yQ_G_GZG() * yF_H

            ' Resistance is the friction value over the sliding factor, times (factored total
            ' weight minus factored uplift) divided by yN_Gleiten; a large uplift makes it
            ' negative.
            Dim yWiderstand As Double = modFunktionenen.get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False) / _
                modFunktionenen.get_yGleiten() * _
                ((modFunktionenen.get_yG_inf_g() * (yGewichtSystem + yGewichtModule) - _
                  modFunktionenen.get_yQ_G_GZG() * yF_V) / modFunktionenen.get_yN_Gleiten())

            ' A resistance of 0 gives Infinity, or NaN when the action is 0 too; NaN fails both
            ' tests below, so no extra ballast results.
            Dim yAusnutzung As Double = yEinwirkung / yWiderstand

            Dim yZusatzballast As Double = 0
            ' Ratios up to 1.00449 count as passing. A ratio of 0 or below also enters the branch;
            ' that happens when action and resistance have opposite signs or the action is 0.
            If yAusnutzung <= 0 OrElse yAusnutzung > 1.00449 Then
                ' Converts the force surplus back into weight by dividing by the friction value
                ' over the sliding factor and then by yG_inf_g.
                yZusatzballast = (yEinwirkung - yWiderstand) / _
                    (modFunktionenen.get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, False) / _
                     modFunktionenen.get_yGleiten()) / modFunktionenen.get_yG_inf_g()
            End If

            ' A module count of 0 returns 0 instead of dividing by zero; otherwise the total is
            ' spread evenly over all modules.
            If (p_AnzBmodule + p_AnzRmodule) = 0 Then
                Return 0
            Else
                Return yZusatzballast / (p_AnzBmodule + p_AnzRmodule)
            End If

        End Function

        ''' <summary>
        ''' Nachweis der Tragsicherheit gegen Gleiten.
        ''' </summary>
        ''' <returns>Der zusätzliche Ballast je Modul in [kg].</returns>
        Public Function getNachweisTragsicherheit(p_AnzRmodule As Integer, p_AnzBmodule As Integer, p_GwRmodule As Double, p_GwBmodule As Double, p_anzModuleGesamt As Integer, p_istKleinanlage As Boolean, p_dacheindeckungKiesOderWiese As Boolean, p_dachneigungWinkel As Integer) As Double

            ' Same procedure as getNachweisGebrauchstauglichkeit, differing only in the GZT factor
            ' for actions and True as the last get_My argument. The cp selection blocks in the two
            ' methods are identical and have to stay in step.
            Dim ycp_H As Double = 0
            If p_istKleinanlage Then
                Dim yHimmelsrichtungen As New List(Of Himmelsrichtung)
                Dim DataSeriesTab As New List(Of Double)

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.N3, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.M3, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungen))
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungen))

                yHimmelsrichtungen.Clear()
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                DataSeriesTab.Add(DachHorizontalWerteFuerKleineFelder.getCpWertAusBereich(BereichKombiniert.S3, yHimmelsrichtungen))

                ' Most negative of the fifteen small-field horizontal values, as in the GZG check.
                ycp_H = Double.MaxValue
                For Each itemils1 As Double In DataSeriesTab
                    ycp_H = Math.Min(ycp_H, itemils1)
                Next
                If ycp_H = Double.MaxValue Then ycp_H = 0
            Else
                ycp_H = getGlobaleCpWerte_H(p_anzModuleGesamt)
            End If

            ' Same horizontal force as in the GZG check, so a given layout produces the same yF_H
            ' in both methods.
            Dim yF_H As Double = Math.Abs(ycp_H) * Winddruck * _
                getHoeheSystem_m(Gestellsystem.AufstaenderungsWinkel) * _
                getLaengeSystem_m(Modul) * (p_AnzBmodule + p_AnzRmodule) * 101.9367991845056

            Dim ycp_V As Double = 0
            If p_istKleinanlage Then
                Dim yReihenWerte As New List(Of Double)
                Dim yHimmelsrichtungenReihe As New List(Of Himmelsrichtung)

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N3, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M3, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S1, yHimmelsrichtungenReihe))
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S2, yHimmelsrichtungenReihe))

                yHimmelsrichtungenReihe.Clear()
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Sued)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.West)
                yHimmelsrichtungenReihe.Add(Himmelsrichtung.Ost)
                yReihenWerte.Add(DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S3, yHimmelsrichtungenReihe))

                ycp_V = Double.MaxValue
                For Each itemils2 As Double In yReihenWerte
                    ycp_V = Math.Min(ycp_V, itemils2)
                Next
                If ycp_V = Double.MaxValue Then ycp_V = 0
            Else
                ycp_V = getGlobaleCpWerte_V()
            End If

            ' Same vertical force as in the GZG check; only the factors applied afterwards differ.
            Dim yF_V As Double = Math.Abs(ycp_V) * Winddruck * _
                getBreiteSystem_m(Modul, Gestellsystem.AufstaenderungsWinkel) * _
                getLaengeSystem_m(Modul) * (p_AnzBmodule + p_AnzRmodule) * 101.9367991845056

            Dim yGewichtSystem As Double = getGewichtSystem() * (p_AnzBmodule + p_AnzRmodule)
            Dim yGewichtModule As Double = p_GwBmodule + p_GwRmodule

            ' The GZT factor is applied to the horizontal action here and to the uplift inside the
            ' resistance.
            Dim yEinwirkung As Double = modFunktionenen.get_yQ_G_GZT() * yF_H

            ' Passing True to get_My is the only other difference from the GZG resistance.
            Dim yWiderstand As Double = modFunktionenen.get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, True) / _
                modFunktionenen.get_yGleiten() * _
                ((modFunktionenen.get_yG_inf_g() * (yGewichtSystem + yGewichtModule) - _
                  modFunktionenen.get_yQ_G_GZT() * yF_V) / modFunktionenen.get_yN_Gleiten())

            Dim yAusnutzung As Double = yEinwirkung / yWiderstand

            Dim yZusatzballast As Double = 0
            ' Same 1.00449 tolerance and the same handling of ratios of 0 or below as in the GZG
            ' check.
            If yAusnutzung <= 0 OrElse yAusnutzung > 1.00449 Then
                yZusatzballast = (yEinwirkung - yWiderstand) / _
                    (modFunktionenen.get_My(p_dacheindeckungKiesOderWiese, p_dachneigungWinkel, True) / _
                     modFunktionenen.get_yGleiten()) / modFunktionenen.get_yG_inf_g()
            End If

            If (p_AnzBmodule + p_AnzRmodule) = 0 Then
                Return 0
            Else
                ' Ballast per module; a count of 0 returned 0 on the branch above.
                Return yZusatzballast / (p_AnzBmodule + p_AnzRmodule)
            End If

        End Function

#Region "allgemeine Modelldaten"

        ''' <summary>
        ''' 3.6.2	Globale Cpe,10-Werte für h tot ≤ 2.50m
        ''' </summary>
        ''' <param name="anzModuleGesamt"></param>
        Public Function getGlobaleCpWerte_H(ByVal anzModuleGesamt As Integer) As Double

            ' Caps the count at 100, so all counts of 100 or more give the same base. Example: 100
            ' modules give 0.18 - 0.48 + 0.52 = 0.22, 50 give 0.045 - 0.24 + 0.52 = 0.325, and 0
            ' gives 0.52.
            Dim yFlachStern As Integer = Math.Min(100, anzModuleGesamt)

            Dim yxA As Double = 0.000018
            Dim yxB As Double = -0.0048
            Dim yxC As Double = 0.52
            Dim yxD As Double = 0
            Dim yxGErrichtung As Double

            ' Adds 0.04 when any one of the four edge distances, together with RandZone_mm, is
            ' classed GRRA by getSystemWahlRand.
            If getSystemWahlRand(Dach.RandAbstandNord_mm, Dach.RandZone_mm) = modEnum.SystemWahlRand.GRRA OrElse _
                getSystemWahlRand(Dach.RandAbstandSued_mm, Dach.RandZone_mm) = modEnum.SystemWahlRand.GRRA OrElse _
                getSystemWahlRand(Dach.RandAbstandOst_mm, Dach.RandZone_mm) = modEnum.SystemWahlRand.GRRA OrElse _
                getSystemWahlRand(Dach.RandAbstandWest_mm, Dach.RandZone_mm) = modEnum.SystemWahlRand.GRRA Then
                yxD = 0.04
            Else
                yxD = 0
            End If

            ' yxg in 3.6.5
            yxGErrichtung = (Gestellsystem.GewaehlteReihenEinteilung_mm / 1000 - 1.5) * 0.1

            ' The spacing term adds 0.1 per metre above 1.5 m and subtracts below it: 2000 mm
            ' gives +0.05 and 1000 mm gives -0.05. So 100 modules, no GRRA edge and 2000 mm
            ' spacing sum to 0.27.
            Return yxA * yFlachStern ^ 2 + yxB * yFlachStern + yxC + yxD + yxGErrichtung
        End Function

        Public Function getGlobaleCpWerte_V() As Double
            ' Fixed vertical cp for installations that are not small; callers use its absolute
            ' value.
            Return -0.1
        End Function

#End Region

        ''' <summary>
        ''' Adds ballast where the factored wind force from a base cp plus corrections exceeds the
        ''' row-end force and two connector limits.
        ''' </summary>
        Private Function getZusatzBallastGrossesDeltaCp_kg(ByVal p_BereichKombiniert As BereichKombiniert, ByVal p_S1Sonder As Boolean) As Double

            ' At 1500 mm spacing the subtracted amount is 14.7 + 2 × 31.70 = 78.1 kg, so the
            ' factored wind term must pass 78.1 kg before any ballast is added.
            Dim yZusatzballast_kg As Double = modFunktionenen.get_yQ_A() * _
                Math.Abs(getCpWertFuergetZusatzBallastGrossesDeltaCp_kg(p_BereichKombiniert, p_S1Sonder)) * _
                Winddruck * 100 * getLaengeSystem_m(Modul) * _
                getBreiteSystem_m(Modul, Modulneigung_grad) / modFunktionenen.get_yG_Stb_A() - _
                14.7 - 2 * getZulDifferenzkraftREIV_kg()

            ' A surplus of zero or less gives no ballast; a positive surplus is rounded to 0.1 kg.
            If yZusatzballast_kg <= 0 Then
                Return 0
            Else
                Return Math.Round(yZusatzballast_kg, 1)
            End If
        End Function

        ''' <summary>
        ''' Builds the cp for N1, M1 or S1 from a fixed base value plus the smaller row-end and
        ''' in-field corrections of the east and west sides; any other region returns 0.
        ''' </summary>
        Private Function getCpWertFuergetZusatzBallastGrossesDeltaCp_kg(ByVal p_BereichKombiniert As BereichKombiniert, ByVal p_S1Sonder As Boolean) As Double

            Dim yCp As Double = 0

            ' Each side's list starts with its own direction and gets the region's north or south
            ' directions added below. N1 gives [Ost, Nord] and [West, Nord]; M1 gives [Ost, Sued,
            ' Nord] and [West, Sued, Nord].
            Dim yHimmelsrichtungenOst As New List(Of Himmelsrichtung)
            yHimmelsrichtungenOst.Add(Himmelsrichtung.Ost)

            Dim yHimmelsrichtungenWest As New List(Of Himmelsrichtung)
            yHimmelsrichtungenWest.Add(Himmelsrichtung.West)

            Select Case p_BereichKombiniert
                Case BereichKombiniert.N1
                    yHimmelsrichtungenOst.Add(Himmelsrichtung.Nord)
                    yHimmelsrichtungenWest.Add(Himmelsrichtung.Nord)

                Case BereichKombiniert.M1
                    yHimmelsrichtungenOst.Add(Himmelsrichtung.Sued)
                    yHimmelsrichtungenWest.Add(Himmelsrichtung.Sued)
                    yHimmelsrichtungenOst.Add(Himmelsrichtung.Nord)
                    yHimmelsrichtungenWest.Add(Himmelsrichtung.Nord)

                Case BereichKombiniert.S1
                    yHimmelsrichtungenOst.Add(Himmelsrichtung.Sued)
                    yHimmelsrichtungenWest.Add(Himmelsrichtung.Sued)
            End Select

            ' These two calls must run before the in-field corrections. They go through
            ' getKorrigiertenBlockwerte, which builds the block and row tables that
            ' getCpKorekturImFeld_kg reads from the fields directly.
            Dim yKorrekturReihenendeWest As Double = getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(p_BereichKombiniert, yHimmelsrichtungenWest)
            Dim yKorrekturReihenendeOst As Double = getCpKorrekturAmReihenendeZusaetzlichZurAllgemeinenCpBKorrektur(p_BereichKombiniert, yHimmelsrichtungenOst)
            Dim yKorrekturFeldWest As Double = getCpKorekturImFeld_kg(p_BereichKombiniert, yHimmelsrichtungenWest)
            Dim yKorrekturFeldOst As Double = getCpKorekturImFeld_kg(p_BereichKombiniert, yHimmelsrichtungenOst)

            ' Takes the side with the smaller excess. Apart from NaN, each correction is 0 or
            ' more, so yKorrektur is 0 or more as well.
            Dim yKorrekturReihenende As Double = Math.Min(yKorrekturReihenendeWest, yKorrekturReihenendeOst)
            Dim yKorrekturFeld As Double = Math.Min(yKorrekturFeldWest, yKorrekturFeldOst)
            Dim yKorrektur As Double = yKorrekturReihenende + yKorrekturFeld

            ' Example: N1 with corrections 0.03 and 0.02 gives -0.2 + 0.05 = -0.15, so 0.15 enters
            ' the caller's absolute value.
            Select Case p_BereichKombiniert
                Case BereichKombiniert.N1
                    yCp = -0.2 + yKorrektur

                Case BereichKombiniert.M1
                    yCp = -0.1 + yKorrektur

                Case BereichKombiniert.S1
                    If p_S1Sonder Then
                        yCp = -0.35 + yKorrektur
                    Else
                        yCp = -0.2 + yKorrektur
                    End If
            End Select

            ' Any region other than N1, M1 or S1 keeps the starting value of 0.
            Return yCp
        End Function

        ''' <summary>
        ''' Returns how far the signed, uncorrected gap (block cp minus row cp) exceeds the in-field
        ''' allowance, or 0 when it does not.
        ''' </summary>
        Private Function getCpKorekturImFeld_kg(ByVal p_BereichKombiniert As BereichKombiniert, ByVal p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double
            ' Reads m_DachBlockWerte and m_DachReihenWerte without the lazy properties, so both
            ' tables must already exist; otherwise a NullReferenceException is raised.
            Dim yDifferenz As Double = m_DachBlockWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen) - _
                m_DachReihenWerte.getCpWertAusBereich(p_BereichKombiniert, p_Himmelsrichtungen)

            ' A gap equal to the allowance goes to the Else branch and yields 0.
            If yDifferenz < getZulDifferenzReihenZuBlockCpInnerhalbFeld() Then
                Return 0
            Else
                Return yDifferenz - getZulDifferenzReihenZuBlockCpInnerhalbFeld()
            End If
        End Function

        ''' <summary>
        ''' The limits are inclusive: 300 mm gives ATT, 300.5 or 600 give ATM, and 601 gives ATH;
        ''' NaN fails both tests and gives ATH.
        ''' </summary>
        Public Shared Function getSystemWahlAttika(ByVal p_HoeheAttika_mm As Double) As modEnum.SystemWahlAttika
            If p_HoeheAttika_mm <= 300 Then
                Return modEnum.SystemWahlAttika.ATT
            ElseIf p_HoeheAttika_mm <= 600 Then
                Return modEnum.SystemWahlAttika.ATM
            Else
                Return modEnum.SystemWahlAttika.ATH
            End If
        End Function

        ''' <summary>
        ''' Lays out the corrected block cps as rows 1, 2 and 3 for the N, M and S regions, with
        ''' five columns each. Columns 1 and 2 use west-side directions and column 3 uses both
        ''' sides. Columns 4 and 5 mirror columns 2 and 1 with east-side directions, and each cell
        ''' carries its region colour.
        ''' </summary>
        Public Function getKorrigierteBlockwerte() As TabelleCpWerte
            Dim yZeilen As New SortedList(Of Integer, TabellenZeileCpWerte)

            Dim yZeileNord As New TabellenZeileCpWerte("", 1, _
                New CpWert("", 1, getKorrigiertenBlockwerte(BereichKombiniert.N1, getHimmelsrichtungen(BereichKombiniert.N1, True)), getFarbe(BereichKombiniert.N1)), _
                New CpWert("", 2, getKorrigiertenBlockwerte(BereichKombiniert.N2, getHimmelsrichtungen(BereichKombiniert.N2, True)), getFarbe(BereichKombiniert.N2)), _
                New CpWert("", 3, getKorrigiertenBlockwerte(BereichKombiniert.N3, getHimmelsrichtungen(BereichKombiniert.N3, True)), getFarbe(BereichKombiniert.N3)), _
                New CpWert("", 4, getKorrigiertenBlockwerte(BereichKombiniert.N2, getHimmelsrichtungen(BereichKombiniert.N2, False)), getFarbe(BereichKombiniert.N2)), _
                New CpWert("", 5, getKorrigiertenBlockwerte(BereichKombiniert.N1, getHimmelsrichtungen(BereichKombiniert.N1, False)), getFarbe(BereichKombiniert.N1)))
            ' The SortedList is keyed by each row's Zeile value; Add raises an ArgumentException
            ' if two rows report the same key.
            yZeilen.Add(yZeileNord.Zeile, yZeileNord)

            Dim yZeileMitte As New TabellenZeileCpWerte("", 2, _
                New CpWert("", 1, getKorrigiertenBlockwerte(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True)), getFarbe(BereichKombiniert.M1)), _
                New CpWert("", 2, getKorrigiertenBlockwerte(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True)), getFarbe(BereichKombiniert.M2)), _
                New CpWert("", 3, getKorrigiertenBlockwerte(BereichKombiniert.M3, getHimmelsrichtungen(BereichKombiniert.M3, True)), getFarbe(BereichKombiniert.M3)), _
                New CpWert("", 4, getKorrigiertenBlockwerte(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, False)), getFarbe(BereichKombiniert.M2)), _
                New CpWert("", 5, getKorrigiertenBlockwerte(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, False)), getFarbe(BereichKombiniert.M1)))
            yZeilen.Add(yZeileMitte.Zeile, yZeileMitte)

            Dim yZeileSued As New TabellenZeileCpWerte("", 3, _
                New CpWert("", 1, getKorrigiertenBlockwerte(BereichKombiniert.S1, getHimmelsrichtungen(BereichKombiniert.S1, True)), getFarbe(BereichKombiniert.S1)), _
                New CpWert("", 2, getKorrigiertenBlockwerte(BereichKombiniert.S2, getHimmelsrichtungen(BereichKombiniert.S2, True)), getFarbe(BereichKombiniert.S2)), _
                New CpWert("", 3, getKorrigiertenBlockwerte(BereichKombiniert.S3, getHimmelsrichtungen(BereichKombiniert.S3, True)), getFarbe(BereichKombiniert.S3)), _
                New CpWert("", 4, getKorrigiertenBlockwerte(BereichKombiniert.S2, getHimmelsrichtungen(BereichKombiniert.S2, False)), getFarbe(BereichKombiniert.S2)), _
                New CpWert("", 5, getKorrigiertenBlockwerte(BereichKombiniert.S1, getHimmelsrichtungen(BereichKombiniert.S1, False)), getFarbe(BereichKombiniert.S1)))
            yZeilen.Add(yZeileSued.Zeile, yZeileSued)

            Return New TabelleCpWerte("", yZeilen)
        End Function

        ''' <summary>
        ''' Same grid as getKorrigierteBlockwerte, filled with uncorrected row-table values; reading
        ''' it builds the row table if needed.
        ''' </summary>
        Public Function getReihenwerte() As TabelleCpWerte
            Dim yZeilen As New SortedList(Of Integer, TabellenZeileCpWerte)

            Dim yZeileNord As New TabellenZeileCpWerte("", 1, _
                New CpWert("", 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N1, getHimmelsrichtungen(BereichKombiniert.N1, True)), getFarbe(BereichKombiniert.N1)), _
                New CpWert("", 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N2, getHimmelsrichtungen(BereichKombiniert.N2, True)), getFarbe(BereichKombiniert.N2)), _
                New CpWert("", 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N3, getHimmelsrichtungen(BereichKombiniert.N3, True)), getFarbe(BereichKombiniert.N3)), _
                New CpWert("", 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N2, getHimmelsrichtungen(BereichKombiniert.N2, False)), getFarbe(BereichKombiniert.N2)), _
                New CpWert("", 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.N1, getHimmelsrichtungen(BereichKombiniert.N1, False)), getFarbe(BereichKombiniert.N1)))
            yZeilen.Add(yZeileNord.Zeile, yZeileNord)

            Dim yZeileMitte As New TabellenZeileCpWerte("", 2, _
                New CpWert("", 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True)), getFarbe(BereichKombiniert.M1)), _
                New CpWert("", 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True)), getFarbe(BereichKombiniert.M2)), _
                New CpWert("", 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M3, getHimmelsrichtungen(BereichKombiniert.M3, True)), getFarbe(BereichKombiniert.M3)), _
                New CpWert("", 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, False)), getFarbe(BereichKombiniert.M2)), _
                New CpWert("", 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, False)), getFarbe(BereichKombiniert.M1)))
            yZeilen.Add(yZeileMitte.Zeile, yZeileMitte)

            Dim yZeileSued As New TabellenZeileCpWerte("", 3, _
                New CpWert("", 1, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S1, getHimmelsrichtungen(BereichKombiniert.S1, True)), getFarbe(BereichKombiniert.S1)), _
                New CpWert("", 2, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S2, getHimmelsrichtungen(BereichKombiniert.S2, True)), getFarbe(BereichKombiniert.S2)), _
                New CpWert("", 3, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S3, getHimmelsrichtungen(BereichKombiniert.S3, True)), getFarbe(BereichKombiniert.S3)), _
                New CpWert("", 4, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S2, getHimmelsrichtungen(BereichKombiniert.S2, False)), getFarbe(BereichKombiniert.S2)), _
                New CpWert("", 5, DachReihenWerte.getCpWertAusBereich(BereichKombiniert.S1, getHimmelsrichtungen(BereichKombiniert.S1, False)), getFarbe(BereichKombiniert.S1)))
            yZeilen.Add(yZeileSued.Zeile, yZeileSued)

            Return New TabelleCpWerte("", yZeilen)
        End Function

        ''' <summary>
        ''' Same grid filled from the single-value table, which is built here on first access if no
        ''' field calculation has needed it yet.
        ''' </summary>
        Public Function getEinzelwerte() As TabelleCpWerte
            Dim yZeilen As New SortedList(Of Integer, TabellenZeileCpWerte)

            Dim yZeileNord As New TabellenZeileCpWerte("", 1, _
                New CpWert("", 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.N1, getHimmelsrichtungen(BereichKombiniert.N1, True)), getFarbe(BereichKombiniert.N1)), _
                New CpWert("", 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.N2, getHimmelsrichtungen(BereichKombiniert.N2, True)), getFarbe(BereichKombiniert.N2)), _
                New CpWert("", 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.N3, getHimmelsrichtungen(BereichKombiniert.N3, True)), getFarbe(BereichKombiniert.N3)), _
                New CpWert("", 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.N2, getHimmelsrichtungen(BereichKombiniert.N2, False)), getFarbe(BereichKombiniert.N2)), _
                New CpWert("", 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.N1, getHimmelsrichtungen(BereichKombiniert.N1, False)), getFarbe(BereichKombiniert.N1)))
            yZeilen.Add(yZeileNord.Zeile, yZeileNord)

            Dim yZeileMitte As New TabellenZeileCpWerte("", 2, _
                New CpWert("", 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, True)), getFarbe(BereichKombiniert.M1)), _
                New CpWert("", 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, True)), getFarbe(BereichKombiniert.M2)), _
                New CpWert("", 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M3, getHimmelsrichtungen(BereichKombiniert.M3, True)), getFarbe(BereichKombiniert.M3)), _
                New CpWert("", 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M2, getHimmelsrichtungen(BereichKombiniert.M2, False)), getFarbe(BereichKombiniert.M2)), _
                New CpWert("", 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.M1, getHimmelsrichtungen(BereichKombiniert.M1, False)), getFarbe(BereichKombiniert.M1)))
            yZeilen.Add(yZeileMitte.Zeile, yZeileMitte)

            Dim yZeileSued As New TabellenZeileCpWerte("", 3, _
                New CpWert("", 1, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.S1, getHimmelsrichtungen(BereichKombiniert.S1, True)), getFarbe(BereichKombiniert.S1)), _
                New CpWert("", 2, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.S2, getHimmelsrichtungen(BereichKombiniert.S2, True)), getFarbe(BereichKombiniert.S2)), _
                New CpWert("", 3, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.S3, getHimmelsrichtungen(BereichKombiniert.S3, True)), getFarbe(BereichKombiniert.S3)), _
                New CpWert("", 4, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.S2, getHimmelsrichtungen(BereichKombiniert.S2, False)), getFarbe(BereichKombiniert.S2)), _
                New CpWert("", 5, DachEinzelWerte.getCpWertAusBereich(BereichKombiniert.S1, getHimmelsrichtungen(BereichKombiniert.S1, False)), getFarbe(BereichKombiniert.S1)))
            yZeilen.Add(yZeileSued.Zeile, yZeileSued)

            Return New TabelleCpWerte("", yZeilen)
        End Function

        ''' <summary>
        ''' Builds the direction list a table cell passes to getCpWertAusBereich: N regions get
        ''' Nord, S regions Sued and M regions both. The 3 regions then get West and Ost, while the
        ''' 1 and 2 regions get West when istLinks is True and Ost otherwise. Example: M1 with
        ''' istLinks True gives [Nord, Sued, West], and S3 gives [Sued, West, Ost].
        ''' </summary>
        Private Function getHimmelsrichtungen(ByVal p_BereichKobi As BereichKombiniert, ByVal istLinks As Boolean) As List(Of Himmelsrichtung)
            Dim yHimmelsrichtungen As New List(Of Himmelsrichtung)

            If p_BereichKobi = BereichKombiniert.M1 OrElse p_BereichKobi = BereichKombiniert.M2 OrElse p_BereichKobi = BereichKombiniert.M3 Then
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
            ElseIf p_BereichKobi = BereichKombiniert.S1 OrElse p_BereichKobi = BereichKombiniert.S2 OrElse p_BereichKobi = BereichKombiniert.S3 Then
                yHimmelsrichtungen.Add(Himmelsrichtung.Sued)
            ElseIf p_BereichKobi = BereichKombiniert.N1 OrElse p_BereichKobi = BereichKombiniert.N2 OrElse p_BereichKobi = BereichKombiniert.N3 Then
                yHimmelsrichtungen.Add(Himmelsrichtung.Nord)
            End If

            ' An enum value outside the nine regions adds nothing above and ends up with a single
            ' West or Ost.
            If p_BereichKobi = BereichKombiniert.N3 OrElse p_BereichKobi = BereichKombiniert.S3 OrElse p_BereichKobi = BereichKombiniert.M3 Then
                yHimmelsrichtungen.Add(Himmelsrichtung.West)
                yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
            Else
                If istLinks Then
                    yHimmelsrichtungen.Add(Himmelsrichtung.West)
                Else
                    yHimmelsrichtungen.Add(Himmelsrichtung.Ost)
                End If
            End If

            Return yHimmelsrichtungen
        End Function

        ''' <summary>
        ''' Gives a fixed display colour per region, with M1, M2 and M3 built from ARGB values; any
        ''' other value gives Color.Transparent.
        ''' </summary>
        Public Shared Function getFarbe(ByVal p_bereichKobi As BereichKombiniert) As Color
            Select Case p_bereichKobi
                Case BereichKombiniert.N1
                    Return Color.Red
                Case BereichKombiniert.N2
                    Return Color.Orange
                Case BereichKombiniert.N3
                    Return Color.Yellow
                Case BereichKombiniert.M1
                    Return Color.FromArgb(114, 56, 56)
                Case BereichKombiniert.M2
                    Return Color.FromArgb(0, 128, 0)
                Case BereichKombiniert.M3
                    Return Color.FromArgb(0, 255, 128)
                Case BereichKombiniert.S1
                    Return Color.Blue
                Case BereichKombiniert.S2
                    Return Color.BlueViolet
                Case BereichKombiniert.S3
                    Return Color.Violet
                Case Else
                    Return Color.Transparent
            End Select
        End Function

    End Class

End Namespace
