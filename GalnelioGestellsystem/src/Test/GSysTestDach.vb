' Builds a fixed sample roof for tests as a list of 24 shapes: 12 RechteckGSys and 12 DreieckGSys.
' getBeispieldach empties the list held by the instance and has fillListe append every shape
' again, so repeated calls give the same content. fillListe reuses four PunktGSys objects,
' overwriting their X and Y before each shape, and passes their Copy results to each constructor
' together with one of three decimal values. The layout spans X 0 to 25000 and Y 0 to 9000, and
' the right half mirrors the left about X 12500.
Imports Galnelio.Gestellsystem
Imports System.Drawing.Drawing2D
Imports Galnelio.Gestellsystem.GSysDatas

Namespace Global.Test
Public Class GSysTestDach
    ''' <summary>
    ''' Only fillListe fills this list. getBeispieldach returns this same instance, so a list
    ''' obtained from an earlier call is cleared and refilled by the next call.
    ''' </summary>
    Private m_Liste As List(Of GrafikElementGSys)
    Public Sub New()
        m_Liste = New List(Of GrafikElementGSys)
    End Sub
    Public Function getBeispieldach() As List(Of GrafikElementGSys)
        ' Clearing first keeps a later call from appending a second set of 24 shapes to the same
        ' list.
        m_Liste.Clear()
        fillListe()
        Return m_Liste
    End Function
    Private Sub fillListe()
        ' Each value is passed unchanged as the last constructor argument. Every shape below takes
        ' one of the three, and mirrored shapes on both sides take the same one.
        Dim colorDach As Decimal = 1.35D
        Dim colorFlaeche As Decimal = 1.3D
        Dim colorInnen As Decimal = 1.2D

        ' These four points are reused for every shape, and each block overwrites the coordinates
        ' it needs. Triangles take only c1 to c3, so c4 keeps its last rectangle value while
        ' triangles are built.
        Dim c1 As PunktGSys = New PunktGSys
        Dim c2 As PunktGSys = New PunktGSys
        Dim c3 As PunktGSys = New PunktGSys
        Dim c4 As PunktGSys = New PunktGSys

        Dim rechteck As RechteckGSys = New RechteckGSys
        ' Rectangle corners keep one order throughout: left at higher Y, right at higher Y, right
        ' at lower Y, left at lower Y. Here this gives the 1000 by 1500 block at the origin.
        c1.X = 0
        c1.Y = 1500
        c2.X = 1000
        c2.Y = 1500
        c3.X = 1000
        c3.Y = 0
        c4.X = 0
        c4.Y = 0
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorDach))
        c1.X = 0
        c1.Y = 7000
        c2.X = 1000
        c2.Y = 7000
        c3.X = 1000
        c3.Y = 1500
        c4.X = 0
        c4.Y = 1500
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorFlaeche))
        c1.X = 1000
        c1.Y = 1000
        c2.X = 1500
        c2.Y = 1000
        c3.X = 1500
        c3.Y = 0
        c4.X = 1000
        c4.Y = 0
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorDach))

        c1.X = 1500
        c1.Y = 1000
        c2.X = 23500
        c2.Y = 1000
        c3.X = 23500
        c3.Y = 0
        c4.X = 1500
        c4.Y = 0
        ' This strip fills the space between the two 500-wide blocks at X 1000–1500 and
        ' 23500–24000. With the outer columns, the bottom row covers X 0 to 25000 without overlap.
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorFlaeche))

        c1.X = 23500
        c1.Y = 1000
        c2.X = 24000
        c2.Y = 1000
        c3.X = 24000
        c3.Y = 0
        c4.X = 23500
        c4.Y = 0
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorDach))

        c1.X = 24000
        c1.Y = 1500
        c2.X = 25000
        c2.Y = 1500
        c3.X = 25000
        c3.Y = 0
        c4.X = 24000
        c4.Y = 0
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorDach))
        c1.X = 24000
        c1.Y = 7000
        c2.X = 25000
        c2.Y = 7000
        c3.X = 25000
        c3.Y = 1500
        c4.X = 24000
        c4.Y = 1500
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorFlaeche))
        c1.X = 1000
        c1.Y = 7000
        c2.X = 24000
        c2.Y = 7000
        c3.X = 24000
        c3.Y = 1000
        c4.X = 1000
        c4.Y = 1000
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorInnen))

        ' The two bands at Y 7000–8000 and 8000–9000 are 1500 narrower on each side than the inner
        ' area below. This leaves X 1000 to 2500 and 22500 to 24000 for the triangles that follow.
        c1.X = 2500
        c1.Y = 8000
        c2.X = 22500
        c2.Y = 8000
        c3.X = 22500
        c3.Y = 7000
        c4.X = 2500
        c4.Y = 7000
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorInnen))


        c1.X = 2500
        c1.Y = 9000
        c2.X = 22500
        c2.Y = 9000
        c3.X = 22500
        c3.Y = 8000
        c4.X = 2500
        c4.Y = 8000
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorFlaeche))


        ' Fills the slope from the band corner at (2500, 8000) down to the inner area's top edge
        ' at (1000, 7000). The next triangle has the same vertices reflected about X 12500, listed
        ' in a different order.
        c1.X = 2500
        c1.Y = 8000
        c2.X = 2500
        c2.Y = 7000
        c3.X = 1000
        c3.Y = 7000
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorInnen))

        c1.X = 22500
        c1.Y = 8000
        c2.X = 24000
        c2.Y = 7000
        c3.X = 22500
        c3.Y = 7000
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorInnen))

        c1.X = 1000
        c1.Y = 7800
        c2.X = 1000
        c2.Y = 7000
        c3.X = 0
        c3.Y = 7000
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))
        c1.X = 1000
        c1.Y = 7800
        c2.X = 2200
        c2.Y = 7800
        c3.X = 1000
        c3.Y = 7000
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))


        c1.X = 2200
        c1.Y = 8750
        c2.X = 2200
        c2.Y = 7800
        c3.X = 1000
        c3.Y = 7800
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))
        c1.X = 2200
        c1.Y = 8000
        c2.X = 2500
        c2.Y = 8000
        c3.X = 2200
        c3.Y = 7800
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))

        c1.X = 2500
        c1.Y = 9000
        c2.X = 2500
        c2.Y = 8750
        c3.X = 2200
        c3.Y = 8750
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))

        c1.X = 2200
        c1.Y = 8750
        c2.X = 2500
        c2.Y = 8750
        c3.X = 2500
        c3.Y = 8000
        c4.X = 2200
        c4.Y = 8000
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorDach))

        'Dreiecke 1
        c1.X = 24000
        ' Each triangle in this group has the vertex set of one in the left corner group reflected
        ' about X 12500. For example, (1000, 7800) becomes (24000, 7800).
        c1.Y = 7800
        c2.X = 25000
        c2.Y = 7000
        c3.X = 24000
        c3.Y = 7000
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))

        c1.X = 22800
        c1.Y = 7800
        c2.X = 24000
        c2.Y = 7800
        c3.X = 24000
        c3.Y = 7000
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))


        c1.X = 24000
        c1.Y = 7800
        c2.X = 22800
        c2.Y = 7800
        c3.X = 22800
        c3.Y = 8750
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))

        c1.X = 22500
        c1.Y = 8000
        c2.X = 22800
        c2.Y = 8000
        c3.X = 22800
        c3.Y = 7800
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))

        c1.X = 22500
        c1.Y = 9000
        c2.X = 22800
        c2.Y = 8750
        c3.X = 22500
        c3.Y = 8750
        m_Liste.Add(New DreieckGSys(c1.Copy, c2.Copy, c3.Copy, colorDach))

        'Dreiecke 2
        c1.X = 22500
        ' Mirror of the rectangle at X 2200–2500, covering Y 8000 to 8750 on the right side.
        c1.Y = 8750
        c2.X = 22800
        c2.Y = 8750
        c3.X = 22800
        c3.Y = 8000
        c4.X = 22500
        c4.Y = 8000
        m_Liste.Add(New RechteckGSys(c1.Copy, c2.Copy, c3.Copy, c4.Copy, colorDach))

    End Sub
End Class
End Namespace
