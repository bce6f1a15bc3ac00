' Supplies the fixed safety factors and coefficients for the ballast calculation, plus three
' checks: a block factor by module tilt, a reinforcement test for edge zones, and a check of the
' highest module pressure against a permitted limit. The functions share no state.
' BereichKombiniert comes from the imported namespace. The two private helpers at the end feed
' only istMaximalerDruckUeberschritten, which compares its largest load combination with the limit
' they compute.
Imports Obrotor.Ballastberechnung.Mach1

Public Module modFunktionenen

    ''' <summary>
    ''' Only tilts of exactly 15 and 10 degrees are mapped (to 1 and 1.15). Any other tilt, such as
    ''' 12, falls through and returns 100.
    ''' </summary>
    Public Function getFaktorFuerBlockN1(p_Modulneigung_Grad As Integer) As Double
        If p_Modulneigung_Grad = 15 Then
            Return 1
        ElseIf p_Modulneigung_Grad = 10 Then
            Return 1.15
        End If
        Return 100
    End Function

    ''' <summary>
    ''' Only zones N1 and S1 with a left or right neighbour qualify; there any negative wind load or
    ''' one above 0.8 counts, but exactly 0.8 does not.
    ''' </summary>
    Public Function istVerstaerkt(p_bereich As BereichKombiniert, p_WerteBereich As WerteBereich, p_hatNachbarLinksRechts As Boolean, p_windlast As Double) As Boolean

        If (p_bereich = BereichKombiniert.N1 OrElse p_bereich = BereichKombiniert.S1) AndAlso p_hatNachbarLinksRechts Then
            If p_windlast > 0.8 OrElse p_windlast < 0 Then
                Return True
            End If
            Return False
        End If

        Return False
    End Function

    ''' <summary>
    ''' The partial factors below take no input and return the same constant on every call. get_yQ_A
    ''' and get_yQ_G_GZT both give 1.5.
    ''' </summary>
    Public Function get_yQ_A() As Double
        Return 1.5
    End Function

    Public Function get_yG_Stb_A() As Double
        Return 0.9
    End Function

    Public Function get_yQ_G_GZT() As Double
        Return 1.5
    End Function

    ''' <summary>
    ''' The coefficient starts at 0.6, or 0.41 for gravel or green roofs. With pReibungskraft set it
    ''' is returned unchanged. Otherwise it is reduced for roof slope as cos(a) * my - tan(a). For
    ''' example, 5 degrees with 0.6 gives 0.9962 * 0.6 - 0.0875, about 0.510, and 0 degrees leaves
    ''' it unchanged.
    ''' </summary>
    Public Function get_My(p_dacheindeckungIstKiesOderGruen As Boolean, p_dachneigungsWinkel_Grad As Integer, pReibungskraft As Boolean) As Double
        Dim myLeicht As Double = 0.6

        If (p_dacheindeckungIstKiesOderGruen = True) Then
            myLeicht = 0.41
        End If

        If (pReibungskraft = True) Then
            Return myLeicht
        Else
            Return Math.Cos(p_dachneigungsWinkel_Grad * Math.PI / 180) * myLeicht - (Math.Sin(p_dachneigungsWinkel_Grad * Math.PI / 180)) / Math.Cos(p_dachneigungsWinkel_Grad * Math.PI / 180)
        End If
    End Function


    Public Function get_yQ_G_GZG() As Double
        Return 1
    End Function

    Public Function get_yGleiten() As Double
        Return 1.2
    End Function

    Public Function get_yN_Gleiten() As Double
        Return 1
    End Function

    Public Function get_yG_inf_g() As Double
        Return 1
    End Function

    Public Function istMaximalerDruckUeberschritten(p_Modulgewicht_kg As Double, p_Modulfaeche_qm As Double, p_AufstaenderungsWinkel_Grad As Integer, p_windlast_kN As Double, p_schneelast_kN As Double) As Boolean
        ' The angle is converted to radians here despite the _Grad suffix. Each combination below
        ' turns the module mass into kN via * 9.81 / 1000 and scales it by cos of this angle.
        Dim aufstaenderungsWinkel_Grad = p_AufstaenderungsWinkel_Grad * Math.PI / 180

        '--Gewicht + Schnee + Wind (Schnee fuehrend)--
        Dim druckSchneeFuehrend As Double = 1.35 * ((p_Modulgewicht_kg * 9.81) / 1000) * Math.Cos(aufstaenderungsWinkel_Grad) + 1.5 * p_schneelast_kN * (p_Modulfaeche_qm * Math.Cos(aufstaenderungsWinkel_Grad)) * Math.Cos(aufstaenderungsWinkel_Grad) + 1.5 * 0.6 * p_Modulfaeche_qm * p_windlast_kN * 1

        '--Gewicht + Wind + Schnee (Wind fuehrend)--
        Dim druckWindFuehrend As Double = 1.35 * ((p_Modulgewicht_kg * 9.81) / 1000) * Math.Cos(aufstaenderungsWinkel_Grad) + 0.75 * p_schneelast_kN * (p_Modulfaeche_qm * Math.Cos(aufstaenderungsWinkel_Grad)) * Math.Cos(aufstaenderungsWinkel_Grad) + 1.5 * p_Modulfaeche_qm * p_windlast_kN * 1

        '--Gewicht + Sog--
        Dim druckSog As Double = 0.9 * ((p_Modulgewicht_kg * 9.81) / 1000) * Math.Cos(aufstaenderungsWinkel_Grad) + 1.5 * p_Modulfaeche_qm * p_windlast_kN * (-0.95)

        ' All three combinations are collected so the largest one decides the result.
        Dim listeDrueck As New List(Of Double)

        listeDrueck.Add(druckSchneeFuehrend)
        listeDrueck.Add(druckWindFuehrend)
        listeDrueck.Add(druckSog)

        ' Starting at Double.MinValue lets the first value win even when it is negative, as the
        ' suction case can be with a positive wind load.
        Dim hoechsterDruck As Double = Double.MinValue

        For Each iterDruck As Double In listeDrueck
            If iterDruck > hoechsterDruck Then
                hoechsterDruck = iterDruck
            End If
        Next

        ' The comparison is strict, so a pressure exactly at the limit returns False.
        If hoechsterDruck > getMaximalZulaessigerDruck_kN() Then
            Return True
        End If

        Return False
    End Function


    ''' <summary>
    ''' The limit works out to 948 / 1.5 * 9.81 / 1000 = 6.19992 kN.
    ''' </summary>
    Private Function getMaximalZulaessigerDruck_kN() As Double

        Return 948 / getSF() * 9.81 / 1000
    End Function

    ''' <summary>
    ''' This factor divides the 948 in getMaximalZulaessigerDruck_kN, so raising it lowers the
    ''' permitted pressure.
    ''' </summary>
    Private Function getSF() As Double
        Return 1.5
    End Function
End Module
