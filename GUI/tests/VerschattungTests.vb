Imports System.Drawing
Imports System.Windows.Forms
Imports Galnelio.Dachzeichnung
Imports Xunit

Public Class VerschattungTests

    ''' <summary>What the user enters on the location page is the program's location once the page is left.</summary>
    <Fact>
    Public Sub LocationPageKeepsWhatTheUserEnters()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Standort"), UserStandort)
            seite.labBreitengrad.Value = (48.1D).ToString()
            seite.labLaengengrad.Value = (-11.6D).ToString()
            seite.comboSchneelastzoneSmall.Value = "2a"
            seite.comboWindlastzoneSmall.Value = 3
            ScreensTests.ZeigeSeite(frm, "Dachzeichnung")
            Assert.Equal(48.1D, frm.Standort.Breitengrad_grad)
            Assert.Equal(-11.6D, frm.Standort.Laengengrad_grad)
            Assert.Equal("2a", frm.Standort.Regelschneelast_Zone)
            Assert.Equal(3, frm.Standort.Windlastzone)
            Assert.Null(frm.Standort.Gelaendekategorie)
        End Using
    End Sub

    ''' <summary>Enters the shading values in the settings dialog that the main window's menu opens, and confirms them.</summary>
    Private Shared Sub SetzeEinstellungen(ByVal p_Main As FrmMain, ByVal p_Intervall As String, ByVal p_MinHorizont As String, ByVal p_MinGebaeude As String)
        ScreensTests.ImDialog(Of Galnelio.FrmProgrammSetting)(Sub() ScreensTests.FindeEintrag(p_Main.MainMenuStrip.Items, "mIEinstellungenProgramm").PerformClick(),
                                                              Sub(dialog)
                                                                  dialog.tbBerechnungsintervall_minuten.ValueText = p_Intervall
                                                                  dialog.tbMinimalerSonnenwinkelUeberHorizont_grad.ValueText = p_MinHorizont
                                                                  dialog.tbMinimalerSonnenwinkelUeberGebaeude_grad.ValueText = p_MinGebaeude
                                                                  dialog.DialogResult = DialogResult.OK
                                                              End Sub)
    End Sub

    Private Shared Sub Klicke(ByVal p_Seite As Control, ByVal p_Waehlen As String, ByVal p_Knopf As String)
        DirectCast(p_Seite.Controls.Find(p_Waehlen, True).Single(), RadioButton).Checked = True
        DirectCast(p_Seite.Controls.Find(p_Knopf, True).Single(), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Enters on the program's pages the location 48° N, 11° E, the shading values in the settings,
    ''' a mono-pitch roof of 10 m by 8 m, 30° steep and facing south, and a chimney of 0.5 m by 0.5 m
    ''' at 4 m across and 2 m up, 1.5 m above the roof; gives the roof drawing page.
    ''' </summary>
    Private Shared Function ZeigeDachMitKamin(ByVal p_Main As FrmMain) As GUI.PVGenerator.UserDachZeichnung
        p_Main.Show()
        Dim standort = DirectCast(ScreensTests.ZeigeSeite(p_Main, "Standort"), UserStandort)
        standort.labBreitengrad.Value = (48D).ToString()
        standort.labLaengengrad.Value = (11D).ToString()
        SetzeEinstellungen(p_Main, "60", "5", "5")
        DachzeichnungTests.Eingeben(ScreensTests.ZeigeSeite(p_Main, "Generator- und Dachdaten"), "labDachNeigung", "30", "labAusrichtung", "180")
        DachzeichnungTests.DachEingeben(p_Main, "rbpPultdach", "10000", "8000")
        Dim stoerobjekte As Control = ScreensTests.ZeigeSeite(p_Main, "Störobjekte")
        DachzeichnungTests.Eingeben(stoerobjekte, "labStartpointX", "4000", "labStartpointY", "2000", "labA", "500", "labB", "500", "labC", "1500")
        Klicke(stoerobjekte, "picKamin", "buUebernehmen")
        Return ScreensTests.ZeigeSeite(p_Main, "Dachzeichnung").Controls.OfType(Of GUI.PVGenerator.UserDachZeichnung)().Single()
    End Function

    ''' <summary>How far the shadow of the highest sun of the period (noon on the south roof) reaches up the roof beyond the chimney [m].</summary>
    Private Shared Function MittagsschattenUeberKamin_m(ByVal p_Main As FrmMain) As Single
        Dim mittag As Data.Shadow = p_Main.Dach.Dachzeichnung.ListeShadows.Last()
        Return mittag.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.Y) - 2.5F
    End Function

    <Fact>
    Public Sub ChimneyShadowAtNoonLiesNorthAndIsShorterInJuneThanInDecember()
        Using frm As New FrmMain()
            Dim seite = ZeigeDachMitKamin(frm)
            seite.MenuDachzeichnung.mitVerschattungMonatsschattenDezember.PerformClick()
            Dim dezember As Single = MittagsschattenUeberKamin_m(frm)
            seite.MenuDachzeichnung.mitVerschattungMonatsschattenJuni.PerformClick()
            Dim juni As Single = MittagsschattenUeberKamin_m(frm)
            Dim mittag As Data.Shadow = frm.Dach.Dachzeichnung.ListeShadows.Last()
            ' North of the chimney: up the south roof, within the chimney's width.
            Assert.InRange(juni, 0.1F, dezember - 0.5F)
            Assert.InRange(mittag.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.X), 3.9F, 4.1F)
            Assert.InRange(mittag.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.X), 4.4F, 4.6F)
            Assert.Equal("Monatsschatten Juni", seite.LegendeSchatten.Title)

            seite.MenuDachzeichnung.tsmiSchattenEntfernen.PerformClick()
            Assert.Empty(frm.Dach.Dachzeichnung.ListeShadows)
            Assert.Equal({0.0, 90.0}, {seite.LegendeSchatten.Minimum, seite.LegendeSchatten.Maximum})
        End Using
    End Sub

    <Fact>
    Public Sub ModuleInTheChimneysShadowShowsItsColourAndItsFrame()
        Using frm As New FrmMain()
            Dim seite = ZeigeDachMitKamin(frm)
            DachzeichnungTests.ModulWaehlen(frm, "400 W")
            seite.MenuDachzeichnung.menuItemModulAddQuer.PerformClick()
            seite.MenuDachzeichnung.mitVerschattungMonatsschattenDezember.PerformClick()
            ' The first module above the chimney (4 to 4.5 m across, up to 2.5 m), its row from
            ' 3.40 m, lies in the noon shadow, which reaches 1.3 m up the roof beyond the chimney.
            Dim i As Integer = frm.Dach.Dachzeichnung.ListePVModule.FindIndex(Function(m) m.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.X) < 4.25 AndAlso m.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.X) > 4.25 AndAlso m.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.Y) > 2.5)
            Dim modul As Control = frm.Dach.RoofElemente1.PVModule(i)
            Dim bild As New Bitmap(modul.Width, modul.Height)
            modul.DrawToBitmap(bild, modul.ClientRectangle)
            Dim mittag As Integer = frm.Dach.Dachzeichnung.ListeShadows.Last().Farbe.ToArgb()
            Assert.True(Enumerable.Range(0, bild.Width * bild.Height).Any(Function(p) bild.GetPixel(p Mod bild.Width, p \ bild.Width).ToArgb() = mittag))

            ' "Legende anzeigen" shrinks the drawing, and the first module shows its frame on its new
            ' right edge. Under Mono DrawToBitmap paints a module anew, so the screen is read instead.
            ScreensTests.ZeigeSeite(frm, "Dachzeichnung")
            Application.DoEvents()
            Dim ecke As Control = frm.Dach.RoofElemente1.PVModule(0)
            Dim breite As Integer = ecke.Width
            seite.MenuDachzeichnung.tsmiSchattenLegendeAnzeigen.PerformClick()
            Application.DoEvents()
            Assert.InRange(ecke.Width, 1, breite - 1)
            Dim schirm As New Bitmap(ecke.Width, ecke.Height)
            Using g As Graphics = Graphics.FromImage(schirm)
                g.CopyFromScreen(ecke.PointToScreen(Point.Empty), Point.Empty, ecke.Size)
            End Using
            Assert.All(Enumerable.Range(0, schirm.Height), Sub(y) Assert.Equal(Color.Black.ToArgb(), schirm.GetPixel(schirm.Width - 1, y).ToArgb()))
        End Using
    End Sub

    ''' <summary>The shading says what it lacks and casts nothing: a location, an obstacle that stands above the roof, a sun above the roof.</summary>
    <Fact>
    Public Sub ShadingWithoutItsInputsCastsNone()
        Using frm As New FrmMain()
            Dim seite = ZeigeDachMitKamin(frm)
            Assert.Contains("Standort", seite.berechneSchatten(6, 6, "Juni", New Galnelio.Standort.Standort()))
            frm.Dach.Dachzeichnung.ListeDachobjekte(0).Hoehe_m = Nothing
            Assert.Contains("Höhe", seite.berechneSchatten(6, 6, "Juni", frm.Standort))
            frm.Dach.Dachzeichnung.ListeDachobjekte(0).Hoehe_m = 1.5D
            ' A roof of 30° facing north: the December sun never rises above it.
            frm.Dach.Ausrichtung_grad = 0
            Assert.Contains("nie", seite.berechneSchatten(12, 12, "Dezember", frm.Standort))
            Assert.Empty(frm.Dach.Dachzeichnung.ListeShadows)
        End Using
    End Sub

End Class
