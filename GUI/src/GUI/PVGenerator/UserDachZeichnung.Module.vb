Imports Galnelio.Dachzeichnung

Namespace GUI.PVGenerator

    ''' <summary>The module entries of the drawing's menu: "Module längs" and "Module quer" fill the roof with its module.</summary>
    Partial Public Class UserDachZeichnung

        Private Sub verbindeModule()
            AddHandler MenuDachzeichnung.menuItemModulAddLaengs.Click, Sub() fuelleModule(True)
            AddHandler MenuDachzeichnung.menuItemModulAddQuer.Click, Sub() fuelleModule(False)
        End Sub

        ''' <summary>
        ''' Fills the roof with the roof drawing's module, upright (längs, p_Hochkant) or across, in
        ''' rows side by side from the lower left corner of the roof outline, wherever a module
        ''' lies wholly on the roof and off every obstacle; the modules laid before give way with the
        ''' rack computed on them. Says what is missing instead.
        ''' </summary>
        Private Sub fuelleModule(ByVal p_Hochkant As Boolean)
            Dim zeichnung As Data.Dachzeichnung = Dach.Dachzeichnung
            Dim fehlt As New List(Of String)
            If zeichnung.ListeRoofPoints.Count = 0 Then fehlt.Add("Dach (Generator- und Dachdaten)")
            If zeichnung.PVModul Is Nothing Then fehlt.Add("PV-Modul (PV-Modul-Auswahl)")
            If fehlt.Count > 0 Then
                MessageBox.Show(FindForm(), "Es fehlt: " & String.Join(", ", fehlt), If(p_Hochkant, MenuDachzeichnung.menuItemModulAddLaengs, MenuDachzeichnung.menuItemModulAddQuer).Text)
                Return
            End If

            Dim breite As Single = CSng(If(p_Hochkant, zeichnung.PVModul.Breite_mm, zeichnung.PVModul.Laenge_mm) / 1000)
            Dim hoehe As Single = CSng(If(p_Hochkant, zeichnung.PVModul.Laenge_mm, zeichnung.PVModul.Breite_mm) / 1000)
            Dim umriss As List(Of PointF) = zeichnung.ListeRoofPoints.Select(Function(p) p.getLinkeUntereEckeBezogenAufUntenLinks_m).ToList()
            Dim links As Single = umriss.Min(Function(p) p.X)
            Dim unten As Single = umriss.Min(Function(p) p.Y)
            Dim flaeche As Single = breite * hoehe
            zeichnung.ListePVModule = New List(Of Data.PVModul)
            zeichnung.ListeSchienen.Clear() : zeichnung.ListeRafterPoints.Clear()
            For reihe As Integer = 0 To CInt(Math.Floor((umriss.Max(Function(p) p.Y) - unten) / hoehe + 0.0001)) - 1
                For spalte As Integer = 0 To CInt(Math.Floor((umriss.Max(Function(p) p.X) - links) / breite + 0.0001)) - 1
                    Dim platz As New RectangleF(links + spalte * breite, unten + reihe * hoehe, breite, hoehe)
                    If Schnittflaeche(umriss, platz) < flaeche * 0.9999F Then Continue For
                    If zeichnung.ListeDachobjekte.Any(Function(o) Schnittflaeche(o.ListeEckpunkteVonLinksUnten_m, platz) > flaeche * 0.0001F) Then Continue For
                    zeichnung.ListePVModule.Add(New Data.PVModul() With {.ID = zeichnung.ListePVModule.Count, .Hochkant = p_Hochkant,
                        .ListeEckpunkteVonLinksUnten_m = New List(Of PointF) From {platz.Location, New PointF(platz.Right, platz.Top), New PointF(platz.Right, platz.Bottom), New PointF(platz.Left, platz.Bottom), platz.Location}})
                Next
            Next
            Dach.Dachzeichnung = zeichnung
        End Sub

        ''' <summary>
        ''' Area [m²] of the part of the outline p_Umriss that lies within p_Rechteck (its Top the
        ''' lower edge, as the roof counts upwards): the outline clipped at the rectangle's four
        ''' sides one after the other (Sutherland-Hodgman).
        ''' </summary>
        Private Shared Function Schnittflaeche(ByVal p_Umriss As IEnumerable(Of PointF), ByVal p_Rechteck As RectangleF) As Single
            Dim punkte As List(Of PointF) = p_Umriss.ToList()
            Dim abstaende As Func(Of PointF, Single)() = {Function(p) p.X - p_Rechteck.Left, Function(p) p_Rechteck.Right - p.X,
                                                          Function(p) p.Y - p_Rechteck.Top, Function(p) p_Rechteck.Bottom - p.Y}
            For Each abstand As Func(Of PointF, Single) In abstaende
                Dim innen As New List(Of PointF)
                For i As Integer = 0 To punkte.Count - 1
                    Dim a As PointF = punkte(i)
                    Dim b As PointF = punkte((i + 1) Mod punkte.Count)
                    Dim da As Single = abstand(a)
                    Dim db As Single = abstand(b)
                    If da >= 0 Then innen.Add(a)
                    If (da >= 0) <> (db >= 0) Then innen.Add(New PointF(a.X + (b.X - a.X) * da / (da - db), a.Y + (b.Y - a.Y) * da / (da - db)))
                Next
                punkte = innen
                If punkte.Count < 3 Then Return 0
            Next
            Dim doppelt As Single = 0
            For i As Integer = 0 To punkte.Count - 1
                Dim b As PointF = punkte((i + 1) Mod punkte.Count)
                doppelt += punkte(i).X * b.Y - b.X * punkte(i).Y
            Next
            Return Math.Abs(doppelt) / 2
        End Function

    End Class

End Namespace
