Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls

Partial Module GestellsystemFunktionen

    ''' <summary>
    ''' The beam nearest to p_Pos_cm outwards: with p_Anfang the nearest whose left (vertical
    ''' beams) or upper edge (horizontal beams) lies at or before p_Pos_cm, else the nearest whose
    ''' right or lower edge lies at or after it; Nothing where there is none. The list holds the
    ''' beams of the kind p_Art.
    ''' </summary>
    Public Function getDachkonstruktionLautPos(ByVal p_Dachkonstruktionen As List(Of Dachkonstruktion), ByVal p_Pos_cm As Single, ByVal p_Anfang As Boolean, ByVal p_Vertikal As Boolean, ByVal p_Art As Galnelio.Typ.Dachkonstruktion) As Dachkonstruktion
        Dim kante As Func(Of Dachkonstruktion, Single)
        If p_Anfang Then
            kante = If(p_Vertikal, Function(dk As Dachkonstruktion) dk.Left_cm, Function(dk As Dachkonstruktion) dk.Top_cm)
            Return p_Dachkonstruktionen.Where(Function(dk) dk.IstVertikal = p_Vertikal AndAlso kante(dk) <= p_Pos_cm).OrderByDescending(kante).FirstOrDefault()
        End If
        kante = If(p_Vertikal, Function(dk As Dachkonstruktion) dk.Right_cm, Function(dk As Dachkonstruktion) dk.Bottom_cm)
        Return p_Dachkonstruktionen.Where(Function(dk) dk.IstVertikal = p_Vertikal AndAlso kante(dk) >= p_Pos_cm).OrderBy(kante).FirstOrDefault()
    End Function

    ''' <summary>
    ''' The rails of p_Schienen that lie under the module.
    ''' </summary>
    Public Function getModultraegerUnterModul(ByVal p_Schienen As List(Of Rail), ByVal p_Modul As PVModul) As List(Of Rail)
        Return schienenImBereich(p_Schienen, rechteck(p_Modul))
    End Function

    ''' <summary>
    ''' The insert rails of p_Schienen that lie under the module.
    ''' </summary>
    Public Function getEinlegeSchieneUnterModul(ByVal p_Schienen As List(Of Rail), ByVal p_Modul As PVModul) As List(Of Rail)
        Return schienenImBereich(p_Schienen, rechteck(p_Modul))
    End Function

    ''' <summary>
    ''' The base rails that run in direction p_Richtung (left and right: horizontal rails, up and
    ''' down: vertical ones) under the module, the module enlarged by p_Faktor about its centre so
    ''' that rails at its edges count.
    ''' </summary>
    Public Function getGrundtraegerUnterModul(ByVal p_Schienen As List(Of Rail), ByVal p_Modul As PVModul, ByVal p_Richtung As Galnelio.Typ.Richtung, ByVal p_Faktor As Single) As List(Of Rail)
        Dim bereich As RectangleF = rechteck(p_Modul)
        bereich.Inflate(bereich.Width * (p_Faktor - 1) / 2, bereich.Height * (p_Faktor - 1) / 2)
        Dim waagrecht As Boolean = p_Richtung = Galnelio.Typ.Richtung.Links OrElse p_Richtung = Galnelio.Typ.Richtung.Rechts
        Return schienenImBereich(p_Schienen, bereich).Where(Function(s) If(waagrecht, s.istHorizontal, s.IstVertikal)).ToList()
    End Function

    ''' <summary>
    ''' Lays a base rail p_Schienenbreite_m wide along the middle of the beam, across the modules
    ''' and p_Ueberstand_cm beyond them at both ends, unless a base rail already lies on that beam
    ''' there.
    ''' </summary>
    Public Sub setzeGrundSchienenParalellZurDk(ByVal p_Dk As Dachkonstruktion, ByVal p_Module As List(Of PVModul), ByVal p_GrundSchienen As List(Of Rail), ByVal p_Schienenbreite_m As Decimal, ByVal p_BreiteDachkonstruktion_m As Decimal, ByVal p_Skalierung As Single, ByVal p_RoofElemente As RoofElemente, ByVal p_Vertikal As Boolean, ByVal p_Ueberstand_cm As Single)
        If p_Module.Count = 0 Then Return
        Dim breite_cm As Single = CSng(p_Schienenbreite_m * 100)
        Dim lage As RectangleF
        If p_Vertikal Then
            Dim mitte As Single = CSng(p_Dk.Left_cm + p_BreiteDachkonstruktion_m * 50)
            Dim oben As Single = p_Module.Min(Function(m) m.Top_cm) - p_Ueberstand_cm
            lage = New RectangleF(mitte - breite_cm / 2, oben, breite_cm, p_Module.Max(Function(m) m.Bottom_cm) + p_Ueberstand_cm - oben)
        Else
            Dim mitte As Single = CSng(p_Dk.Top_cm + p_BreiteDachkonstruktion_m * 50)
            Dim links As Single = p_Module.Min(Function(m) m.Left_cm) - p_Ueberstand_cm
            lage = New RectangleF(links, mitte - breite_cm / 2, p_Module.Max(Function(m) m.Right_cm) + p_Ueberstand_cm - links, breite_cm)
        End If
        If schienenImBereich(p_GrundSchienen, lage).Count > 0 Then Return
        p_GrundSchienen.Add(New Rail(lage.Location, p_Skalierung, p_RoofElemente, lage.Size, New List(Of Integer), enumArtDerSchiene.Grundschiene))
    End Sub

    ''' <summary>
    ''' True where the area (in mm, like p_OutOfRoof) reaches outside the roof or onto an
    ''' obstacle, both of which p_OutOfRoof covers.
    ''' </summary>
    Public Function LiegtObjektOutOfRoofOrOnObject(ByVal p_RoofElemente As RoofElemente, ByVal p_Bereich_mm As RectangleF, ByVal p_OutOfRoof As Region) As Boolean
        Return p_OutOfRoof IsNot Nothing AndAlso p_OutOfRoof.IsVisible(p_Bereich_mm)
    End Function

    Private Function rechteck(ByVal p_Element As DachElement) As RectangleF
        Return New RectangleF(p_Element.Left_cm, p_Element.Top_cm, p_Element.Right_cm - p_Element.Left_cm, p_Element.Bottom_cm - p_Element.Top_cm)
    End Function

    ''' <summary>
    ''' The rails that overlap the area with more than an edge.
    ''' </summary>
    Private Function schienenImBereich(ByVal p_Schienen As List(Of Rail), ByVal p_Bereich As RectangleF) As List(Of Rail)
        Return p_Schienen.Where(Function(s) s.Left_cm < p_Bereich.Right AndAlso s.Right_cm > p_Bereich.Left AndAlso s.Top_cm < p_Bereich.Bottom AndAlso s.Bottom_cm > p_Bereich.Top).ToList()
    End Function

End Module
