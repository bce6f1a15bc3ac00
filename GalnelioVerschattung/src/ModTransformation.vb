Option Strict On

Imports System.Drawing

''' <summary>
''' Turns the sun direction into the tilted module frame and casts obstacle points along the sun
''' ray onto the module plane. The x', y' and z' helpers all use the same two steps: first a
''' rotation about the vertical axis by PI - Ausrichtung, then a tilt about the resulting x axis
''' by Neigung.
''' </summary>
Public Module ModTransformation

    ''' <summary>
    ''' SonnenPosition (in einem 3 dim. kartiertem Koordinatensystem)
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' x = r sin(theta)cos(phi) 
    ''' y = r sin(theta)sin(phi) 
    ''' z = r cos(theta) 
    ''' </summary>
    ''' <param name="sh_polar_grad">die Sonnenhöhe (polarkoordinate) 0..PI (in grad)</param>
    ''' <param name="sa_polar_grad">der Sonnenazimut (polarkoordinate) 0..2PI (in grad)</param>
    Private Function SunPos_x(sh_polar_grad As Double, sa_polar_grad As Double) As Double
        Return SunPos_x_bogenmass(Galnelio.Helper.Math.rad(sh_polar_grad), Galnelio.Helper.Math.rad(sa_polar_grad))
    End Function

    ''' <summary>
    ''' SonnenPosition (in einem 3 dim. kartiertem Koordinatensystem)
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' x = r sin(theta)cos(phi) 
    ''' y = r sin(theta)sin(phi) 
    ''' z = r cos(theta) 
    ''' </summary>
    ''' <param name="sh_polar_bogenmass">die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)</param>
    ''' <param name="sa_polar_bogenmass">der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)</param>
    Private Function SunPos_x_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double) As Double
        Return Math.Cos(sh_polar_bogenmass) * Math.Sin(sa_polar_bogenmass)
    End Function

    ''' <summary>
    ''' SonnenPosition (in einem 3 dim. kartiertem Koordinatensystem)
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' x = r sin(theta)cos(phi) 
    ''' y = r sin(theta)sin(phi) 
    ''' z = r cos(theta) 
    ''' </summary>
    ''' <param name="sh_polar_grad">die Sonnenhöhe (polarkoordinate) 0..PI (in grad)</param>
    ''' <param name="sa_polar_grad">der Sonnenazimut (polarkoordinate) 0..2PI (in grad)</param>
    Private Function SunPos_y(sh_polar_grad As Double, sa_polar_grad As Double) As Double
        Return SunPos_y_bogenmass(Galnelio.Helper.Math.rad(sh_polar_grad), Galnelio.Helper.Math.rad(sa_polar_grad))
    End Function

    ''' <summary>
    ''' SonnenPosition (in einem 3 dim. kartiertem Koordinatensystem)
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' x = r sin(theta)cos(phi) 
    ''' y = r sin(theta)sin(phi) 
    ''' z = r cos(theta) 
    ''' </summary>
    ''' <param name="sh_polar_bogenmass">die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)</param>
    ''' <param name="sa_polar_bogenmass">der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)</param>
    Private Function SunPos_y_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double) As Double
        Return Math.Cos(sh_polar_bogenmass) * Math.Cos(sa_polar_bogenmass)
    End Function

    ''' <summary>
    ''' SonnenPosition (in einem 3 dim. kartiertem Koordinatensystem)
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' x = r sin(theta)cos(phi) 
    ''' y = r sin(theta)sin(phi) 
    ''' z = r cos(theta) 
    ''' </summary>
    ''' <param name="sh_polar_grad">die Sonnenhöhe (polarkoordinate) 0..PI (in grad)</param>
    ''' <param name="sa_polar_grad">der Sonnenazimut (polarkoordinate) 0..2PI (in grad)</param>
    Private Function SunPos_z(sh_polar_grad As Double, sa_polar_grad As Double) As Double
        Return SunPos_z_bogenmass(Galnelio.Helper.Math.rad(sh_polar_grad))
    End Function

    ''' <summary>
    ''' SonnenPosition (in einem 3 dim. kartiertem Koordinatensystem)
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' x = r sin(theta)cos(phi) 
    ''' y = r sin(theta)sin(phi) 
    ''' z = r cos(theta) 
    ''' </summary>
    ''' <param name="sh_polar_bogenmass">die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)</param>
    Private Function SunPos_z_bogenmass(sh_polar_bogenmass As Double) As Double
        Return Math.Sin(sh_polar_bogenmass)
    End Function

    ''' <summary>
    ''' Diese Funktion berechnet die Länge der Komponente FlaecheSunPos_xd_bogenmass (x') der auf die Modulfläche projizierten Sonnenposition.
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' x = r sin(theta)cos(phi) 
    ''' y = r sin(theta)sin(phi) 
    ''' z = r cos(theta) 
    ''' </summary>
    ''' <param name="sh_polar_grad">die Sonnenhöhe (polarkoordinate) 0..PI (in grad)</param>
    ''' <param name="sa_polar_grad">der Sonnenazimut (polarkoordinate) 0..2PI (in grad)</param>
    Public Function SunPos_xd(sh_polar_grad As Double, sa_polar_grad As Double, Ausrichtung_grad As Double, Neigung_grad As Double) As Double
        Return SunPos_xd_bogenmass(Galnelio.Helper.Math.rad(sh_polar_grad), Galnelio.Helper.Math.rad(sa_polar_grad), Galnelio.Helper.Math.rad(Ausrichtung_grad), Galnelio.Helper.Math.rad(Neigung_grad))
    End Function

    ''' <summary>
    ''' Diese Funktion berechnet die Länge der Komponente FlaecheSunPos_xd_bogenmass (x') der auf die Modulfläche projizierten Sonnenposition.
    ''' ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' xd = rd sin(thetad)cos(phid)
    ''' <param name="sh_polar_bogenmass">die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)</param>
    ''' <param name="sa_polar_bogenmass">der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)</param>
    ''' <returns>xd Komponente</returns>
    Public Function SunPos_xd_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double, Ausrichtung_bogenmass As Double, Neigung_bogenmass As Double) As Double
        ' a1 and a2 are the horizontal components of the unit sun vector, and a3 (used below)
        ' is its vertical component sin(height). Azimuth 0 points along +y.
        Dim a1 As Double = Math.Cos(sh_polar_bogenmass) * Math.Sin(sa_polar_bogenmass)
        Dim a2 As Double = Math.Cos(sh_polar_bogenmass) * Math.Cos(sa_polar_bogenmass)
        ' Neigung does not appear here because tilting about the x axis leaves x' unchanged.
        ' With Ausrichtung = PI the rotation angle is 0 and xd equals a1. With Ausrichtung =
        ' PI/2, xd equals a2.
        Return (a1 * Math.Cos(Math.PI - Ausrichtung_bogenmass) + a2 * Math.Sin(Math.PI - Ausrichtung_bogenmass))
    End Function

    ''' <summary>
    ''' Diese Funktion berechnet die Länge der Komponente FlaecheSunPos_yd_bogenmass (y') der auf die Modulfläche projizierten Sonnenposition.
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' ParamX = rParam sin(thetaParam)cos(phiParam)
    ''' param Ausrichtung_bogenmass: siehe vehicle coordinate system; Der Winkel der Ausrichtung geht von 0 bis 2PI
    ''' param Neigung_bogenmass: siehe vehicle coordinate system; Der Winkel der Neigung ist von 0 bis PI
    ''' param sh_polar_bogenmass: die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)
    ''' param sa_polar_bogenmass: der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)
    ''' returns: yd-Komponente
    ''' </summary>
    ''' <param name="sh_polar_grad">die Sonnenhöhe (polarkoordinate) 0..PI (in grad)</param>
    ''' <param name="sa_polar_grad">der Sonnenazimut (polarkoordinate) 0..2PI (in grad)</param>
    ''' <returns>yd-Komponente</returns>
    Public Function SunPos_yd(sh_polar_grad As Double, sa_polar_grad As Double, Ausrichtung_grad As Double, Neigung_grad As Double) As Double
        Return SunPos_yd_bogenmass(Galnelio.Helper.Math.rad(sh_polar_grad), Galnelio.Helper.Math.rad(sa_polar_grad), Galnelio.Helper.Math.rad(Ausrichtung_grad), Galnelio.Helper.Math.rad(Neigung_grad))
    End Function

    ''' <summary>
    ''' Diese Funktion berechnet die Länge der Komponente FlaecheSunPos_yd_bogenmass (y') der auf die Modulfläche projizierten Sonnenposition.
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' ParamX = rParam sin(thetaParam)cos(phiParam)  
    ''' param Ausrichtung_bogenmass: siehe vehicle coordinate system; Der Winkel der Ausrichtung geht von 0 bis 2PI
    ''' param Neigung_bogenmass: siehe vehicle coordinate system; Der Winkel der Neigung ist von 0 bis PI
    ''' param sh_polar_bogenmass: die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)
    ''' param sa_polar_bogenmass: der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)
    ''' return: yd-Komponente
    ''' </summary>
    ''' <param name="sh_polar_bogenmass">die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)</param>
    ''' <param name="sa_polar_bogenmass">der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)</param>
    Public Function SunPos_yd_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double, Ausrichtung_bogenmass As Double, Neigung_bogenmass As Double) As Double
        Dim a1 As Double = Math.Cos(sh_polar_bogenmass) * Math.Sin(sa_polar_bogenmass)
        Dim a2 As Double = Math.Cos(sh_polar_bogenmass) * Math.Cos(sa_polar_bogenmass)
        Dim a3 As Double = Math.Sin(sh_polar_bogenmass)
        ' The horizontal part rotated into the roof direction is scaled by cos(Neigung), and
        ' the vertical part a3 adds sin(Neigung). With Neigung = 0 and Ausrichtung = PI, yd
        ' reduces to a2.
        Return -Math.Sin(Math.PI - Ausrichtung_bogenmass) * Math.Cos(Neigung_bogenmass) * a1 + Math.Cos(Math.PI - Ausrichtung_bogenmass) * Math.Cos(Neigung_bogenmass) * a2 + Math.Sin(Neigung_bogenmass) * a3
    End Function

    ''' <summary>
    ''' Diese Funktion berechnet die Länge der Komponente FlaecheSunPos_zd_bogenmass (z') der auf die Modulfläche projizierten Sonnenposition.
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' ParamX = rParam sin(thetaParam)cos(phiParam)  
    ''' param Ausrichtung_bogenmass: siehe vehicle coordinate system; Der Winkel der Ausrichtung geht von 0 bis 2PI
    ''' param Neigung_bogenmass: siehe vehicle coordinate system; Der Winkel der Neigung ist von 0 bis PI
    ''' param sh_polar_bogenmass: die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)
    ''' param sa_polar_bogenmass: der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)
    ''' returns: zd-Komponente
    ''' </summary>
    ''' <param name="sh_polar_grad">die Sonnenhöhe (polarkoordinate) 0..PI (in Grad)</param>
    ''' <param name="sa_polar_grad">der Sonnenazimut (polarkoordinate) 0..2PI (in Grad)</param>
    ''' <returns>zd-Komponente</returns>
    Public Function SunPos_zd(sh_polar_grad As Double, sa_polar_grad As Double, Ausrichtung_grad As Double, Neigung_grad As Double) As Double
        Return SunPos_zd_bogenmass(Galnelio.Helper.Math.rad(sh_polar_grad), Galnelio.Helper.Math.rad(sa_polar_grad), Galnelio.Helper.Math.rad(Ausrichtung_grad), Galnelio.Helper.Math.rad(Neigung_grad))
    End Function

    ''' <summary>
    ''' Diese Funktion berechnet die Länge der SunPos_zd_bogenmass (xd-Achse) Komponente FlaecheSunPos_zd_bogenmass (z') der auf die Modulfläche projizierten Sonnenposition.
    ''' ''' https://de.wikipedia.org/wiki/Kugelkoordinaten
    ''' '''  ' Umrechnung eines 3-D-Vektors (kugelkoordinaten) der Form(r,phi ,theta) 
    ''' '' nach kartesische Koordinaten der Form (x,y,z) 
    ''' <param name="sh_polar_bogenmass">die Sonnenhöhe (polarkoordinate) 0..PI (bogenmass)</param>
    ''' <param name="sa_polar_bogenmass">der Sonnenazimut (polarkoordinate) 0..2PI (bogenmass)</param>
    ''' <returns>zd-Komponente</returns>
    Public Function SunPos_zd_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double, Ausrichtung_bogenmass As Double, Neigung_bogenmass As Double) As Double
        Dim a1 As Double = Math.Cos(sh_polar_bogenmass) * Math.Sin(sa_polar_bogenmass)
        Dim a2 As Double = Math.Cos(sh_polar_bogenmass) * Math.Cos(sa_polar_bogenmass)
        Dim a3 As Double = Math.Sin(sh_polar_bogenmass)
        ' This is the component along the module normal, so it is the sine of the sun's
        ' elevation above the module plane. A value of 0 or less means the sun is at or behind
        ' the plane. With Neigung = 0 it reduces to sin(height). Because both rotations are
        ' orthonormal, xd² + yd² + zd² = 1.
        Return Math.Sin(Math.PI - Ausrichtung_bogenmass) * Math.Sin(Neigung_bogenmass) * a1 + Math.Cos(Math.PI - Ausrichtung_bogenmass) * -Math.Sin(Neigung_bogenmass) * a2 + Math.Cos(Neigung_bogenmass) * a3
    End Function

    ''' <summary>
    ''' The tilt is about the x axis, so an obstacle's x coordinate carries over unchanged into
    ''' the module frame.
    ''' </summary>
    Private Function stoerPos_x_bogenmass(x As Single) As Single
        Return x
    End Function

    ''' <summary>
    ''' A vertical height z above the footprint is split into an along-slope part
    ''' z·sin(Neigung), which is added to y here, and a part normal to the plane. For example,
    ''' with Neigung = 30° and z = 2 the y coordinate grows by 1.0.
    ''' </summary>
    Private Function stoerPos_y_bogenmass(y As Single, z As Single, Neigung_bogenmass As Double) As Double
        Return y + z * Math.Sin(Neigung_bogenmass)
    End Function

    ''' <summary>
    ''' This is the part of the height normal to the module plane. With Neigung = 30° and z = 2
    ''' it is 1.732.
    ''' </summary>
    Private Function stoerPos_z_bogenmass(z As Single, Neigung_bogenmass As Double) As Double
        Return z * Math.Cos(Neigung_bogenmass)
    End Function

    ''' <summary>
    ''' This is the distance along the sun ray from the obstacle point down to the module plane.
    ''' berechneSchatten calls it only after zd has exceeded sin(minimum height over roof), so
    ''' with a non-negative minimum the divisor is positive.
    ''' </summary>
    Private Function lambda_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double, Ausrichtung_bogenmass As Double, Neigung_bogenmass As Double, z As Single) As Double
        Return stoerPos_z_bogenmass(z, Neigung_bogenmass) / SunPos_zd_bogenmass(sh_polar_bogenmass, sa_polar_bogenmass, Ausrichtung_bogenmass, Neigung_bogenmass)
    End Function

    ''' <summary>
    ''' The shadow point is the obstacle point moved back along the sun ray by lambda until z' =
    ''' 0. Take Neigung = 0, Ausrichtung = PI, azimuth 0, height 45° and the point (0, 0, 2).
    ''' Then yd = zd = 0.707 and lambda = 2.83, so b = -2 and the shadow lies 2 m along -y.
    ''' </summary>
    Private Function b_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double, Ausrichtung_bogenmass As Double, Neigung_bogenmass As Double, x As Single, y As Single, z As Single) As Double
        Return stoerPos_y_bogenmass(y, z, Neigung_bogenmass) - SunPos_yd_bogenmass(sh_polar_bogenmass, sa_polar_bogenmass, Ausrichtung_bogenmass, Neigung_bogenmass) * lambda_bogenmass(sh_polar_bogenmass, sa_polar_bogenmass, Ausrichtung_bogenmass, Neigung_bogenmass, z)
    End Function

    ''' <summary>
    ''' Same projection as in b_bogenmass, but for the x' coordinate.
    ''' </summary>
    Private Function a_bogenmass(sh_polar_bogenmass As Double, sa_polar_bogenmass As Double, Ausrichtung_bogenmass As Double, Neigung_bogenmass As Double, x As Single, y As Single, z As Single) As Double
        Return stoerPos_x_bogenmass(x) - SunPos_xd_bogenmass(sh_polar_bogenmass, sa_polar_bogenmass, Ausrichtung_bogenmass, Neigung_bogenmass) * lambda_bogenmass(sh_polar_bogenmass, sa_polar_bogenmass, Ausrichtung_bogenmass, Neigung_bogenmass, z)
    End Function

    ''' <summary>
    ''' zeichnet den Schatten eines Schattenobjektes
    ''' </summary>
    ''' <param name="p_SonnenHoehe_bogenmass">die Sonnenhoehe (polar, bogenmass)</param>
    ''' <param name="p_SonnenAzimut_bogenmass">der Sonnena</param>
    ''' <param name="r_SunPos_zd">die SunPos_zd_bogenmass-Komponente</param>
    ''' <param name="p_Ausrichtung_bogenmass"> siehe vehicle coordinate system; Der Winkel der Ausrichtung geht von 0 bis 2PI
    ''' </param>
    ''' <param name="p_Neigung_bogenmass"> siehe vehicle coordinate system; Der Winkel der Neigung ist von 0 bis PI </param>
    ''' <param name="p_minSonnenhoehe_ueber_Horizont_bogenmass">die Sonnenhöhe, die über den Horizont mindestens haben muss</param>
    ''' <param name="p_minSonnenhoehe_ueber_Dach_bogenmass">die Sonnenhöhe, die über das Dach mindestens vorhanden sein muss</param>
    ''' <param name="p_datum">das Datum</param>
    ''' <param name="p_ptsSchattenObjekt">das Array des Schattenobjektes (Point3D)</param>
    Public Function berechneSchatten_bogenmass(ByVal p_SonnenHoehe_bogenmass As Double, ByVal p_SonnenAzimut_bogenmass As Double, ByRef r_SunPos_zd As Double, ByVal p_Ausrichtung_bogenmass As Double, ByVal p_Neigung_bogenmass As Double, ByVal p_minSonnenhoehe_ueber_Horizont_bogenmass As Double, ByVal p_minSonnenhoehe_ueber_Dach_bogenmass As Double, ByVal p_datum As Date, ByVal p_ptsSchattenObjekt As Point3D()) As List(Of PointF)

        ' For a one-dimensional array this is the point count. An empty array produces no loop
        ' passes and an empty result list.
        Dim anzahlObjektPunkte As Integer = p_ptsSchattenObjekt.GetLength(0)
        ' The footprint takes X and Y as they are and drops Z. Only spitze goes through the
        ' sun projection.
        Dim grundflaeche(anzahlObjektPunkte - 1, 1) As Single
        ' If either sun check below fails, no shadow is cast and an empty list is returned.
        Dim spitze(anzahlObjektPunkte - 1, 1) As Single
        For i As Integer = 0 To anzahlObjektPunkte - 1
            grundflaeche(i, 0) = Convert.ToSingle(p_ptsSchattenObjekt(i).X)
            grundflaeche(i, 1) = Convert.ToSingle(p_ptsSchattenObjekt(i).Y)
        Next

        'Überprüfung ob die Sonne über den Horizont ist
        If p_SonnenHoehe_bogenmass > p_minSonnenhoehe_ueber_Horizont_bogenmass Then
            ' r_SunPos_zd is written only when the sun is above the horizon minimum. Otherwise
            ' the caller's value is left untouched.
            r_SunPos_zd = SunPos_zd_bogenmass(p_SonnenHoehe_bogenmass, p_SonnenAzimut_bogenmass, p_Ausrichtung_bogenmass, p_Neigung_bogenmass)
            ' zd is the sine of the sun's elevation above the module plane, so it is compared
            ' with the sine of the minimum angle. For example, a 5° minimum means zd must
            ' exceed 0.087.
            If r_SunPos_zd > Math.Sin(p_minSonnenhoehe_ueber_Dach_bogenmass) Then
                For i As Integer = 0 To anzahlObjektPunkte - 1
                    ' The projection is computed in Double and stored as Single, so
                    ' coordinates keep only about seven significant digits.
                    spitze(i, 0) = CType(a_bogenmass(p_SonnenHoehe_bogenmass, p_SonnenAzimut_bogenmass, p_Ausrichtung_bogenmass, p_Neigung_bogenmass, Convert.ToSingle(p_ptsSchattenObjekt(i).X), Convert.ToSingle(p_ptsSchattenObjekt(i).Y), Convert.ToSingle(p_ptsSchattenObjekt(i).Z)), Single)
                    spitze(i, 1) = CType(b_bogenmass(p_SonnenHoehe_bogenmass, p_SonnenAzimut_bogenmass, p_Ausrichtung_bogenmass, p_Neigung_bogenmass, Convert.ToSingle(p_ptsSchattenObjekt(i).X), Convert.ToSingle(p_ptsSchattenObjekt(i).Y), Convert.ToSingle(p_ptsSchattenObjekt(i).Z)), Single)
                Next
            Else
                Return New List(Of PointF)
            End If
        Else
            Return New List(Of PointF)
        End If

        ' For every outline edge i → i+1 this adds four points: base i, base i+1, tip i+1, tip
        ' i. Each group of four is one quadrilateral swept by that edge, and the list holds
        ' 4·n points. With n = 3 there are 12 points.
        Dim r_Punkte As New List(Of PointF)
        For index As Integer = 0 To anzahlObjektPunkte - 1
            ' The last edge wraps back to point 0, which closes the outline. Its group is base
            ' n-1, base 0, tip 0, tip n-1.
            If index = anzahlObjektPunkte - 1 Then
                'letzter Punkt
                r_Punkte.Add(New PointF(grundflaeche(index, 0), grundflaeche(index, 1)))
                r_Punkte.Add(New PointF(grundflaeche(0, 0), grundflaeche(0, 1)))
                r_Punkte.Add(New PointF(spitze(0, 0), spitze(0, 1)))
                r_Punkte.Add(New PointF(spitze(index, 0), spitze(index, 1)))
            Else
                r_Punkte.Add(New PointF(grundflaeche(index, 0), grundflaeche(index, 1)))
                r_Punkte.Add(New PointF(grundflaeche(index + 1, 0), grundflaeche(index + 1, 1)))
                r_Punkte.Add(New PointF(spitze(index + 1, 0), spitze(index + 1, 1)))
                r_Punkte.Add(New PointF(spitze(index, 0), spitze(index, 1)))
            End If
        Next

        Return r_Punkte

    End Function

End Module
