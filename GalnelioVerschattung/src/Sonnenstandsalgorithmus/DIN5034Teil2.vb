' Computes the sun's azimuth and elevation in degrees for a given clock time, latitude, longitude
' and time-zone offset in hours, returning both through ByRef parameters. Declination and the
' equation of time come from cosine series of a day angle. Copy returns a new instance because the
' class holds no state.
Option Strict Off
Option Explicit On

Namespace Sonnenstandsalgorithmus
    Public Class DIN5034Teil2
        Inherits Sonnenstandsalgorithmus

        Public Overrides Function Copy() As Sonnenstandsalgorithmus
            Return New DIN5034Teil2()
        End Function

        Public Overrides Sub SunPosition(ByRef r_SunAzimuth As Double, ByRef r_SunHeight As Double, p_td As Date, p_lat As Double, p_lon As Double, p_timezone As Double)

            Dim l_declination As Double                   '    Deklination
            Dim hourAngle As Double
            Dim DNo As Double
            Dim HEL As Double
            Dim l_daysOfYear As Double
            Dim l_trueLocalTime As Double
            Dim l_sunHeight As Double
            Dim l_sunAzimuth As Double
            Dim l_cosAzimuth As Double
            Dim E As Double
            Dim l_equationOfTime As Double

            ' The year length scales the day number to a 360-degree day angle.
            l_daysOfYear = 365
            If DateTime.IsLeapYear(p_td.Year) Then
                l_daysOfYear += 1
            End If

            DNo = p_td.DayOfYear
            ' Converts clock time to hours at a UTC+1 offset. For 14:30:00 with timezone 2: 14.5 -
            ' 2 + 1 = 13.5.
            HEL = Hour(p_td) + 1 / 60 * Minute(p_td) + 1 / 3600 * Second(p_td) - p_timezone + 1
            ' Subtracts 4 minutes per degree of longitude west of 15°. At longitude 10: 13.5 -
            ' 5*4/60 ≈ 13.167.
            HEL -= 4 * (15 - p_lon) / 60
            ' For day 182 of a 365-day year at HEL 12: 182*360/365 + 0.5 ≈ 180.01.
            DNo = DNo * 360 / l_daysOfYear + HEL / 24

            l_declination = 0.3948 - 23.2559 * Math.Cos(Helper.Math.rad(DNo + 9.1)) - 0.3915 * Math.Cos(Helper.Math.rad(2 * DNo + 5.4)) - 0.1764 * Math.Cos(Helper.Math.rad(3 * DNo + 26))

            l_equationOfTime = 0.0066 + 7.3525 * Math.Cos(Helper.Math.rad(DNo + 85.9)) + 9.9359 * Math.Cos(Helper.Math.rad(2 * DNo + 108.9)) + 0.3387 * Math.Cos(Helper.Math.rad(3 * DNo + 105.2))

            ' The equation of time is in minutes, so it is divided by 60 before being added to
            ' hours.
            l_trueLocalTime = HEL + l_equationOfTime / 60

            ' The hour angle is 15° per hour from true noon, positive in the morning.
            hourAngle = (12 - l_trueLocalTime) * 15
            E = Math.Cos(Helper.Math.rad(hourAngle)) * Math.Cos(Helper.Math.rad(p_lat)) * Math.Cos(Helper.Math.rad(l_declination)) + Math.Sin(Helper.Math.rad(p_lat)) * Math.Sin(Helper.Math.rad(l_declination))
            ' Clamping keeps rounding error from pushing the Asin argument outside [-1, 1], which
            ' would yield NaN.
            If E > 1 Then
                E = 1
            ElseIf E < -1 Then
                E = -1
            End If
            l_sunHeight = Helper.Math.grad(Math.Asin(E))

            ' The resulting angle is measured from south; it is clamped for Acos like E above.
            l_cosAzimuth = (Math.Sin(Helper.Math.rad(l_sunHeight)) * Math.Sin(Helper.Math.rad(p_lat)) - Math.Sin(Helper.Math.rad(l_declination))) / (Math.Cos(Helper.Math.rad(l_sunHeight)) * Math.Cos(Helper.Math.rad(p_lat)))
            If l_cosAzimuth > 1 Then
                l_cosAzimuth = 1
            ElseIf l_cosAzimuth < -1 Then
                l_cosAzimuth = -1
            End If

            l_sunAzimuth = Helper.Math.grad(Math.Acos(l_cosAzimuth))
            ' The angle is converted to a bearing from north. With an angle of 90, true local time
            ' 8 gives 90 (east) and 16 gives 270 (west); noon gives 180.
            If l_trueLocalTime > 12 Or l_trueLocalTime < 0 Then
                l_sunAzimuth = 180 + l_sunAzimuth
            Else
                l_sunAzimuth = 180 - l_sunAzimuth
            End If

            r_SunAzimuth = l_sunAzimuth
            r_SunHeight = l_sunHeight
        End Sub
    End Class
End Namespace
