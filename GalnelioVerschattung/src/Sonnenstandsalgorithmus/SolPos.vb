' Computes the sun's azimuth and refraction-corrected elevation for a local date and time,
' latitude, longitude and timezone offset, using a low-precision solar ephemeris. The date becomes
' a day count from the J2000.0 epoch. Mean longitude and anomaly then give the ecliptic longitude,
' which yields declination and right ascension. Sidereal time gives the hour angle, and spherical
' trigonometry produces zenith and azimuth. The class holds no state and returns both results
' through the ByRef parameters, so any instance can be reused or copied freely.
Imports System.Math

Namespace Sonnenstandsalgorithmus
    Public Class SolPos
        Inherits Sonnenstandsalgorithmus


        ''' <summary>
        ''' Liefert eine exakte Kopie des Sonnenstandsalgorithmus
        ''' </summary>
        Public Overrides Function Copy() As Sonnenstandsalgorithmus
            ' SolPos has no fields, so a fresh instance behaves exactly like the original.
            Return New SolPos
        End Function
        ''' <summary>
        ''' Berechnet den Sonnenstand
        ''' </summary>
        ''' <param name="r_SunAzimuth">Returnwert</param>
        ''' <param name="r_SunHeight">Returnwert</param>
        ''' <param name="p_td">Tag und Uhrzeit</param>
        Public Overrides Sub SunPosition(ByRef r_SunAzimuth As Double, ByRef r_SunHeight As Double, ByVal p_td As DateTime, ByVal p_lat As Double, ByVal p_lon As Double, ByVal p_timezone As Double)

            Dim Iyear As Integer, Imonth As Integer, Iday As Integer
            Dim Ihour As Integer, Iminute As Integer, Isecond As Integer
            Dim Temperature As Double, Pressure As Double
            Dim DayOfYear As Double, DayAngle As Double, DayAngle2 As Double
            Dim SinDayAngle As Double, CosDayAngle As Double, SinDayAngle2 As Double, CosDayAngle2 As Double
            Dim EarthRadiusVector As Double
            Dim UTime As Double
            Dim Delta As Double, Leap As Double, JulianDay As Double, EcTime As Double
            Dim MeanLongitude As Double, MeanAnomaly As Double, EclipticLongitude As Double, EclipticObliquity As Double
            Dim Declination As Double, Top As Double, Bottom As Double, RightAscension As Double
            Dim Gmst As Double, Lmst As Double, HourAngle As Double
            Dim CosDeclination As Double, SinDeclination As Double, CosHourAngle As Double
            Dim CosLatitude As Double, SinLatitude As Double, CosZenith As Double
            Dim ZenithEtr As Double, ElevationEtr As Double
            Dim CosDecCosLat As Double, CosSunsetHourAngle As Double, SunsetHourAngle As Double
            Dim ShadowbandP As Double, ShadowbandT1 As Double, ShadowbandT2 As Double, ShadowbandCorrection As Double
            Dim Tst As Double, TstFix As Double, EquationOfTime As Double
            Dim SunriseEtr As Double, SunsetEtr As Double
            Dim SinZenith As Double, CosZenithEtr As Double, SinZenithCosLat As Double, CosAzimuth As Double
            Dim TanElevation As Double, RefractCorr As Double, PressureTemperature As Double

            Iyear = p_td.Year
            Imonth = p_td.Month
            Iday = p_td.Day
            Ihour = p_td.Hour
            Iminute = p_td.Minute
            Isecond = p_td.Second

            ' These fixed atmospheric values are used only in the pressure–temperature factor for
            ' refraction; at 25 °C and 1013 hPa that factor is 283/298 ≈ 0.95.
            Temperature = 25
            Pressure = 1013

            DayOfYear = p_td.DayOfYear

            If Iyear < 0 Then Iyear = 2001
            ' DateTime years run from 1 to 9999, so this shifts only years 1–99 into the 1900s,
            ' for example 45 becomes 1945. DayOfYear still comes from p_td.
            If Iyear < 100 Then Iyear += 1900

            'Tageswinkel und Korrektur des Abstands Sonne-Erde
            DayAngle = 360 * (DayOfYear - 1) / 365
            SinDayAngle = Sin(Helper.Math.rad(DayAngle))
            CosDayAngle = Cos(Helper.Math.rad(DayAngle))
            DayAngle2 = 2 * DayAngle
            CosDayAngle2 = Cos(Helper.Math.rad(DayAngle2))
            SinDayAngle2 = Sin(Helper.Math.rad(DayAngle2))
            ' This Fourier series in the day angle ranges from about 1.035 at day angle 0 to about
            ' 0.967 near 180°.
            EarthRadiusVector = 1.00011 + 0.034221 * CosDayAngle + 0.00128 * SinDayAngle + 0.000719 * CosDayAngle2 + 0.000077 * SinDayAngle2

            'Weltzeit in Stunden
            UTime = Ihour * 3600 + Iminute * 60 + Isecond
            ' Seconds since midnight are converted to hours, and the zone offset is removed. For
            ' example, 14:30:00 with p_timezone = 1 gives 13.5 h. The result may fall below 0 or
            ' reach 24 or more, and the Julian day absorbs that as a fractional day.
            UTime = UTime / 3600 - p_timezone

            'Julianisches Datum
            Delta = Iyear - 1949
            Leap = Floor(Delta / 4)
            ' The count starts from 1949 with one leap day per completed four-year block, offset
            ' so that the result is the Julian day minus 2400000.
            JulianDay = 32916.5 + Delta * 365 + Leap + DayOfYear + UTime / 24
            'Sonderbehandlung der Jahrhundert-Schaltjahre
            If Iyear Mod 100 = 0 And Not (Iyear Mod 400 = 0) Then JulianDay -= 1
            ' EcTime counts days from 2000-01-01 12:00 UT. For that instant, Delta = 51 and Leap =
            ' 12, so JulianDay = 32916.5 + 18615 + 12 + 1 + 0.5 = 51545 and EcTime = 0.
            EcTime = JulianDay - 51545

            'Mittlere Länge der Sonne
            MeanLongitude = 280.46 + 0.9856474 * EcTime
            ' Floor already maps negative values into [0, 360); the following check only guards
            ' against rounding. At EcTime = 0 the mean longitude is 280.46°.
            MeanLongitude -= 360 * Floor(MeanLongitude / 360)
            If MeanLongitude < 0 Then MeanLongitude += 360

            'Mittlere Anomalie
            MeanAnomaly = 357.528 + 0.9856003 * EcTime
            MeanAnomaly -= 360 * Floor(MeanAnomaly / 360)
            If MeanAnomaly < 0 Then MeanAnomaly += 360

            'Ekliptikale Länge
            EclipticLongitude = MeanLongitude + 1.915 * Sin(Helper.Math.rad(MeanAnomaly)) + 0.02 * Sin(2 * Helper.Math.rad(MeanAnomaly))
            EclipticLongitude -= 360 * Floor(EclipticLongitude / 360)
            If EclipticLongitude < 0 Then EclipticLongitude += 360

            'Schiefe der Ekliptik
            EclipticObliquity = 23.439 - 0.0000004 * EcTime

            'Deklination
            Declination = Helper.Math.grad(Asin(Sin(Helper.Math.rad(EclipticObliquity)) * Sin(Helper.Math.rad(EclipticLongitude))))

            'Rektaszension
            Top = Cos(Helper.Math.rad(EclipticObliquity)) * Sin(Helper.Math.rad(EclipticLongitude))
            Bottom = Cos(Helper.Math.rad(EclipticLongitude))
            ' Atan2 keeps the quadrant, so the right ascension covers 0–360° like the local
            ' sidereal angle it is subtracted from.
            RightAscension = Helper.Math.grad(Atan2(Top, Bottom))
            If RightAscension < 0 Then RightAscension += 360

            'Sternzeit
            Gmst = 6.697375 + 0.0657098242 * EcTime + UTime
            Gmst -= 24 * Floor(Gmst / 24)
            If Gmst < 0 Then Gmst += 24

            ' Sidereal hours are multiplied by 15 to give degrees, and east longitudes are
            ' positive and add to the angle.
            Lmst = Gmst * 15 + p_lon
            Lmst -= 360 * Floor(Lmst / 360)
            If Lmst < 0 Then Lmst += 360

            'Stundenwinkel
            HourAngle = Lmst - RightAscension
            If HourAngle < -180 Then
                HourAngle += 360
            ElseIf HourAngle > 180 Then
                HourAngle -= 360
            End If

            'Zenitwinkel
            CosDeclination = Cos(Helper.Math.rad(Declination))
            CosHourAngle = Cos(Helper.Math.rad(HourAngle))
            CosLatitude = Cos(Helper.Math.rad(p_lat))
            SinDeclination = Sin(Helper.Math.rad(Declination))
            SinLatitude = Sin(Helper.Math.rad(p_lat))
            CosZenith = SinDeclination * SinLatitude + CosDeclination * CosLatitude * CosHourAngle
            ' Clamping keeps Acos from returning NaN when rounding pushes the cosine slightly past
            ' ±1.
            If CosZenith > 1 Then
                CosZenith = 1
            ElseIf CosZenith < -1 Then
                CosZenith = -1
            End If
            ZenithEtr = Helper.Math.grad(Acos(CosZenith))
            ' Capping the zenith at 99° limits the geometric elevation to no less than −9°.
            If ZenithEtr > 99 Then ZenithEtr = 99

            'Stundenwinkel bei Sonnenuntergang
            SunsetHourAngle = 90
            CosDecCosLat = CosDeclination * CosLatitude
            If Abs(CosDecCosLat) >= 0.001 Then
                CosSunsetHourAngle = SinLatitude * SinDeclination / CosDecCosLat
                If CosSunsetHourAngle < -1 Then
                    SunsetHourAngle = 180
                ElseIf CosSunsetHourAngle > 1 Then
                    SunsetHourAngle = 0
                Else
                    SunsetHourAngle = Helper.Math.grad(Acos(CosSunsetHourAngle))
                End If
            End If

            'Korrekturfaktor Schattenband
            ShadowbandP = 0.1526 * CosDeclination * CosDeclination * CosDeclination
            ShadowbandT1 = Helper.Math.rad(SinLatitude * SinDeclination * SunsetHourAngle)
            ShadowbandT2 = CosLatitude * CosDeclination * Sin(Helper.Math.rad(SunsetHourAngle))
            ' This builds the shadowband correction factor from the sunset hour angle, with the
            ' angle products converted to radians.
            ShadowbandCorrection = 0.04 + 1 / (1 - ShadowbandP * (ShadowbandT1 + ShadowbandT2))

            'Wahre Sonnenzeit und Zeitgleichung
            Tst = (180 + HourAngle) * 4
            TstFix = Tst - Ihour * 60 - Iminute - Isecond / 60
            ' The zone offset and longitude, at 4 minutes per degree, are added back.
            EquationOfTime = TstFix + 60 * p_timezone - 4 * p_lon

            'Sonnenaufgang und -untergang
            If SunsetHourAngle < 0 Then
                SunriseEtr = 2999
                SunsetEtr = -2999
            ElseIf SunsetHourAngle >= 179 Then
                SunriseEtr = -2999
                SunsetEtr = 2999
            Else
                SunriseEtr = 720 - 4 * SunsetHourAngle - TstFix
                SunsetEtr = 720 + 4 * SunsetHourAngle - TstFix
            End If

            'Azimut
            SinZenith = Sin(Helper.Math.rad(ZenithEtr))
            CosZenithEtr = Cos(Helper.Math.rad(ZenithEtr))
            ' South (180) is kept when sin(zenith)·cos(lat) is nearly zero, which happens with the
            ' sun overhead or at a pole, where the azimuth is undefined.
            r_SunAzimuth = 180
            SinZenithCosLat = SinZenith * CosLatitude
            If Abs(SinZenithCosLat) >= 0.001 Then
                CosAzimuth = (CosZenithEtr * SinLatitude - SinDeclination) / SinZenithCosLat
                If CosAzimuth > 1 Then
                    CosAzimuth = 1
                ElseIf CosAzimuth < -1 Then
                    CosAzimuth = -1
                End If
                ' Azimuth is measured clockwise from north. Acos gives the angle from south, and
                ' positive hour angles (afternoon) are mirrored to the west side, above 180.
                r_SunAzimuth = 180 - Helper.Math.grad(Acos(CosAzimuth))
                If HourAngle > 0 Then r_SunAzimuth = 360 - r_SunAzimuth
            End If

            'Korrektur der atmosphärischen Refraktion
            ElevationEtr = 90 - ZenithEtr
            ' Refraction is ignored above 85°. Below that, three formulas give arcseconds, which
            ' are scaled by the atmospheric factor and divided by 3600 to get degrees. At 0° the
            ' middle formula gives 1735″ × 0.95 / 3600 ≈ 0.46°.
            If ElevationEtr > 85 Then
                RefractCorr = 0
            Else
                TanElevation = Tan(Helper.Math.rad(ElevationEtr))
                If ElevationEtr >= 5 Then
                    RefractCorr = 58.1 / TanElevation - 0.07 / (TanElevation * TanElevation * TanElevation) + 0.000086 / (TanElevation * TanElevation * TanElevation * TanElevation * TanElevation)
                ElseIf ElevationEtr >= -0.575 Then
                    RefractCorr = 1735 + ElevationEtr * (-518.2 + ElevationEtr * (103.4 + ElevationEtr * (-12.79 + ElevationEtr * 0.711)))
                Else
                    RefractCorr = -20.774 / TanElevation
                End If
                PressureTemperature = Pressure * 283 / (1013 * (273 + Temperature))
                RefractCorr = RefractCorr * PressureTemperature / 3600
            End If

            r_SunHeight = ElevationEtr + RefractCorr
            ' This keeps the reported elevation at −9° or above, matching the zenith cap.
            If r_SunHeight < -9 Then r_SunHeight = -9

        End Sub
    End Class
End Namespace
