Imports Galnelio.Dachzeichnung
Imports Galnelio.Verschattung
Imports Galnelio.Verschattung.Sonnenstandsalgorithmus
Imports Geometrie = Galnelio.Geometrie

Namespace GUI.PVGenerator

    ''' <summary>
    ''' "Jahresschatten" and "Monatsschatten" cast the shadows of the roof's obstacles onto the roof
    ''' during the sunlit hours of each day of the year or the month at the program's location,
    ''' with GalnelioVerschattung, and the drawing shows them in the colour of the sun's height in GalnelioVerschattung's colour
    ''' scale; "Legende anzeigen" shows GalnelioVerschattung's legend of that scale for the period, and "Schatten
    ''' entfernen" removes the shadows.
    ''' </summary>
    Partial Public Class UserDachZeichnung

        ''' <summary>GalnelioVerschattung's legend of the sun's heights whose shadows the drawing shows; hidden until the user shows it.</summary>
        Public ReadOnly Property LegendeSchatten As New FarbskalaLegende() With {.Dock = DockStyle.Bottom}

        Private Sub verbindeVerschattung()
            DirectCast(LegendeSchatten, Control).Visible = False
            ' Mono draws no text in a label only as high as its font, as the legend's labels are:
            ' they show one point smaller.
            For Each beschriftung As Label In LegendeSchatten.Controls.OfType(Of Label)()
                beschriftung.Font = New Font(beschriftung.Font.FontFamily, beschriftung.Font.Size - 1)
            Next
            Controls.Add(LegendeSchatten)
            AddHandler MenuDachzeichnung.menuItemJahresschatten.Click, Sub() zeigeSchatten(1, 12, MenuDachzeichnung.menuItemJahresschatten.Text)
            Dim monate As ToolStripMenuItem() = {MenuDachzeichnung.mitVerschattungMonatsschattenJanuar, MenuDachzeichnung.mitVerschattungMonatsschattenFebruar, MenuDachzeichnung.mitVerschattungMonatsschattenMaerz,
                MenuDachzeichnung.mitVerschattungMonatsschattenApril, MenuDachzeichnung.mitVerschattungMonatsschattenMai, MenuDachzeichnung.mitVerschattungMonatsschattenJuni,
                MenuDachzeichnung.mitVerschattungMonatsschattenJuli, MenuDachzeichnung.mitVerschattungMonatsschattenAugust, MenuDachzeichnung.mitVerschattungMonatsschattenSeptember,
                MenuDachzeichnung.mitVerschattungMonatsschattenOktober, MenuDachzeichnung.mitVerschattungMonatsschattenNovember, MenuDachzeichnung.mitVerschattungMonatsschattenDezember}
            For monat As Integer = 1 To 12
                Dim eintrag As ToolStripMenuItem = monate(monat - 1)
                Dim diesMonat As Integer = monat
                AddHandler eintrag.Click, Sub() zeigeSchatten(diesMonat, diesMonat, MenuDachzeichnung.menuItemMonatsschatten.Text & " " & eintrag.Text)
            Next
            AddHandler MenuDachzeichnung.tsmiSchattenEntfernen.Click, Sub() entferneSchatten()
            MenuDachzeichnung.tsmiSchattenLegendeAnzeigen.CheckOnClick = True
            AddHandler MenuDachzeichnung.tsmiSchattenLegendeAnzeigen.CheckedChanged, Sub() DirectCast(LegendeSchatten, Control).Visible = MenuDachzeichnung.tsmiSchattenLegendeAnzeigen.Checked
        End Sub

        Private Sub zeigeSchatten(ByVal p_VonMonat As Integer, ByVal p_BisMonat As Integer, ByVal p_Titel As String)
            Dim fehlt As String = berechneSchatten(p_VonMonat, p_BisMonat, p_Titel, TryCast(FindForm(), FrmMain)?.Standort)
            If fehlt IsNot Nothing Then MessageBox.Show(Me, fehlt, p_Titel)
        End Sub

        ''' <summary>Removes the shadows from the roof, and the period and its scale from the legend, which shows GalnelioVerschattung's whole scale of the sun's height again.</summary>
        Public Sub entferneSchatten()
            Dim daten As Data.Dachzeichnung = Dach.Dachzeichnung
            daten.ListeShadows.Clear()
            Dach.Dachzeichnung = daten
            LegendeSchatten.Title = String.Empty
            LegendeSchatten.Time = String.Empty
            LegendeSchatten.Minimum = Farbskala.MinimumSunHeight
            LegendeSchatten.Maximum = Farbskala.MaximumSunHeight
        End Sub

        ''' <summary>
        ''' Casts the shadows of the roof's obstacles that stand above it onto the roof, for each
        ''' day from month p_VonMonat to p_BisMonat of this year, from the sun's rise above the
        ''' settings' least angles over horizon and roof to its setting, at the settings' interval;
        ''' each is coloured by the sun's height in the scale of the legend, which runs from the
        ''' least angle over the horizon to the highest sun of the period. Returns what is missing
        ''' where an input lacks, else Nothing.
        ''' </summary>
        Public Function berechneSchatten(ByVal p_VonMonat As Integer, ByVal p_BisMonat As Integer, ByVal p_Titel As String, ByVal p_Standort As Galnelio.Standort.Standort) As String
            entferneSchatten()
            Dim intervall As Decimal? = Galnelio.FrmProgrammSetting.Einstellung(My.Settings.VerschattungBerechnungsintervall_minuten)
            Dim minHorizont As Decimal? = Galnelio.FrmProgrammSetting.Einstellung(My.Settings.VerschattungMinimalerSonnenwinkelUeberHorizont_grad)
            Dim minDach As Decimal? = Galnelio.FrmProgrammSetting.Einstellung(My.Settings.VerschattungMinimalerSonnenwinkelUeberGebaeude_grad)
            If p_Standort?.Breitengrad_grad Is Nothing OrElse p_Standort.Laengengrad_grad Is Nothing Then Return "Breiten- und Längengrad fehlen: sie auf der Seite ""Standort"" eingeben."
            If Dach.Dachzeichnung.ListeRoofPoints.Count = 0 OrElse Dach.Neigung_grad Is Nothing OrElse Dach.Ausrichtung_grad Is Nothing Then Return "Das Dach mit Neigung und Ausrichtung fehlt: es unter ""Generator- und Dachdaten"" eingeben."
            If intervall.GetValueOrDefault() <= 0 OrElse minHorizont Is Nothing OrElse minDach Is Nothing Then Return "Die Werte der Verschattung fehlen: sie unter Einstellungen, Programm eingeben."
            Dim objekte As List(Of Schattenobjekt) = Dach.Dachzeichnung.ListeDachobjekte.Where(Function(o) o.Hoehe_m.GetValueOrDefault() > 0).Select(Function(o) New Schattenobjekt(o, o.Hoehe_m.Value)).ToList()
            If objekte.Count = 0 Then Return "Auf dem Dach steht kein Störobjekt mit einer Höhe, das einen Schatten wirft."

            ' No control chooses among GalnelioVerschattung's sun-position algorithms; the drawing takes that of DIN 5034-2.
            Dim algorithmus As Sonnenstandsalgorithmus = SonnenstandsalgorithmusEnum.DIN5034TEIL2
            Dim breite As Double = p_Standort.Breitengrad_grad.Value
            Dim laenge As Double = p_Standort.Laengengrad_grad.Value
            ' No control gives the time zone: it is the zone of the location's longitude, 15° an hour,
            ' in standard time; the sun's course in the sky does not depend on the clock that times it.
            Dim zeitzone As Double = Math.Round(laenge / 15)
            Dim ausrichtung As Double = Dach.Ausrichtung_grad.Value
            Dim neigung As Double = Dach.Neigung_grad.Value
            Dim rad As Func(Of Double, Double) = AddressOf Galnelio.Helper.Math.rad
            Dim punkte As List(Of Point3D()) = objekte.Select(Function(o) o.getPoints3DClockwise_m(0, 0, 0, rad(neigung))).ToList()

            Dim schatten As New List(Of Tuple(Of Double, Date, List(Of PointF)))
            Dim tag As New Date(Date.Today.Year, p_VonMonat, 1)
            While tag.Year = Date.Today.Year AndAlso tag.Month <= p_BisMonat
                Dim aufgang As Date = tag.AddDays(1)
                Dim untergang As Date = tag.AddDays(1)
                algorithmus.calcSunRiseSetAndSunSet(tag, zeitzone, breite, laenge, ausrichtung, neigung, minHorizont.Value, minDach.Value, aufgang, untergang)
                Dim zeit As Date = aufgang
                While zeit < untergang
                    Dim azimut, hoehe As Double
                    algorithmus.SunPosition(azimut, hoehe, zeit, breite, laenge, zeitzone)
                    For Each objekt As Point3D() In punkte
                        Dim zd As Double = Double.NaN
                        Dim flaeche As List(Of PointF) = ModTransformation.berechneSchatten_bogenmass(rad(hoehe), rad(azimut), zd, rad(ausrichtung), rad(neigung), rad(minHorizont.Value), rad(minDach.Value), zeit, objekt)
                        If zd > Math.Sin(rad(minDach.Value)) Then schatten.Add(Tuple.Create(hoehe, zeit, flaeche))
                    Next
                    zeit = zeit.AddMinutes(intervall.Value)
                End While
                tag = tag.AddDays(1)
            End While
            If schatten.Count = 0 Then Return "In diesem Zeitraum steht die Sonne nie über den Mindestwinkeln."

            LegendeSchatten.Title = p_Titel
            LegendeSchatten.Time = schatten.Min(Function(s) s.Item2.TimeOfDay).ToString("hh\:mm") & " - " & schatten.Max(Function(s) s.Item2.TimeOfDay).ToString("hh\:mm")
            LegendeSchatten.Minimum = minHorizont.Value
            LegendeSchatten.Maximum = Math.Ceiling(schatten.Max(Function(s) s.Item1))
            ' The low sun's long shadows first, so that the higher sun's lie over them.
            Dim daten As Data.Dachzeichnung = Dach.Dachzeichnung
            For Each s As Tuple(Of Double, Date, List(Of PointF)) In schatten.OrderBy(Function(t) t.Item1)
                daten.ListeShadows.Add(New Data.Shadow() With {.ID = daten.ListeShadows.Count, .Name = s.Item2.ToString("g"), .Farbe = LegendeSchatten.getColor(s.Item1), .ListeEckpunkteVonLinksUnten_m = Umriss(s.Item3)})
            Next
            Dach.Dachzeichnung = daten
            Return Nothing
        End Function

        ''' <summary>
        ''' The outline of the area that the faces of GalnelioVerschattung's shadow of an upright body cover: the
        ''' convex hull of its foot and its cast top (GalnelioGeometrie), from its lowest corner and closed.
        ''' </summary>
        Private Shared Function Umriss(ByVal p_Flaechen As List(Of PointF)) As List(Of PointF)
            Dim ecken As List(Of Geometrie.Data.Point) = p_Flaechen.Distinct().Select(Function(p) New Geometrie.Data.Point(p.X, p.Y)).ToList()
            Dim anzahl As Integer = New Geometrie.ConvexHull().computeHull(ecken)
            Dim huelle As List(Of PointF) = ecken.Take(anzahl).Select(Function(p) New PointF(CSng(p.X), CSng(p.Y))).ToList()
            huelle.Add(huelle(0))
            Return huelle
        End Function

    End Class

End Namespace
