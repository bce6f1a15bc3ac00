Imports Galnelio.Dachzeichnung
Imports Galnelio.Gestellsystem.FunktionsModule
Imports Galnelio.Gestellsystem.GSysDatas

Namespace GUI.PVGenerator

    ''' <summary>
    ''' "Statik berechnen" lays the chosen mounting system on the roof's modules by the calculation
    ''' that its BerechnungsModus names, and the drawing shows its rails, fastening points, each
    ''' module's ballast and the modules with too long a cantilever; "Gestellsystemansicht" and
    ''' "Modulansicht" show or hide the rack and the modules.
    ''' </summary>
    Partial Public Class UserDachZeichnung

        ''' <summary>The modules of the drawing that GalnelioGestellsystem found with too long a cantilever.</summary>
        Public ReadOnly Property ModuleMitZuLangemKragarm As New List(Of Controls.PVModul)

        Private Sub verbindeStatik()
            For Each ansicht As ToolStripMenuItem In {MenuDachzeichnung.menuItemGestellsystemAnsicht, MenuDachzeichnung.menuItemModulAnsicht}
                ansicht.CheckOnClick = True
                ansicht.Checked = True
                AddHandler ansicht.CheckedChanged, Sub() zeigeAnsicht()
            Next
            AddHandler MenuDachzeichnung.menuItemStatikBerechnen.Click, Sub()
                                                                            Dim haupt As FrmMain = TryCast(FindForm(), FrmMain)
                                                                            Dim seite As Control = haupt?.GewaehltesGestellsystem
                                                                            ' A page that builds no system (no IUserGestellsystemTyp) has one that no calculation lays.
                                                                            Dim system As WelroNo.Dachzeichnung.BaseGestellsystem = If(TryCast(seite, Galnelio.IUserGestellsystemTyp)?.erstelleGestellsystemVonGUI(True), If(seite Is Nothing, Nothing, New WelroNo.Dachzeichnung.BaseGestellsystem()))
                                                                            Dim fehlt As String = berechneStatik(system, haupt?.Standort)
                                                                            If fehlt IsNot Nothing Then MessageBox.Show(Me, fehlt, MenuDachzeichnung.menuItemStatikBerechnen.Text)
                                                                        End Sub
        End Sub

        ''' <summary>
        ''' Lays p_Gestellsystem on the modules of the roof at the location p_Standort: with GalnelioGestellsystem
        ''' on the roof's rafters, or with the system's module field of the program. The rack of an earlier
        ''' calculation goes first. Returns what is missing where the calculation lacks an input,
        ''' else Nothing.
        ''' </summary>
        Public Function berechneStatik(ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_Standort As Galnelio.Standort.Standort) As String
            Dim daten As Data.Dachzeichnung = Dach.Dachzeichnung
            daten.ListeSchienen.Clear()
            daten.ListeRafterPoints.Clear()
            Dach.Dachzeichnung = daten
            ModuleMitZuLangemKragarm.Clear()
            If p_Gestellsystem Is Nothing Then Return "Kein Gestellsystem gewählt: die Seite eines Gestellsystems öffnen und dort das System wählen."
            If daten.ListePVModule.Count = 0 Then Return "Auf dem Dach liegen keine Module."
            Dim fehlt As String = "Für dieses Gestellsystem berechnet das Programm keine Statik."
            Select Case p_Gestellsystem.BerechnungsModus
                Case WelroNo.Gestellsystem.BerechnungsModus.GalnelioGestellsystemDll
                    fehlt = berechneMitGestellsystem(p_Gestellsystem)
                Case WelroNo.Gestellsystem.BerechnungsModus.StatischesModulfeld
                    fehlt = berechneMitModulfeld(p_Gestellsystem, p_Standort)
            End Select
            zeigeAnsicht()
            Return fehlt
        End Function

        ''' <summary>
        ''' GalnelioGestellsystem: rails over the modules, extended to the rafters, their fastening points and the
        ''' modules whose cantilever is too long, all in the roof's data (mm in GalnelioGestellsystem, m in the data).
        ''' </summary>
        Private Function berechneMitGestellsystem(ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem) As String
            Dim daten As Data.Dachzeichnung = Dach.Dachzeichnung
            If p_Gestellsystem.GestellsystemTyp Is Nothing Then Return "Auf der Seite des Gestellsystems ist kein Systemtyp gewählt."
            Dim sparren As List(Of Data.Dachkonstruktion) = daten.ListeDachkonstruktionen.Where(Function(d) d.Art = ArtDerRegions.Sparren).ToList()
            If sparren.Count < 2 Then Return "Das Dach hat keine Sparren: ihren Abstand unter ""Generator- und Dachdaten"" eingeben."
            If sparren.Any(Function(s) Math.Min(Umriss_mm(s).Width, Umriss_mm(s).Height) <= 0) Then Return "Die Sparren des Daches haben keine Breite: die Breite der Dachkonstruktion unter ""Generator- und Dachdaten"" eingeben."
            Dim gsys As New Galnelio.Gestellsystem.GSysData
            gsys.GewaehltesGestellsystem.GestellsystemTyp = p_Gestellsystem.GestellsystemTyp
            For Each balken As Data.Dachkonstruktion In sparren
                gsys.Dachdaten.ListeDachkonstruktion.Add(New DachKonstruktionGSys(inMillimeter(balken)))
            Next
            For Each modul As Data.PVModul In daten.ListePVModule
                gsys.ListeAllerPVmodule.Add(New PVmodulGSys With {.ID = CStr(gsys.ListeAllerPVmodule.Count), .ListeEckpunkteModul_mm = inMillimeter(modul)})
            Next
            ' The gaps between the modules and between their rows are those of the drawing.
            Dim umrisse As List(Of RectangleF) = daten.ListePVModule.Select(AddressOf Umriss_mm).ToList()
            gsys.GewaehltesGestellsystem.Klemmabstand_mm = kleinsterAbstand_mm(umrisse, Function(r) r.Left, Function(r) r.Right, Function(r) r.Top)
            gsys.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm = kleinsterAbstand_mm(umrisse, Function(r) r.Top, Function(r) r.Bottom, Function(r) r.Left)
            ' No control gives the largest distance between two fastening points; GalnelioGestellsystem takes it as the
            ' distance across two rafters (ZweiDachsparrenAbstand in bestimmeBefestigungsPunkte), so
            ' it is twice the rafter spacing of the roof's data.
            Dim vertikal As Boolean = Umriss_mm(sparren(0)).Width < Umriss_mm(sparren(0)).Height
            Dim mitten As List(Of Decimal) = gsys.Dachdaten.ListeDachkonstruktion.Select(Function(d) If(vertikal, d.ListeEckpunkte_mm.Min(Function(p) p.X) + d.ListeEckpunkte_mm.Max(Function(p) p.X), d.ListeEckpunkte_mm.Min(Function(p) p.Y) + d.ListeEckpunkte_mm.Max(Function(p) p.Y)) / 2).OrderBy(Function(x) x).ToList()
            Dim sparrenabstand_mm As Decimal = Enumerable.Range(1, mitten.Count - 1).Min(Function(i) mitten(i) - mitten(i - 1))
            gsys.Befestigungsmittel.MaxAbstand_horizontal_mm = 2 * sparrenabstand_mm
            gsys.Befestigungsmittel.MaxAbstand_vertikal_mm = 2 * sparrenabstand_mm

            SchienenFunktionen.SchienenHinzufuegen(gsys)
            If gsys.ListeSchienen.Count > 0 Then SchienenFunktionen.SchienenAutomatischVerlaengern(gsys)
            BefestigungsMittelFunktionen.bestimmeBefestigungsPunkte(gsys)
            ModulfeldFunktionen.bestimmeFehlerhafteModule(gsys)

            For Each schiene As GesamtSchieneGSys In gsys.ListeSchienen
                schiene.fuelleSchnittstelle()
                daten.ListeSchienen.Add(schiene)
            Next
            daten.ListeRafterPoints.AddRange(gsys.ListeBefestigungsMittel)
            Dach.Dachzeichnung = daten
            For Each modul As PVmodulGSys In gsys.ListeModuleFehlerhafterKragarm
                ModuleMitZuLangemKragarm.Add(Dach.RoofElemente1.PVModule(CInt(modul.ID)))
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The system's module field of the program on the drawing's modules: its rails, supports and base
        ''' rails join the drawing, and the modules carry their ballast against the wind of the
        ''' location's wind zone (the one zone that the module fields read) at the building's height.
        ''' </summary>
        Private Function berechneMitModulfeld(ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_Standort As Galnelio.Standort.Standort) As String
            If p_Gestellsystem.ErzeugeModulfeld Is Nothing Then Return "Auf der Seite des Gestellsystems sind das System und seine Einstellungen nicht vollständig gewählt."
            If p_Standort?.Windlastzone Is Nothing Then Return "Die Windlastzone fehlt: sie auf der Seite ""Standort"" wählen."
            If Dach.Hoehe <= 0 Then Return "Die Gebäudehöhe fehlt: sie unter ""Generator- und Dachdaten"" eingeben."
            p_Gestellsystem.Windlastzone = p_Standort.Windlastzone.Value
            Dim leinwand As RoofElemente = Dach.RoofElemente1
            ' The module's size is that of the drawing's modules.
            Dim modul As Controls.PVModul = leinwand.PVModule(0)
            p_Gestellsystem.PVModulLaenge_m = CDec(modul.Bottom_cm - modul.Top_cm) / 100
            p_Gestellsystem.PVModulQuerAusrichtung_m = CDec(modul.Right_cm - modul.Left_cm) / 100
            ' No control gives the width of a rail: it is the width that GalnelioGestellsystem gives a rail
            ' without one (GesamtSchieneGSys.BreiteDerSchiene_mm).
            p_Gestellsystem.SchienenbreiteEindimensional_m = New GesamtSchieneGSys().BreiteDerSchiene_mm / 1000
            p_Gestellsystem.SchienenbreiteZweindimensional_m = p_Gestellsystem.SchienenbreiteEindimensional_m
            Dim feld As WelroNo.Gestellsystem.StatischesModulfeld = p_Gestellsystem.ErzeugeModulfeld(leinwand)
            feld.setzeGestellsystem()
            For Each schiene As Controls.Rail In feld.GrundSchienen.Concat(feld.Schienen).Concat(feld.Stuetzen)
                leinwand.Schienen.Add(schiene)
                leinwand.Controls.Add(schiene)
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The rack (rails and fastening points) over the roof's beams and under the modules, and the
        ''' modules, each as its menu entry shows or hides them.
        ''' </summary>
        Private Sub zeigeAnsicht()
            Dim leinwand As RoofElemente = Dach.RoofElemente1
            For Each element As Control In leinwand.Schienen.Cast(Of Control).Concat(leinwand.RafterPoints)
                element.Visible = MenuDachzeichnung.menuItemGestellsystemAnsicht.Checked
                element.BringToFront()
            Next
            For Each modul As Controls.PVModul In leinwand.PVModule
                modul.Visible = MenuDachzeichnung.menuItemModulAnsicht.Checked
                modul.BringToFront()
                RemoveHandler modul.Paint, AddressOf zeichneStatik
                AddHandler modul.Paint, AddressOf zeichneStatik
                modul.Invalidate()
            Next
        End Sub

        ''' <summary>A module's ballast, and a red frame where its cantilever is too long.</summary>
        Private Sub zeichneStatik(ByVal sender As Object, ByVal e As PaintEventArgs)
            Dim modul As Controls.PVModul = CType(sender, Controls.PVModul)
            If ModuleMitZuLangemKragarm.Contains(modul) Then
                Using rahmen As New Pen(Color.Red, 3)
                    e.Graphics.DrawRectangle(rahmen, 1, 1, modul.Width - 3, modul.Height - 3)
                End Using
            End If
            If modul.Ballastierung IsNot Nothing Then
                TextRenderer.DrawText(e.Graphics, String.Format("{0:0.0} kg", modul.Ballastierung.Gewicht_kg), Font, modul.ClientRectangle, Color.White, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            End If
        End Sub

        ''' <summary>The bounding box of an item of the roof's data [mm].</summary>
        Private Shared Function Umriss_mm(ByVal p_Item As Data.Item) As RectangleF
            Dim links As Single = p_Item.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.X) * 1000
            Dim unten As Single = p_Item.ListeEckpunkteVonLinksUnten_m.Min(Function(p) p.Y) * 1000
            Return RectangleF.FromLTRB(links, unten, p_Item.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.X) * 1000, p_Item.ListeEckpunkteVonLinksUnten_m.Max(Function(p) p.Y) * 1000)
        End Function

        ''' <summary>
        ''' The corners of an item of the roof's data in mm, each once, as GalnelioGestellsystem takes them (an outline
        ''' that closes on its first corner names it twice).
        ''' </summary>
        Private Shared Function inMillimeter(ByVal p_Item As Data.Item) As List(Of PunktGSys)
            Return p_Item.ListeEckpunkteVonLinksUnten_m.Distinct().Select(Function(p) New PunktGSys(CDec(p.X) * 1000, CDec(p.Y) * 1000)).ToList()
        End Function

        ''' <summary>
        ''' The smallest gap between neighbouring rectangles along one axis (p_Anfang to p_Ende of the
        ''' next one), among those whose p_Reihe is equal; 0 where no two lie side by side [mm].
        ''' </summary>
        Private Shared Function kleinsterAbstand_mm(ByVal p_Module As List(Of RectangleF), ByVal p_Anfang As Func(Of RectangleF, Single), ByVal p_Ende As Func(Of RectangleF, Single), ByVal p_Reihe As Func(Of RectangleF, Single)) As Decimal
            Dim abstaende As IEnumerable(Of Single) = From a In p_Module From b In p_Module Where Math.Abs(p_Reihe(a) - p_Reihe(b)) < 1 AndAlso p_Anfang(b) >= p_Ende(a) - 1 Select Math.Max(0, p_Anfang(b) - p_Ende(a))
            Return If(abstaende.Any(), CDec(Math.Round(abstaende.Min())), 0D)
        End Function

    End Class

End Namespace
