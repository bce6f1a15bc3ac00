Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The roof, its obstacles and its modules, entered on the pages as the navigation builds them and
''' laid on the program's one roof drawing.
''' </summary>
Public Class DachzeichnungTests

    Friend Shared Sub Eingeben(ByVal p_Seite As Control, ByVal ParamArray p_Werte As String())
        For i As Integer = 0 To p_Werte.Length - 1 Step 2
            DirectCast(p_Seite.Controls.Find(p_Werte(i), True).Single(), Galnelio.Controls.TextboxDescValueUnit).TextValue = p_Werte(i + 1)
        Next
    End Sub

    Private Shared Sub Waehle(ByVal p_Seite As Control, ByVal p_Name As String)
        DirectCast(p_Seite.Controls.Find(p_Name, True).Single(), RadioButton).Checked = True
    End Sub

    Private Shared Sub Klicke(ByVal p_Seite As Control, ByVal p_Name As String)
        DirectCast(p_Seite.Controls.Find(p_Name, True).Single(), Button).PerformClick()
    End Sub

    ''' <summary>Enters a roof of form p_Form with the sides p_Seiten (A, B, ...) and rafters every 800 mm from 400 mm, and updates the roof.</summary>
    Friend Shared Sub DachEingeben(ByVal p_Main As FrmMain, ByVal p_Form As String, ByVal ParamArray p_Seiten As String())
        Dim seite As Control = ScreensTests.ZeigeSeite(p_Main, "Generator- und Dachdaten")
        Waehle(seite, p_Form)
        For i As Integer = 0 To p_Seiten.Length - 1
            Eingeben(seite, "lab" & ChrW(AscW("A"c) + i), p_Seiten(i))
        Next
        Eingeben(seite, "labErstSparren", "400", "labSparrenAbstand", "800")
        Klicke(seite, "buDachAktuallisieren")
    End Sub

    Private Shared Function Umriss(ByVal p_Main As FrmMain) As PointF()
        Return p_Main.Dach.Dachzeichnung.ListeRoofPoints.Select(Function(p) p.getLinkeUntereEckeBezogenAufUntenLinks_m).ToArray()
    End Function

    Private Shared Function Menu(ByVal p_Main As FrmMain) As GUI.PVGenerator.UserMenuDachzeichnung
        Return ScreensTests.ZeigeSeite(p_Main, "Dachzeichnung").Controls.OfType(Of GUI.PVGenerator.UserMenuDachzeichnung)().Single()
    End Function

    Friend Shared Sub ModulWaehlen(ByVal p_Main As FrmMain, ByVal p_Leistung As String)
        Dim auswahl = DirectCast(ScreensTests.ZeigeSeite(p_Main, "PV-Modul-Auswahl"), GUI.PVGenerator.UserAuswahlModul)
        auswahl.ControlComboBoxModulListe.SelectedItem = auswahl.ControlComboBoxModulListe.Items.Cast(Of Object).Single(Function(m) m.ToString().Contains(p_Leistung))
    End Sub

    <Fact>
    Public Sub RectangularAndHippedRoofFromEnteredSidesEachWithItsOwnModules()
        Using frm As New FrmMain()
            frm.Show()
            DachEingeben(frm, "rbpSatteldach", "10000", "5000")
            Assert.Equal({New PointF(0, 0), New PointF(10, 0), New PointF(10, 5), New PointF(0, 5), New PointF(0, 0)}, Umriss(frm))
            ' Rafters from 0.4 m every 0.8 m up to the right edge at 10 m.
            Assert.Equal(13, frm.Dach.Dachzeichnung.ListeDachkonstruktionen.Count)
            Assert.Equal(10.0F, frm.Dach.Dachzeichnung.ListeDachkonstruktionen.Last().ListeEckpunkteVonLinksUnten_m(0).X)
            ModulWaehlen(frm, "330 W")
            Menu(frm).menuItemModulAddLaengs.PerformClick()
            Assert.NotEmpty(frm.Dach.Dachzeichnung.ListePVModule)

            DachEingeben(frm, "rbpWalmdach", "10000", "4000", "3000")
            Assert.Equal({New PointF(0, 0), New PointF(10, 0), New PointF(7, 3), New PointF(3, 3), New PointF(0, 0)}, Umriss(frm))
            ' The modules of the rectangle, many of them off the hipped roof, go with it.
            Assert.Empty(frm.Dach.Dachzeichnung.ListePVModule)
            Assert.Empty(frm.Dach.RoofElemente1.PVModule)
            Dim seite As Control = ScreensTests.ZeigeSeite(frm, "Dachzeichnung")
            Assert.Same(frm.Dach, seite.Controls.OfType(Of GUI.PVGenerator.UserDachZeichnung)().Single().Dach)
        End Using
    End Sub

    <Fact>
    Public Sub ObstacleKeepsModulesOffItsArea()
        Using frm As New FrmMain()
            frm.Show()
            DachEingeben(frm, "rbpPultdach", "10000", "5000")
            Dim stoerobjekte As Control = ScreensTests.ZeigeSeite(frm, "Störobjekte")
            Waehle(stoerobjekte, "picKamin")
            Eingeben(stoerobjekte, "labStartpointX", "2000", "labStartpointY", "2000", "labA", "1000", "labB", "1000", "labC", "1000")
            Klicke(stoerobjekte, "buUebernehmen")
            Dim kamin = Assert.Single(frm.Dach.Dachzeichnung.ListeDachobjekte)
            Assert.Equal(Galnelio.Dachzeichnung.enumDisturbObjektType.KaminEckig, kamin.Art)

            ModulWaehlen(frm, "400 W")
            Menu(frm).menuItemModulAddQuer.PerformClick()
            ' 5 columns of 1.722 m and 4 rows of 1.134 m; the chimney (2 to 3 m across and up)
            ' takes the places of the second column in the second and third rows.
            Dim gelegt = frm.Dach.Dachzeichnung.ListePVModule
            Assert.Equal(18, gelegt.Count)
            Assert.DoesNotContain(gelegt, Function(m) m.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.X) < 3 AndAlso m.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.X) > 2 AndAlso
                                                      m.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.Y) < 3 AndAlso m.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.Y) > 2)
            Assert.Equal(18, frm.Dach.RoofElemente1.PVModule.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ModuleFillLaysTheHandCountOnAHippedRoof()
        Using frm As New FrmMain()
            frm.Show()
            DachEingeben(frm, "rbpWalmdach", "10000", "4000", "3000")
            ModulWaehlen(frm, "330 W")
            Menu(frm).menuItemModulAddQuer.PerformClick()
            ' Across (1.69 x 0.996 m), the hips at 45°: the lowest row from 1.69 m to 8.45 m, the
            ' two above it from 3.38 m to 6.76 m.
            Assert.Equal(8, frm.Dach.Dachzeichnung.ListePVModule.Count)
            Menu(frm).menuItemModulAddLaengs.PerformClick()
            ' Upright (0.996 x 1.69 m) one row fits under the ridge, from 1.992 m to 7.968 m.
            Assert.Equal(6, frm.Dach.Dachzeichnung.ListePVModule.Count)
            Assert.All(frm.Dach.Dachzeichnung.ListePVModule, Sub(m) Assert.True(m.Hochkant))
        End Using
    End Sub

    <Fact>
    Public Sub StepsWithoutTheirInputSayWhatIsMissing()
        Using frm As New FrmMain()
            frm.Show()
            Dim dach As Control = ScreensTests.ZeigeSeite(frm, "Generator- und Dachdaten")
            Waehle(dach, "rbpSatteldach")
            Eingeben(dach, "labA", "10000")
            Assert.NotNull(ScreensTests.OeffnetDialog(frm, Sub() Klicke(dach, "buDachAktuallisieren")))
            Assert.Empty(frm.Dach.Dachzeichnung.ListeRoofPoints)

            Dim stoerobjekte As Control = ScreensTests.ZeigeSeite(frm, "Störobjekte")
            Waehle(stoerobjekte, "picRundkamin")
            Eingeben(stoerobjekte, "labStartpointX", "1000", "labStartpointY", "1000", "labA", "500")
            Assert.NotNull(ScreensTests.OeffnetDialog(frm, Sub() Klicke(stoerobjekte, "buUebernehmen")))
            Assert.Empty(frm.Dach.Dachzeichnung.ListeDachobjekte)

            DachEingeben(frm, "rbpFlachdach", "10000", "5000")
            Dim eintraege = Menu(frm)
            Assert.NotNull(ScreensTests.OeffnetDialog(frm, Sub() eintraege.menuItemModulAddLaengs.PerformClick()))
            Assert.Empty(frm.Dach.Dachzeichnung.ListePVModule)
        End Using
    End Sub

End Class
