' Builds the rail layout and the ballast for a mounted module field: ground rails run in Y along
' the left and right edges of each module column, module-securing rails run in X along the bottom
' edge of each module row, and each PV module gets a ballast weight and assignment. Both rail
' builders first collect segments per coordinate in a sorted dictionary, then merge them with
' Strecke.bildeStrecken and turn each merged segment into a selected Rail appended to the passed
' list. Coordinates are gathered in millimetres and divided by ten for the Rail, while the
' metre-based rail width is multiplied by one hundred, so position and size share one unit.
Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports WelroNo.Gestellsystem.Renvotro

Namespace Renvotro.Modulfeld
    Partial Public Class TritonSuedAufstaenderung
        Inherits WelroNo.Gestellsystem.StatischesModulfeld

        ''' <summary>
        ''' Collects, per rail X position, the vertical extents of every module touching that edge,
        ''' so stacked modules in a column yield segments that bildeStrecken can later join into one
        ''' continuous ground rail.
        ''' </summary>
        Public Sub setzeBodenschienen(ByRef Schienen As List(Of Rail), ByVal ModulSpaltenVonLinks As SortedDictionary(Of Double, List(Of ModulSpalte)), ByVal SchienenbreiteEindimensional_m As Single, ByVal HorizontalAbstand_m As Single, ByVal RoofElemente As Galnelio.Dachzeichnung.RoofElemente, ByVal skalierungsFaktor As Single)
            Dim Bodenschienenstrecken As New SortedDictionary(Of Double, List(Of Strecke))
            ' Half of rail width plus horizontal spacing, converted from metres to millimetres,
            ' e.g. (0.04 + 0.01) * 500 = 25 mm, shifting each module edge to the rail position.
            Dim SchienenstreckenVorhelfer As Single = (SchienenbreiteEindimensional_m + HorizontalAbstand_m) * 500.0F
            Dim X_Links_mm As Double
            Dim X_Rechts_mm As Double
            For Each Modulspalte As List(Of ModulSpalte) In ModulSpaltenVonLinks.Values
                X_Links_mm = Modulspalte.Item(0).X_Links_mm - SchienenstreckenVorhelfer
                X_Rechts_mm = Modulspalte.Item(0).X_Rechts_mm - SchienenstreckenVorhelfer
                For Each Modulelement As ModulSpalte In Modulspalte
                    ' The left edge is snapped to an existing key within 2 mm, so columns whose
                    ' edges differ by rounding share one rail line instead of producing two nearly
                    ' coincident rails; the right edge is not snapped and only reuses a key on an
                    ' exact match.
                    X_Links_mm = findeKeyLinks(Bodenschienenstrecken.Keys.ToList, Modulelement.X_Links_mm - SchienenstreckenVorhelfer, 2)
                    X_Rechts_mm = Modulelement.X_Rechts_mm - SchienenstreckenVorhelfer
                    ' A key is created on first use so both edges of the module can append their
                    ' segment.
                    If Not Bodenschienenstrecken.ContainsKey(X_Links_mm) Then Bodenschienenstrecken.Add(X_Links_mm, New List(Of Strecke))
                    If Not Bodenschienenstrecken.ContainsKey(X_Rechts_mm) Then Bodenschienenstrecken.Add(X_Rechts_mm, New List(Of Strecke))
                    Bodenschienenstrecken(X_Links_mm).Add(New Strecke(Modulelement.Y_Oben_mm, Modulelement.Y_Unten_mm))
                    Bodenschienenstrecken(X_Rechts_mm).Add(New Strecke(Modulelement.Y_Oben_mm, Modulelement.Y_Unten_mm))
                Next
            Next
            For Each KV As KeyValuePair(Of Double, List(Of Strecke)) In Bodenschienenstrecken
                ' Overlapping or touching segments at this X are merged, so the number of rails
                ' depends on gaps between modules, not on how many modules there are.
                Dim l_Strecken As List(Of Strecke) = Strecke.bildeStrecken(KV.Value)
                For Each Strecke As Strecke In l_Strecken
                    ' Millimetres divided by ten; the key is the X of the rail and the segment
                    ' start its Y.
                    Dim Position As New PointF(KV.Key / 10, Strecke.Start / 10)
                    ' Width from metres times 100 and length from millimetres divided by 10, both
                    ' matching the position unit.
                    Dim size As New SizeF(SchienenbreiteEindimensional_m * 100, Strecke.Laenge / 10)
                    Dim Schiene As New Rail(Position, skalierungsFaktor, RoofElemente, size, New List(Of Integer), enumArtDerSchiene.Bodenschiene)
                    Schiene.Selected = True

                    Schienen.Add(Schiene)
                Next
            Next
        End Sub
        ''' <summary>
        ''' Linear scan over the keys in the order given; the first key within p_tol of p_ref wins,
        ''' otherwise p_ref itself is returned, so a new key is created. Example: keys {100, 500},
        ''' p_ref 501.5, tolerance 2 returns 500.
        ''' </summary>
        Private Function findeKeyLinks(ByVal p_Keys As List(Of Double), ByVal p_ref As Double, ByVal p_tol As Double) As Double
            Dim ret As Double = Double.MinValue
            For Each key In p_Keys
                If Math.Abs(key - p_ref) <= p_tol Then
                    ret = key
                    Exit For
                End If
            Next
            ' Double.MinValue marks that no key matched.
            If ret = Double.MinValue Then ret = p_ref
            Return ret
        End Function
        Private Sub setzeModulSicherung()
            ' Supplies the field's own rails, rows, rail width, ground overhang, roof elements and
            ' scale to the public overload.
            setzeModulSicherung(Schienen, ModulReihenVonOben, CSng(Gestellsystem.SchienenbreiteEindimensional_m), erzeugeMillimeter(Grundgestell.BodenUeberstand), Me.RoofElemente, Me.Skalierungsfaktor)
        End Sub
        ''' <summary>
        ''' Gathers, per row bottom Y, the horizontal extent of every module in that row, then
        ''' merges them into securing rails running in X.
        ''' </summary>
        Public Sub setzeModulSicherung(ByRef Schienen As List(Of Rail), ByVal ModulReihenVonOben As SortedDictionary(Of Double, List(Of ModulReihe)), ByVal SchienenbreiteEindimensional_m As Single, ByVal HorizontalAbstand_m As Single, ByVal RoofElemente As RoofElemente, ByVal skalierungsFaktor As Single)
            Dim Modulsicherungsstrecken As New SortedDictionary(Of Double, List(Of Strecke))
            Dim SchienenstreckenVorhelfer As Single = (SchienenbreiteEindimensional_m + HorizontalAbstand_m) * 500.0F
            Dim Y_Unten_mm As Double
            For Each Modulreihe As List(Of ModulReihe) In ModulReihenVonOben.Values
                ' The whole row is keyed by the bottom edge of its first module, so all modules of
                ' one row end on the same rail line even if their own bottom edges differ.
                Y_Unten_mm = Modulreihe.Item(0).Y_Unten_mm
                For Each modulelement As ModulReihe In Modulreihe
                    If Not Modulsicherungsstrecken.ContainsKey(Y_Unten_mm) Then Modulsicherungsstrecken.Add(Y_Unten_mm, New List(Of Strecke))
                    ' Each module extent is widened by 35 mm on both sides, e.g. a module from 0
                    ' to 1000 gives -35 to 1035 (1070 mm), so neighbours closer than 70 mm merge
                    ' into one rail.
                    Modulsicherungsstrecken(Y_Unten_mm).Add(New Strecke(modulelement.X_Links_mm - 35, modulelement.X_Rechts_mm + 35))
                Next
            Next
            For Each KV As KeyValuePair(Of Double, List(Of Strecke)) In Modulsicherungsstrecken
                Dim l_Strecken As List(Of Strecke) = Strecke.bildeStrecken(KV.Value)
                For Each Strecke As Strecke In l_Strecken
                    ' Horizontal rail: segment start gives X, the row key gives Y, both in
                    ' millimetres divided by ten.
                    Dim Position As New PointF(Strecke.Start / 10, KV.Key / 10)
                    Dim Groesse As New SizeF(Strecke.Laenge / 10, SchienenbreiteEindimensional_m * 100)
                    Dim Schiene As New Rail(Position, skalierungsFaktor, RoofElemente, Groesse, New List(Of Integer), enumArtDerSchiene.Modulsicherung)
                    Schiene.Selected = True
                    Schienen.Add(Schiene)
                Next
            Next

        End Sub
        Private Sub BallastwerteAufModuleDesModulfeldesVerteilen()
            ' Groups modules by X into columns ordered left to right, with each column's modules
            ' sorted by Y, so the column index u and the in-column index o express the module's
            ' place in the field.
            Dim gruppenSpaltenVonLinks As Dictionary(Of Single, List(Of PVModul)) = PvModule.OrderBy(Function(Modul) Modul.Position.Y).GroupBy(Function(Modul) Modul.Position.X, Function(X, Gruppe) New With {.X = X, .Gruppe = Gruppe}).OrderBy(Function(Spalte) Spalte.X).ToDictionary(Function(Spalte) Spalte.X, Function(Spalte) Spalte.Gruppe.ToList)
            Dim maxModuleJeSpalte As Integer = 0
            For u = 0 To gruppenSpaltenVonLinks.Count - 1
                ' The largest column length is passed into the weight calculation for every
                ' module.
                maxModuleJeSpalte = Math.Max(maxModuleJeSpalte, gruppenSpaltenVonLinks.Values(u).Count)
            Next
            For u = 0 To gruppenSpaltenVonLinks.Count - 1
                Dim p_Modulspalte As List(Of PVModul) = gruppenSpaltenVonLinks.Values(u)
                For o = 0 To p_Modulspalte.Count - 1
                    Dim PVModul = p_Modulspalte(o)
                    Dim bm As New KeyMatrix
                    bm.Zone = ermittleZone(PVModul)

                    Select Case bm.Zone
                        Case Renvotro.Gestellsystem.Ballastberechnung.Zone.Nordecke
                            ' In the north corner only the first two columns count as the first
                            ' and second north rows; later columns are treated as inner rows.
                            If u = 0 OrElse u = 1 Then
                                bm.Reihe = Renvotro.Gestellsystem.Ballastberechnung.Reihe.ErsteUndZweiteNordreihe
                                ' Modules among the first four or the last four of their column
                                ' count as edge modules; with 10 modules, o 0 to 3 and 6 to 9
                                ' qualify and only 4 and 5 are inner, while with 8 or fewer every
                                ' module qualifies.
                                If (o >= 0 AndAlso o <= 3) OrElse (o >= p_Modulspalte.Count - 4 AndAlso o <= p_Modulspalte.Count - 1) Then
                                    bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.ErstesBisViertesModul
                                Else
                                    bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.InnereModule
                                End If
                            Else
                                bm.Reihe = Renvotro.Gestellsystem.Ballastberechnung.Reihe.Innerereihe
                                bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.InnereModule
                            End If
                        Case Renvotro.Gestellsystem.Ballastberechnung.Zone.Randzone
                            bm.Reihe = Renvotro.Gestellsystem.Ballastberechnung.Reihe.Innerereihe
                            ' Same first-four or last-four rule as the north corner, but the row
                            ' is always the inner row.
                            If (o >= 0 AndAlso o <= 3) OrElse (o >= p_Modulspalte.Count - 4 AndAlso o <= p_Modulspalte.Count - 1) Then
                                bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.ErstesBisViertesModul
                            Else
                                bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.InnereModule
                            End If
                        Case Renvotro.Gestellsystem.Ballastberechnung.Zone.Zwischenzone
                            bm.Reihe = Renvotro.Gestellsystem.Ballastberechnung.Reihe.Innerereihe
                            bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.InnereModule
                        Case Renvotro.Gestellsystem.Ballastberechnung.Zone.Innerezone
                            bm.Reihe = Renvotro.Gestellsystem.Ballastberechnung.Reihe.Innerereihe
                            bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.InnereModule
                        ' An unmatched zone falls back to north corner, first and second north
                        ' row, first to fourth module.
                        Case Else
                            bm.Zone = Renvotro.Gestellsystem.Ballastberechnung.Zone.Nordecke
                            bm.Reihe = Renvotro.Gestellsystem.Ballastberechnung.Reihe.ErsteUndZweiteNordreihe
                            bm.Modul = Renvotro.Gestellsystem.Ballastberechnung.Modul.ErstesBisViertesModul
                    End Select

                    ' The weight depends on the total module count, the longest column, the tilt
                    ' angle and the three classes chosen above.
                    Dim Ballastgewicht As Double = berechneBallastgewicht(PvModule.Count, maxModuleJeSpalte, Grundgestell.Aufstellwinkel, bm.Zone, bm.Reihe, bm.Modul)
                    Dim Ballast As New Ballastierung
                    ' Rounded to one decimal place, e.g. 12.46 kg becomes 12.5 kg; the assignment
                    ' is looked up with the same zone, row and module key.
                    Ballast.Gewicht_kg = Math.Round(Ballastgewicht, 1)
                    Ballast.Zuordnung = BallastZuordnungen(bm)
                    PVModul.Ballastierung = Ballast
                Next
            Next
        End Sub
    End Class
End Namespace
