' Models a straight rail in millimetres, built from a SchienenteilGSys or copied from another
' rail, with its start and end points as the rail axis. For a rail parallel to an axis,
' setzeEckpunkte widens that axis by half the rail width on each side, orders the four corners
' clockwise through VielEckGSys and stores them in metres in the inherited corner list.
' getMinPoint, getMaxPoint, toMinLine, toMaxLine and toRechteckGSys read that list back in
' millimetres, so they reflect the rail only as of the last fuelleSchnittstelle call. A start or
' end of (0,0) and a width of 0 are filled in lazily by their getters. getAbstandVonPunkt_mm
' measures the perpendicular distance from a point to the rail's line.
Namespace GSysDatas
Public Class GesamtSchieneGSys
    Inherits Galnelio.Dachzeichnung.Data.Rail
    Private m_Startpunkt_mm As PunktGSys
    Private m_Endpunkt_mm As PunktGSys
    Private m_Zugehoerigkeit_InProzent As Decimal
    Private m_AnzahlBefestigungsmittel As Decimal


    Private m_BreiteDerSchiene_mm As Decimal
    Public Sub New()
        Me.ID = -1
        ' Zero points and a zero width count as unset here; the getters replace them on first read
        ' (width becomes 50 mm).
        m_Startpunkt_mm = New PunktGSys()
        m_Endpunkt_mm = New PunktGSys()
        m_Zugehoerigkeit_InProzent = 0
        m_AnzahlBefestigungsmittel = 0
        m_BreiteDerSchiene_mm = 0
    End Sub
    ''' <summary>
    ''' The points are copied into new PunktGSys objects and both lists are rebuilt, so the copy
    ''' does not share those lists with the source. Values are read through the source's getters, so
    ''' an unset point or width arrives already resolved.
    ''' </summary>
    Public Sub New(ByVal pSchiene As GesamtSchieneGSys)
        AnzahlBefestigungsmittel = pSchiene.AnzahlBefestigungsmittel
        ArtDerSchiene = pSchiene.ArtDerSchiene
        BreiteDerSchiene_mm = pSchiene.BreiteDerSchiene_mm
        Endpunkt_mm = New PunktGSys(pSchiene.Endpunkt_mm)
        ID = pSchiene.ID
        ItemMitBildDarstellen = pSchiene.ItemMitBildDarstellen
        ListeEckpunkteVonLinksUnten_m = New List(Of System.Drawing.PointF)
        If Not pSchiene.ListeEckpunkteVonLinksUnten_m Is Nothing Then
            ListeEckpunkteVonLinksUnten_m.AddRange(pSchiene.ListeEckpunkteVonLinksUnten_m)
        End If
        ModulfeldIDList = New List(Of Integer)
        If Not pSchiene.ModulfeldIDList Is Nothing Then
            ModulfeldIDList.AddRange(pSchiene.ModulfeldIDList)
        End If
        Selected = pSchiene.Selected
        Startpunkt_mm = New PunktGSys(pSchiene.Startpunkt_mm)
        Zugehoerigkeit_InProzent = pSchiene.Zugehoerigkeit_InProzent
    End Sub

    Public Sub New(ByVal p_SchienenteilGSys As SchienenteilGSys)
        ' Me.New() first puts every field into its unset state; the fields that follow then
        ' overwrite them.
        Me.New()
        Me.ID = p_SchienenteilGSys.ID
        Me.m_Startpunkt_mm = p_SchienenteilGSys.Startpunkt
        Me.m_Endpunkt_mm = p_SchienenteilGSys.Endpunkt
        Me.m_Zugehoerigkeit_InProzent = p_SchienenteilGSys.Zugehoerigkeit_InProzent
        Me.m_AnzahlBefestigungsmittel = p_SchienenteilGSys.AnzahlBefestigungsmittel
        ' The width is always 50 mm here, whatever the rail part is.
        Me.m_BreiteDerSchiene_mm = 50
        Me.ArtDerSchiene = p_SchienenteilGSys.ArtDerSchiene
        ' The corners are computed at once, so the min/max and rectangle methods work directly
        ' after construction.
        fuelleSchnittstelle()
    End Sub


    Public Property Startpunkt_mm() As PunktGSys
        Get
            ' A point at exactly (0,0) counts as unset and is replaced by the start of the base
            ' line, which is in metres; e.g. 1.2 m becomes 1200 mm. A real point at the origin is
            ' therefore never returned. The rail's own line (RailGSys) is taken because this class's
            ' own toLine reads Startpunkt_mm and would recurse.
            If m_Startpunkt_mm.X = 0 AndAlso m_Startpunkt_mm.Y = 0 Then
                With Dachzeichnungselemente.RailGSys.toLine(Me).StartPunkt
                    m_Startpunkt_mm = New PunktGSys(.X * 1000, .Y * 1000)
                End With

            End If
            Return m_Startpunkt_mm
        End Get
        Set(ByVal value As PunktGSys)
            m_Startpunkt_mm = value
        End Set
    End Property
    Public Property Endpunkt_mm() As PunktGSys
        Get
            ' Uses the same lazy fill-in as Startpunkt_mm: an end at (0,0) is replaced by the base
            ' line's end scaled from metres to millimetres.
            If m_Endpunkt_mm.X = 0 AndAlso m_Endpunkt_mm.Y = 0 Then
                With Dachzeichnungselemente.RailGSys.toLine(Me).EndPunkt
                    m_Endpunkt_mm = New PunktGSys(.X * 1000, .Y * 1000)
                End With

            End If
            Return m_Endpunkt_mm
        End Get
        Set(ByVal value As PunktGSys)
            m_Endpunkt_mm = value
        End Set
    End Property
    Public Property Zugehoerigkeit_InProzent() As Decimal
        Get
            Return m_Zugehoerigkeit_InProzent
        End Get
        Set(ByVal Wert As Decimal)
            m_Zugehoerigkeit_InProzent = Wert
        End Set
    End Property
    Public Property AnzahlBefestigungsmittel() As Decimal
        Get
            Return m_AnzahlBefestigungsmittel
        End Get
        Set(ByVal Wert As Decimal)
            m_AnzahlBefestigungsmittel = Wert
        End Set
    End Property
    Public Property BreiteDerSchiene_mm() As Decimal
        Get
            ' A width of 0 cannot be kept: the first read turns it into 50 mm and stores that.
            If m_BreiteDerSchiene_mm = 0 Then
                m_BreiteDerSchiene_mm = 50
            End If
            Return m_BreiteDerSchiene_mm
        End Get
        Set(ByVal Wert As Decimal)
            m_BreiteDerSchiene_mm = Wert
        End Set
    End Property

    ''' <summary>
    ''' Returns the distance to the infinite line through start and end, not to the segment, so a
    ''' point beyond either end still gets its perpendicular distance.
    ''' </summary>
    Public Function getAbstandVonPunkt_mm(ByVal p_Punkt As PunktGSys) As Decimal

        Dim dx As Decimal
        Dim dy As Decimal

        ' A horizontal rail reduces to |dy|; e.g. a rail at Y=500 and a point at Y=820 give 320. A
        ' rail whose start equals its end also takes this branch.
        If Me.Startpunkt_mm.Y = Me.Endpunkt_mm.Y Then
            'Parallel zur X-Achse
            dy = p_Punkt.Y - Me.Startpunkt_mm.Y
            If dy < 0 Then dy = dy * (-1)
            Return dy
        ElseIf Me.Startpunkt_mm.X = Me.Endpunkt_mm.X Then
            'Parallel zur Y-Achse
            dx = p_Punkt.X - Me.Startpunkt_mm.X
            If dx < 0 Then dx = dx * (-1)
            Return dx
        Else

            Dim l_Referenzlinie As New Line(Me.Startpunkt_mm, Me.Endpunkt_mm)
            Dim l_LotGerade As Line

            ' The normal has the negative reciprocal slope; e.g. a rail slope of 2 gives -0.5. A
            ' vertical rail never gets here, because the branch above catches it.
            Dim l_Steigung As Decimal = l_Referenzlinie.getSteigung()
            l_Steigung = -1 / l_Steigung
            ' Y-intercept of the normal through p_Punkt, used to place a second point 1000 mm
            ' further along X on that normal.
            Dim l_y_LR As Decimal = p_Punkt.Y - l_Steigung * p_Punkt.X
            l_LotGerade = New Line(p_Punkt, New PunktGSys(p_Punkt.X + 1000, l_y_LR + l_Steigung * (p_Punkt.X + 1000)))

            ' The foot of the perpendicular; the distance from p_Punkt to it is the result.
            Dim l_SchnittpunktZwischen_Referenzlinie_und_LotGerade As PunktGSys = l_Referenzlinie.getSchnittpunkt(l_LotGerade)

            dx = l_SchnittpunktZwischen_Referenzlinie_und_LotGerade.X - p_Punkt.X
            dy = l_SchnittpunktZwischen_Referenzlinie_und_LotGerade.Y - p_Punkt.Y

            ' Math.Sqrt works on Double, so the result goes through Double before it is returned
            ' as Decimal.
            Return Math.Sqrt(dx * dx + dy * dy)

        End If


    End Function

    Public Sub fuelleSchnittstelle()
        setzeEckpunkte()
    End Sub

    Private Sub setzeEckpunkte()
        Dim vielEck As VielEckGSys = Nothing
        Dim lPunkteListeFürEck As New List(Of PunktGSys)
        ' For a horizontal rail, e.g. start (100,1000), end (2100,1000) and width 50, the corners
        ' are (100,975), (100,1025), (2100,975) and (2100,1025).
        If Me.Startpunkt_mm.Y = Me.Endpunkt_mm.Y Then

            lPunkteListeFürEck.Add(New PunktGSys(Me.Startpunkt_mm.X, Me.Startpunkt_mm.Y - (Me.BreiteDerSchiene_mm / 2)))
            lPunkteListeFürEck.Add(New PunktGSys(Me.Startpunkt_mm.X, Me.Startpunkt_mm.Y + (Me.BreiteDerSchiene_mm / 2)))
            lPunkteListeFürEck.Add(New PunktGSys(Me.Endpunkt_mm.X, Me.Endpunkt_mm.Y - (Me.BreiteDerSchiene_mm / 2)))
            lPunkteListeFürEck.Add(New PunktGSys(Me.Endpunkt_mm.X, Me.Endpunkt_mm.Y + (Me.BreiteDerSchiene_mm / 2)))

        ElseIf Me.Startpunkt_mm.X = Me.Endpunkt_mm.X Then

            lPunkteListeFürEck.Add(New PunktGSys(Me.Startpunkt_mm.X - (Me.BreiteDerSchiene_mm / 2), Me.Startpunkt_mm.Y))
            lPunkteListeFürEck.Add(New PunktGSys(Me.Startpunkt_mm.X + (Me.BreiteDerSchiene_mm / 2), Me.Startpunkt_mm.Y))
            lPunkteListeFürEck.Add(New PunktGSys(Me.Endpunkt_mm.X - (Me.BreiteDerSchiene_mm / 2), Me.Endpunkt_mm.Y))
            lPunkteListeFürEck.Add(New PunktGSys(Me.Endpunkt_mm.X + (Me.BreiteDerSchiene_mm / 2), Me.Endpunkt_mm.Y))

        End If

        vielEck = New VielEckGSys()
        vielEck.PunkteListe.AddRange(lPunkteListeFürEck)
        ' The corners are sorted clockwise before they are stored, so the stored order does not
        ' depend on the order in which they were added.
        vielEck.PunkteImUhrzeigerSinnOrdnen(True)

        Dim EckpunktGSys As PunktGSys
        ListeEckpunkteVonLinksUnten_m.Clear()
        For Each EckpunktGSys In vielEck.PunkteListe
            ' The corners are stored in metres as Single; the readers below multiply by 1000, so
            ' small rounding errors can appear.
            ListeEckpunkteVonLinksUnten_m.Add(New Drawing.PointF(EckpunktGSys.X / 1000, EckpunktGSys.Y / 1000))
        Next
    End Sub

    Public Function getMinPoint() As PunktGSys
        ' The search starts at Decimal.MaxValue, so an empty corner list (e.g. a sloped rail)
        ' returns (MaxValue, MaxValue).
        Dim l_result As New PunktGSys(Decimal.MaxValue, Decimal.MaxValue)
        Dim eck As Drawing.PointF
        For Each eck In Me.ListeEckpunkteVonLinksUnten_m
            l_result.X = Math.Min(l_result.X, CDec(eck.X * 1000))
            l_result.Y = Math.Min(l_result.Y, CDec(eck.Y * 1000))
        Next
        Return l_result
    End Function

    Public Function getMaxPoint() As PunktGSys
        ' The mirror of getMinPoint: an empty corner list returns (MinValue, MinValue).
        Dim l_result As New PunktGSys(Decimal.MinValue, Decimal.MinValue)
        Dim eck As Drawing.PointF
        For Each eck In Me.ListeEckpunkteVonLinksUnten_m
            l_result.X = Math.Max(l_result.X, CDec(eck.X * 1000))
            l_result.Y = Math.Max(l_result.Y, CDec(eck.Y * 1000))
        Next
        Return l_result
    End Function

    Public Function toMinLine() As Line
        ' A vertical rail yields its left long edge at the minimum X, from the minimum to the
        ' maximum Y. A horizontal rail yields the bottom edge at the minimum Y. A sloped rail
        ' yields Nothing.
        If Me.Startpunkt_mm.X = Me.Endpunkt_mm.X Then
            'Parallel zur Y-Achse
            Return New Line(New PunktGSys(Me.getMinPoint.X, Me.getMinPoint.Y), New PunktGSys(Me.getMinPoint.X, Me.getMaxPoint.Y))
        ElseIf Me.Startpunkt_mm.Y = Me.Endpunkt_mm.Y Then
            Return New Line(New PunktGSys(Me.getMinPoint.X, Me.getMinPoint.Y), New PunktGSys(Me.getMaxPoint.X, Me.getMinPoint.Y))
        End If
        Return Nothing
    End Function
    Public Function toMaxLine() As Line
        ' The opposite long edge to toMinLine: the right edge for a vertical rail and the top edge
        ' for a horizontal one. A sloped rail yields Nothing.
        If Me.Startpunkt_mm.X = Me.Endpunkt_mm.X Then
            'Parallel zur Y-Achse
            Return New Line(New PunktGSys(Me.getMaxPoint.X, Me.getMinPoint.Y), New PunktGSys(Me.getMaxPoint.X, Me.getMaxPoint.Y))
        ElseIf Me.Startpunkt_mm.Y = Me.Endpunkt_mm.Y Then
            Return New Line(New PunktGSys(Me.getMinPoint.X, Me.getMaxPoint.Y), New PunktGSys(Me.getMaxPoint.X, Me.getMaxPoint.Y))
        End If
        Return Nothing
    End Function

    Public Function toLine() As Line
        Return toLine(0, 0)
    End Function
    Public Function toLine(ByVal p_toleranzX_mm As Decimal, ByVal p_toleranzY_mm As Decimal) As Line
        ' The start is moved back by the tolerance and the end forward; e.g.
        ' (100,1000)–(2100,1000) with X tolerance 10 gives (90,1000)–(2110,1000).
        Return New Line(New PunktGSys(Me.Startpunkt_mm.X - p_toleranzX_mm, Me.Startpunkt_mm.Y - p_toleranzY_mm), New PunktGSys(Me.Endpunkt_mm.X + p_toleranzX_mm, Me.Endpunkt_mm.Y + p_toleranzY_mm))
    End Function


    Public Function toRechteckGSys() As RechteckGSys

        ' A is the minimum corner and C the maximum, with B at (minX,maxY) and D at (maxX,minY),
        ' which follows the PunktA/C/D convention of GrafikElementGSys. Each
        ' getMinPoint/getMaxPoint call walks the corner list again.
        Dim rechteck As New RechteckGSys
        rechteck.PunktA = New PunktGSys(Me.getMinPoint)
        rechteck.PunktB = New PunktGSys(Me.getMinPoint.X, Me.getMaxPoint.Y)
        rechteck.PunktC = New PunktGSys(Me.getMaxPoint)
        rechteck.PunktD = New PunktGSys(Me.getMaxPoint.X, Me.getMinPoint.Y)

        Return rechteck

    End Function

End Class
End Namespace
