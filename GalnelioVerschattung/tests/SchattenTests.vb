Imports System.Drawing
Imports Galnelio.Verschattung
Imports Xunit

Public Class SchattenTests

    ' A 1 m × 1 m box, 2 m high, on a flat roof facing south, with the sun due south at 45°:
    ' each edge sweeps a quadrilateral from its foot to its tip, 2 m further north (+y).
    <Fact>
    Public Sub ShadowOfABox()
        Dim box As Point3D() = {New Point3D(0, 0, 2), New Point3D(1, 0, 2), New Point3D(1, 1, 2), New Point3D(0, 1, 2)}
        Dim zd As Double
        Dim punkte As List(Of PointF) = ModTransformation.berechneSchatten_bogenmass(Math.PI / 4, Math.PI, zd, Math.PI, 0, 0, 0, New Date(2020, 6, 21), box)
        Assert.Equal(16, punkte.Count)
        Assert.Equal(Math.Sin(Math.PI / 4), zd, 6)
        ' Edge 0 → 1: feet (0,0) and (1,0), tips (1,2) and (0,2).
        Assert.Equal(New PointF(0, 0), punkte(0))
        Assert.Equal(New PointF(1, 0), punkte(1))
        Assert.Equal(1.0F, punkte(2).X, 4)
        Assert.Equal(2.0F, punkte(2).Y, 4)
        Assert.Equal(0.0F, punkte(3).X, 4)
        Assert.Equal(2.0F, punkte(3).Y, 4)
        ' The last edge closes the outline: foot 3, foot 0, tip 0, tip 3.
        Assert.Equal(New PointF(0, 1), punkte(12))
        Assert.Equal(New PointF(0, 0), punkte(13))
        Assert.Equal(2.0F, punkte(14).Y, 4)
        Assert.Equal(3.0F, punkte(15).Y, 4)
        ' A sun that stays below the least angle over the roof casts no shadow.
        Assert.Empty(ModTransformation.berechneSchatten_bogenmass(Math.PI / 4, Math.PI, zd, Math.PI, 0, 0, Math.PI / 3, New Date(2020, 6, 21), box))
    End Sub

    ' On a roof tilted 30° to the south the sun at 45° stands 75° above the plane.
    <Fact>
    Public Sub SunAboveATiltedPlane()
        Assert.Equal(Math.Sin(75 * Math.PI / 180), ModTransformation.SunPos_zd(45, 180, 180, 30), 6)
    End Sub

End Class
