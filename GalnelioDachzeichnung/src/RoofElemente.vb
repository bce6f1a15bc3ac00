''' <summary>
''' Roof canvas: draws the outline of a roof drawing and its obstacles, and holds its modules, rails, fastening points
''' and beams as controls. Canvas coordinates are in cm from the upper left corner of the roof,
''' while the model counts metres from the lower left.
''' </summary>
Public Class RoofElemente
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Drawn size of a fastening point [cm]
    ''' </summary>
    Private Const RafterPointGroesse_cm As Single = 5

    Private m_ScaleFactor As Single = 1
    Private m_Dachumriss_cm As New List(Of PointF)
    Private m_Dachobjekte_cm As New List(Of PointF())
    Private m_Ausdehnung_cm As SizeF
    Private m_Schatten_cm As New List(Of Tuple(Of PointF(), Color))

    Public Property parentRoof As UserRoofComplete
    Public ReadOnly Property PVModule As New List(Of Controls.PVModul)
    Public ReadOnly Property Schienen As New List(Of Controls.Rail)
    Public ReadOnly Property RafterPoints As New List(Of Controls.RafterPoint)
    Public ReadOnly Property Dachkonstruktionen As New List(Of Controls.Dachkonstruktion)

    ''' <summary>
    ''' Pixel je cm. The canvas sets it so that the roof fills its client area.
    ''' </summary>
    Public Property ScaleFactor As Single
        Get
            Return m_ScaleFactor
        End Get
        Set(value As Single)
            m_ScaleFactor = value
            For Each element As Controls.DachElement In Controls.OfType(Of Controls.DachElement)()
                element.ScaleFactor = value
            Next
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Builds the canvas from the model; passing Nothing clears it.
    ''' </summary>
    Public Sub zeigeDachzeichnung(ByVal p_Dachzeichnung As Data.Dachzeichnung)
        Controls.Clear()
        PVModule.Clear()
        Schienen.Clear()
        RafterPoints.Clear()
        Dachkonstruktionen.Clear()
        m_Dachumriss_cm = New List(Of PointF)
        m_Dachobjekte_cm = New List(Of PointF())
        m_Ausdehnung_cm = SizeF.Empty
        m_Schatten_cm = New List(Of Tuple(Of PointF(), Color))
        If p_Dachzeichnung Is Nothing Then
            Invalidate()
            Return
        End If

        Dim alleItems As IEnumerable(Of Data.Item) = p_Dachzeichnung.ListeRoofPoints.Cast(Of Data.Item).Concat(p_Dachzeichnung.ListePVModule).Concat(p_Dachzeichnung.ListeSchienen).Concat(p_Dachzeichnung.ListeRafterPoints).Concat(p_Dachzeichnung.ListeDachkonstruktionen)
        Dim eckpunkte As List(Of PointF) = alleItems.SelectMany(Function(i) i.ListeEckpunkteVonLinksUnten_m).ToList()
        If eckpunkte.Count = 0 Then
            Invalidate()
            Return
        End If
        Dim hoehe_m As Single = eckpunkte.Max(Function(p) p.Y)
        m_Ausdehnung_cm = New SizeF(eckpunkte.Max(Function(p) p.X) * 100, (hoehe_m - eckpunkte.Min(Function(p) p.Y)) * 100)
        m_Dachumriss_cm = p_Dachzeichnung.ListeRoofPoints.Select(Function(r) New PointF(r.getLinkeUntereEckeBezogenAufUntenLinks_m.X * 100, (hoehe_m - r.getLinkeUntereEckeBezogenAufUntenLinks_m.Y) * 100)).ToList()
        m_Dachobjekte_cm = p_Dachzeichnung.ListeDachobjekte.Select(Function(o) o.ListeEckpunkteVonLinksUnten_m.Select(Function(p) New PointF(p.X * 100, (hoehe_m - p.Y) * 100)).ToArray()).ToList()
        m_Schatten_cm = p_Dachzeichnung.ListeShadows.Select(Function(s) Tuple.Create(s.ListeEckpunkteVonLinksUnten_m.Select(Function(p) New PointF(p.X * 100, (hoehe_m - p.Y) * 100)).ToArray(), s.Farbe)).ToList()

        For Each modul As Data.PVModul In p_Dachzeichnung.ListePVModule
            Dim rechteck As RectangleF = umrechnen(modul, hoehe_m)
            PVModule.Add(New Controls.PVModul(rechteck.Location, m_ScaleFactor, Me, rechteck.Size))
            AddHandler PVModule.Last.Paint, AddressOf zeichneSchattenAufModul
        Next
        For Each schiene As Data.Rail In p_Dachzeichnung.ListeSchienen
            Dim rechteck As RectangleF = umrechnen(schiene, hoehe_m)
            Schienen.Add(New Controls.Rail(rechteck.Location, m_ScaleFactor, Me, rechteck.Size, schiene.ModulfeldIDList, schiene.ArtDerSchiene) With {.Selected = schiene.Selected})
        Next
        For Each punkt As Data.RafterPoint In p_Dachzeichnung.ListeRafterPoints
            Dim rechteck As RectangleF = umrechnen(punkt, hoehe_m)
            rechteck.Inflate(RafterPointGroesse_cm / 2, RafterPointGroesse_cm / 2)
            RafterPoints.Add(New Controls.RafterPoint(rechteck.Location, m_ScaleFactor, rechteck.Size) With {.Selected = punkt.Selected})
        Next
        For Each balken As Data.Dachkonstruktion In p_Dachzeichnung.ListeDachkonstruktionen
            Dim rechteck As RectangleF = umrechnen(balken, hoehe_m)
            Dachkonstruktionen.Add(New Controls.Dachkonstruktion(rechteck.Location, m_ScaleFactor, rechteck.Size, balken.Art))
        Next

        ' Beams lowest, so that rails, fastening points and modules are drawn over them.
        Controls.AddRange(PVModule.ToArray())
        Controls.AddRange(RafterPoints.ToArray())
        Controls.AddRange(Schienen.ToArray())
        Controls.AddRange(Dachkonstruktionen.ToArray())
        passeScaleFactorAn()
    End Sub

    ''' <summary>
    ''' Bounding box of the item on the canvas [cm]
    ''' </summary>
    Private Shared Function umrechnen(ByVal p_Item As Data.Item, ByVal p_Hoehe_m As Single) As RectangleF
        Dim links As Single = p_Item.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.X)
        Dim rechts As Single = p_Item.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.X)
        Dim unten As Single = p_Item.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.Y)
        Dim oben As Single = p_Item.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.Y)
        Return New RectangleF(links * 100, (p_Hoehe_m - oben) * 100, (rechts - links) * 100, (oben - unten) * 100)
    End Function

    Private Sub passeScaleFactorAn()
        If m_Ausdehnung_cm.Width > 0 AndAlso m_Ausdehnung_cm.Height > 0 AndAlso ClientSize.Width > 0 AndAlso ClientSize.Height > 0 Then
            ScaleFactor = Math.Min(ClientSize.Width / m_Ausdehnung_cm.Width, ClientSize.Height / m_Ausdehnung_cm.Height)
        Else
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        passeScaleFactorAn()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If m_Dachumriss_cm.Count > 2 Then
            Dim umriss As PointF() = m_Dachumriss_cm.Select(Function(p) New PointF(p.X * m_ScaleFactor, p.Y * m_ScaleFactor)).ToArray()
            e.Graphics.FillPolygon(Brushes.LightGray, umriss)
            ' The shadows in their colours, each as far as it falls on the roof.
            Using dach As New Drawing2D.GraphicsPath()
                dach.AddPolygon(umriss)
                e.Graphics.SetClip(dach)
            End Using
            zeichneSchatten(e.Graphics, Point.Empty)
            e.Graphics.ResetClip()
            e.Graphics.DrawPolygon(Pens.Black, umriss)
        End If
        ' The obstacles on the roof, over its outline and under the elements.
        For Each objekt As PointF() In m_Dachobjekte_cm.Where(Function(o) o.Length > 2)
            Dim umriss As PointF() = objekt.Select(Function(p) New PointF(p.X * m_ScaleFactor, p.Y * m_ScaleFactor)).ToArray()
            e.Graphics.FillPolygon(Brushes.DimGray, umriss)
            e.Graphics.DrawPolygon(Pens.Black, umriss)
        Next
    End Sub

    ''' <summary>
    ''' The shadows in their colours on a graphics whose upper left corner lies at p_Ecke on the
    ''' canvas [px].
    ''' </summary>
    Private Sub zeichneSchatten(ByVal p_Graphics As Graphics, ByVal p_Ecke As Point)
        For Each schatten As Tuple(Of PointF(), Color) In m_Schatten_cm
            Using pinsel As New SolidBrush(schatten.Item2)
                p_Graphics.FillPolygon(pinsel, schatten.Item1.Select(Function(p) New PointF(p.X * m_ScaleFactor - p_Ecke.X, p.Y * m_ScaleFactor - p_Ecke.Y)).ToArray())
            End Using
        Next
    End Sub

    ''' <summary>The shadows also lie over the modules, each still framed, as they show which modules lie in shade.</summary>
    Private Sub zeichneSchattenAufModul(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim modul As Controls.PVModul = CType(sender, Controls.PVModul)
        zeichneSchatten(e.Graphics, modul.Location)
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, modul.Width - 1, modul.Height - 1)
    End Sub

End Class
