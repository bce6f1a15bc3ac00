Imports System.Drawing
Imports System.Windows.Forms
Imports Galnelio.Dachzeichnung
Imports Galnelio.Gestellsystem
Imports Galnelio.Gestellsystem.FunktionsModule
Imports Galnelio.Gestellsystem.GSysDatas
Imports Xunit

Public Class StatikTests

    ''' <summary>The outline of a rectangle p_X, p_Y (lower left) p_B wide and p_H high [m], closed on its first corner as the roof page draws it.</summary>
    Private Shared Function Ecken(ByVal p_X As Single, ByVal p_Y As Single, ByVal p_B As Single, ByVal p_H As Single) As List(Of PointF)
        Return New List(Of PointF) From {New PointF(p_X, p_Y), New PointF(p_X, p_Y + p_H), New PointF(p_X + p_B, p_Y + p_H), New PointF(p_X + p_B, p_Y), New PointF(p_X, p_Y)}
    End Function

    ''' <summary>Shows the roof drawing and presses "Statik berechnen"; gives the text of a message it shows, else Nothing.</summary>
    Private Shared Function StatikBerechnen(ByVal p_Main As FrmMain) As String
        Dim rahmen As Control = ScreensTests.ZeigeSeite(p_Main, "Dachzeichnung")
        Dim menu = rahmen.Controls.OfType(Of GUI.PVGenerator.UserMenuDachzeichnung)().Single()
        Return ScreensTests.OeffnetDialog(p_Main, AddressOf menu.menuItemStatikBerechnen.PerformClick,
                                          Function(frm) String.Join(" ", frm.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(frm))).Concat(frm.Controls.Cast(Of Control).Select(Function(c) c.Text))))
    End Function

    ''' <summary>A roof entered on the pages, 6 x 4 m with rafters every 800 mm, filled with upright 400 W modules.</summary>
    Private Shared Sub ModuleAufsDach(ByVal p_Main As FrmMain)
        DachzeichnungTests.DachEingeben(p_Main, "rbpPultdach", "6000", "4000")
        DachzeichnungTests.ModulWaehlen(p_Main, "400 W")
        ScreensTests.ZeigeSeite(p_Main, "Dachzeichnung").Controls.OfType(Of GUI.PVGenerator.UserMenuDachzeichnung)().Single().menuItemModulAddLaengs.PerformClick()
    End Sub

    Private Shared Function Renvotro(ByVal p_Main As FrmMain, ByVal p_Windlastzone As Integer?) As Global.Renvotro.GUI.UserGestellsystem
        DirectCast(ScreensTests.ZeigeSeite(p_Main, "Standort"), UserStandort).comboWindlastzoneSmall.Value = p_Windlastzone
        Dim seite = DirectCast(ScreensTests.ZeigeSeite(p_Main, "Gestellsystem Renvotro"), Global.Renvotro.GUI.UserGestellsystem)
        seite.comboGestellsystemTyp.SelectedIndex = 0
        seite.comboTraegerProfilArt.SelectedIndex = 0
        seite.comboAustaenderungsWinkel_Grad.SelectedItem = 10
        Return seite
    End Function

    ''' <summary>
    ''' A roof entered on the pages (6 x 4 m, a building 2 m high) filled with upright 400 W modules
    ''' (1.134 x 1.722 m), in wind zone 1, with Triton Süd at 10°: the ground rails along the columns,
    ''' the securing rails along the rows and each module's ballast (1.5 / 0.9 x lift coefficient x
    ''' 0.5 kN/m² x 100 x 1.953 m²) are those of the module field called itself on the same modules.
    ''' </summary>
    <Fact>
    Public Sub StatikDesModulfelds_LegtSchienenUndBallastAufDieZeichnung()
        Using frm As New FrmMain()
            frm.Show()
            Renvotro(frm, 1)
            DachzeichnungTests.Eingeben(ScreensTests.ZeigeSeite(frm, "Generator- und Dachdaten"), "labDachHoehe", "2000")
            ModuleAufsDach(frm)

            Assert.Null(StatikBerechnen(frm))

            Dim leinwand As RoofElemente = frm.Dach.RoofElemente1
            Dim direkt As RoofElemente = New UserRoofComplete With {.Hoehe = 2000}.RoofElemente1
            For Each modul As Controls.PVModul In leinwand.PVModule
                direkt.PVModule.Add(New Controls.PVModul(modul.PositionInCM, 1, direkt, modul.Groesse_cm))
            Next
            Dim feld As New Global.Renvotro.Modulfeld.TritonSuedAufstaenderung(direkt, New WelroNo.Dachzeichnung.BaseGestellsystem With {.SchienenbreiteEindimensional_m = 0.05D, .PVModulLaenge_m = 1.722D, .PVModulQuerAusrichtung_m = 1.134D, .Windlastzone = 1})
            feld.setzeGestellsystem()
            Assert.Equal(10, leinwand.PVModule.Count)
            Assert.Equal(feld.Schienen.Select(Function(s) s.ArtDerSchiene), leinwand.Schienen.Select(Function(s) s.ArtDerSchiene))
            Assert.Equal(direkt.PVModule.Select(Function(m) m.Ballastierung.Gewicht_kg), leinwand.PVModule.Select(Function(m) m.Ballastierung.Gewicht_kg))
            Assert.Equal(50.4, leinwand.PVModule.Max(Function(m) m.Ballastierung.Gewicht_kg))
            Assert.All(leinwand.Schienen, Sub(s) Assert.Same(leinwand, s.Parent))
        End Using
    End Sub

    ''' <summary>
    ''' One-layer clamps of GalnelioGestellsystem on a row of three upright modules over rafters every 800 mm, and
    ''' two modules 2.1 m high further right: the rails and fastening points that GalnelioGestellsystem gives when
    ''' called itself with the gaps of the drawing and twice the rafter spacing between fastening
    ''' points, on the drawing; the tall modules, over whose upper rail (that of the row's field)
    ''' 740 mm reach, are marked for their cantilever (at most 400 mm). The roof and its rafters
    ''' 80 mm wide are entered on the roof page; the modules are laid in the roof's data, as the
    ''' module fill lays no second field. A new fill of the roof ("Module quer") takes the rack
    ''' away. A mounting-system page opened after it that builds no system (MiveTro) lays none, and
    ''' says so.
    ''' </summary>
    <Fact>
    Public Sub StatikMitGalnelioGestellsystem_LegtSchienenUndHakenAufDieZeichnung()
        Using frm As New FrmMain()
            frm.Show()
            Dim calnovia = DirectCast(ScreensTests.ZeigeSeite(frm, "Gestellsystem Calnovia"), UserGestellsystemCalnovia)
            calnovia.comboGestellsystemTyp.SelectedItem = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM
            DachzeichnungTests.Eingeben(ScreensTests.ZeigeSeite(frm, "Generator- und Dachdaten"), "labDachkonstruktion", "80")
            DachzeichnungTests.DachEingeben(frm, "rbpPultdach", "12000", "8000")
            Dim zeichnung As Data.Dachzeichnung = frm.Dach.Dachzeichnung
            For Each modul As RectangleF In {New RectangleF(2, 1.5F, 1, 1.7F), New RectangleF(3.02F, 1.5F, 1, 1.7F), New RectangleF(4.04F, 1.5F, 1, 1.7F), New RectangleF(8, 1.5F, 1, 2.1F), New RectangleF(9.02F, 1.5F, 1, 2.1F)}
                zeichnung.ListePVModule.Add(New Data.PVModul With {.ListeEckpunkteVonLinksUnten_m = Ecken(modul.X, modul.Y, modul.Width, modul.Height)})
            Next
            frm.Dach.Dachzeichnung = zeichnung

            Assert.Null(StatikBerechnen(frm))

            Dim direkt As New GSysData
            direkt.GewaehltesGestellsystem.GestellsystemTyp = Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM
            direkt.GewaehltesGestellsystem.Klemmabstand_mm = 20
            direkt.Befestigungsmittel.MaxAbstand_horizontal_mm = 1600
            direkt.Befestigungsmittel.MaxAbstand_vertikal_mm = 1600
            For x As Decimal = 400 To 11600 Step 800
                direkt.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(New List(Of PunktGSys) From {New PunktGSys(x, 0), New PunktGSys(x + 80, 0), New PunktGSys(x + 80, 8000), New PunktGSys(x, 8000)}))
            Next
            For Each ecke As PunktGSys In {New PunktGSys(2000, 1700), New PunktGSys(3020, 1700), New PunktGSys(4040, 1700), New PunktGSys(8000, 2100), New PunktGSys(9020, 2100)}
                direkt.ListeAllerPVmodule.Add(New PVmodulGSys With {.ListeEckpunkteModul_mm = New List(Of PunktGSys) From {New PunktGSys(ecke.X, 1500), New PunktGSys(ecke.X, 1500 + ecke.Y), New PunktGSys(ecke.X + 1000, 1500 + ecke.Y), New PunktGSys(ecke.X + 1000, 1500)}})
            Next
            SchienenFunktionen.SchienenHinzufuegen(direkt)
            SchienenFunktionen.SchienenAutomatischVerlaengern(direkt)
            BefestigungsMittelFunktionen.bestimmeBefestigungsPunkte(direkt)

            Dim daten As Data.Dachzeichnung = frm.Dach.Dachzeichnung
            Dim beschreibe = Function(p_Items As IEnumerable(Of Data.Item)) String.Join(" ", p_Items.Select(Function(i) String.Join(",", i.ListeEckpunkteVonLinksUnten_m.Select(Function(p) p.ToString()))))
            direkt.ListeSchienen.ForEach(Sub(s) s.fuelleSchnittstelle())
            Assert.Equal(2, daten.ListeSchienen.Count)
            Assert.Equal(beschreibe(direkt.ListeSchienen), beschreibe(daten.ListeSchienen))
            Assert.Equal(beschreibe(direkt.ListeBefestigungsMittel), beschreibe(daten.ListeRafterPoints))
            Assert.Equal(daten.ListeRafterPoints.Count, frm.Dach.RoofElemente1.RafterPoints.Count)
            Dim pvModule As List(Of Controls.PVModul) = frm.Dach.RoofElemente1.PVModule
            Assert.Equal({pvModule(3), pvModule(4)}, DirectCast(ScreensTests.ZeigeSeite(frm, "Dachzeichnung").Controls(0), GUI.PVGenerator.UserDachZeichnung).ModuleMitZuLangemKragarm)

            DachzeichnungTests.ModulWaehlen(frm, "400 W")
            ScreensTests.ZeigeSeite(frm, "Dachzeichnung").Controls.OfType(Of GUI.PVGenerator.UserMenuDachzeichnung)().Single().menuItemModulAddQuer.PerformClick()
            Assert.Empty(frm.Dach.Dachzeichnung.ListeSchienen)
            Assert.Empty(frm.Dach.Dachzeichnung.ListeRafterPoints)

            ScreensTests.ZeigeSeite(frm, "Gestellsystem MiveTro")
            Assert.Contains("keine Statik", StatikBerechnen(frm))
            Assert.Empty(frm.Dach.Dachzeichnung.ListeSchienen)
        End Using
    End Sub

    ''' <summary>
    ''' A system without its input does nothing and says what is missing: the ballast system without
    ''' the location's wind zone, GalnelioGestellsystem without a system type or on rafters without a width.
    ''' </summary>
    <Fact>
    Public Sub StatikOhneEingabe_SagtWasFehlt()
        Using frm As New FrmMain()
            frm.Show()
            Renvotro(frm, Nothing)
            ModuleAufsDach(frm)
            Assert.Contains("Windlastzone", StatikBerechnen(frm))
            Assert.Empty(frm.Dach.RoofElemente1.Schienen)
            Assert.Null(frm.Dach.RoofElemente1.PVModule(0).Ballastierung)

            Dim calnovia = DirectCast(ScreensTests.ZeigeSeite(frm, "Gestellsystem Calnovia"), UserGestellsystemCalnovia)
            Assert.Contains("Systemtyp", StatikBerechnen(frm))
            calnovia.comboGestellsystemTyp.SelectedIndex = 0
            ' no width of the roof construction entered on the roof page
            ScreensTests.ZeigeSeite(frm, "Gestellsystem Calnovia")
            Assert.Contains("Breite", StatikBerechnen(frm))
            Assert.Empty(frm.Dach.Dachzeichnung.ListeSchienen)
        End Using
    End Sub

End Class
