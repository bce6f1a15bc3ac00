Namespace Sonnenstandsalgorithmus
''' <summary>
'''   SUNAE Algorithmus
''' </summary>
Public Class SUNAE
    Inherits Sonnenstandsalgorithmus

#Region "Public Functions"
    ''' <summary>
    '''   Erstellt eine Kopie von sich Selbst
    ''' </summary>
    ''' <returns>
    '''   Kopie des Algorithmus
    ''' </returns>
    ''' <remarks>
    '''   keine
    ''' </remarks>
    Overrides Function Copy() As Sonnenstandsalgorithmus
        ' SUNAE has no fields, so a fresh instance is a complete copy.
        Return New SUNAE()
    End Function

    ''' <summary>
    '''   Sonnenstand - Azimuth und Height berechnen
    ''' </summary>
    ''' <param name="r_SunAzimuth">Rueckgabewert Azimuth</param>
    ''' <param name="r_SunHeight">Rueckgabewert Height</param>
    ''' <param name="p_td">Zeitpunkt der Berechnung - Datumsformat</param>
    ''' <param name="p_lat">Geografische Breite</param>
    ''' <param name="p_lon">Geografische Laenge</param>
    ''' <param name="p_timezone">Zeitzone in Stunden unter Beruecksichtigung Sommer- bzw. Winterzeit</param>
    ''' <remarks>
    '''   keine
    ''' </remarks>
    Public Overrides Sub SunPosition(ByRef r_SunAzimuth As Double, ByRef r_SunHeight As Double, p_td As Date, p_lat As Double, p_lon As Double, p_timezone As Double)
        ' Declarations
        Dim year As Integer
        Dim leapdays As Integer
        Dim zeit As Double
        Dim juldt As Double
        Dim theta As Double
        Dim M As Double
        Dim LD As Double
        Dim epsilon As Double
        Dim alpha As Double
        Dim delta As Double
        Dim sternzeit As Double
        Dim ortsSternzeit As Double
        Dim StundenWink As Double
        Dim breite As Double
        Dim sinhoew As Double
        Dim height As Double
        Dim refraktion As Double
        Dim hoeheRefr As Double
        Dim sinAzimuth As Double
        Dim Azimuth As Double

        Const rcTN = 4.900968
        Dim pi2 = 2 * Math.PI

        year = p_td.Year - 1980
        leapdays = year \ 4

        ' Weltzeit in Stunden
        zeit = p_td.Hour + 1 * (p_td.Minute + p_td.Second / 60) / 60 - p_timezone

        ' Tage seit Beginn 1980
        juldt = year * 365 + leapdays + p_td.DayOfYear - 1 + zeit / 24
        ' A year divisible by four is a leap year already counted in leapdays, while DayOfYear
        ' also includes its 29 February, so one day is taken off.
        If year = leapdays * 4 Then
            juldt -= 1
        End If
        ' VB's \ truncates toward zero, so years before 1980 get a separate one-day correction.
        If year < 0 And Not (year = leapdays * 4) Then
            juldt -= 1
        End If

        ' One full turn per 365.25 days; juldt = 365.25 gives 2π.
        theta = Galnelio.Helper.Math.rad(360 * juldt / 365.25)

        ' Mittlere Anomalie
        M = -0.031271 - 4.53963E-07 * juldt + theta

        ' Ekliptikale Laenge
        LD = rcTN + 3.67474E-07 * juldt + (0.033434 - 2.3E-09 * juldt) * Math.Sin(M) + 0.000349 * Math.Sin(2 * M) + theta

        ' Schiefe der Ekliptik
        epsilon = 0.40914 - 6.2149E-09 * juldt

        ' Rektaszension
        alpha = Math.Atan2(Math.Sin(LD) * Math.Cos(epsilon), Math.Cos(LD))
        If alpha < 0 Then
            alpha += pi2
        End If

        '   Abweichung der Sonne (delta)
        delta = Math.Asin(Math.Sin(LD) * Math.Sin(epsilon))

        ' Sternzeit Greenwich
        sternzeit = 1.759335 + pi2 * (juldt / 365.25 - year) + 3.694E-07 * juldt
        ' One subtraction suffices here: the year term stays below one full turn, so sternzeit
        ' stays below two turns.
        If sternzeit > pi2 Then
            sternzeit -= pi2
        End If

        ' Ortssternzeit
        ortsSternzeit = sternzeit + Galnelio.Helper.Math.rad(zeit * 15 + p_lon)
        If ortsSternzeit > pi2 Then
            ortsSternzeit -= pi2
        End If

        ' Stundenwinkel
        StundenWink = alpha - ortsSternzeit

        breite = Galnelio.Helper.Math.rad(p_lat)

        ' Hoehe
        sinhoew = Math.Sin(breite) * Math.Sin(delta) + Math.Cos(breite) * Math.Cos(delta) * Math.Cos(StundenWink)
        ' Rounding can push the value just outside -1..1, where Asin would return NaN.
        If sinhoew > 1 Then
            sinhoew = 1
        End If
        If sinhoew < -1 Then
            sinhoew = -1
        End If
        height = Galnelio.Helper.Math.grad(Math.Asin(sinhoew))

        ' Refraktion
        refraktion = 3.51561 * (0.1594 + 0.0196 * height + 0.00002 * height * height) / (1 + 0.505 * height + 0.0845 * height * height)
        hoeheRefr = height + refraktion

        ' Azimut
        sinAzimuth = Math.Cos(delta) * Math.Sin(StundenWink) / Math.Cos(Galnelio.Helper.Math.rad(height))
        If sinAzimuth > 1 Then
            sinAzimuth = 1
        End If
        If sinAzimuth < -1 Then
            sinAzimuth = -1
        End If
        Azimuth = Galnelio.Helper.Math.grad(Math.Asin(sinAzimuth))

        ' Asin only yields -90° to 90°, so this test moves the azimuth into the other half-circle
        ' when needed, north and south of the equator.
        If Math.Sin(Galnelio.Helper.Math.rad(hoeheRefr)) * Math.Sin(breite) <= Math.Sin(delta) Then
            If Azimuth < 0 Then
                Azimuth += 360
            End If
            Azimuth = 180 - Azimuth
        End If

        r_SunAzimuth = 180 - Azimuth
        r_SunHeight = hoeheRefr

    End Sub
#End Region

End Class
End Namespace
