Imports Galnelio.Typ
Imports Quicktip = Galnelio.UserControls.Quicktip

Namespace Galnelio

    ''' <summary>
    ''' The roof: its form, the sides that the form needs, tilt, orientation and height, and the
    ''' rafters and their width. "Dach aktualisieren" gives the program's one roof drawing its
    ''' outline and rafters.
    ''' </summary>
    Partial Public Class UserGeneratorDaten

        ''' <summary>The program's one roof drawing, which "Dach aktualisieren" gives its outline.</summary>
        Public Property Dach As Galnelio.Dachzeichnung.UserRoofComplete

        ''' <summary>The description of each side A to E for the outline of each roof face (Galnelio.Typ.Dachart).</summary>
        Private Shared ReadOnly Seiten As New Dictionary(Of Dachart, String()) From {
            {Dachart.Rechteck, {"A Breite", "B Höhe"}},
            {Dachart.Dreieck, {"A Grundseite", "B linke Seite", "C rechte Seite"}},
            {Dachart.Trapez, {"A Traufe", "B First", "C Höhe"}},
            {Dachart.Fuenfeck, {"A Grundseite", "B rechte Seite", "C Spitze von links", "D Höhe der Spitze", "E linke Seite"}}}

        Public Sub New()
            labDachFormAuswahl = New Galnelio.Controls.LabelLanguage() With {.Name = "labDachFormAuswahl", .Text = "Dachform", .Location = New Point(10, 10), .AutoSize = True}
            Controls.Add(labDachFormAuswahl)
            Dim formen As New List(Of Galnelio.Controls.RadioButton.RadioButtonPicture)
            For Each form As String In {"Satteldach", "Pultdach", "Flachdach", "Walmdach", "Krueppelwalmdach", "Dreieckdach", "Schleppdach"}
                formen.Add(New Galnelio.Controls.RadioButton.RadioButtonPicture() With {.Name = "rbp" & form, .Text = form.Replace("ue", "ü"), .Location = New Point(10 + formen.Count * 115, 30), .Size = New Size(110, 30)})
                AddHandler formen.Last.CheckedChanged, AddressOf zeigeSeiten
            Next
            rbpSatteldach = formen(0) : rbpPultdach = formen(1) : rbpFlachdach = formen(2) : rbpWalmdach = formen(3)
            rbpKrueppelwalmdach = formen(4) : rbpDreieckdach = formen(5) : rbpSchleppdach = formen(6)
            Controls.AddRange(formen.ToArray())

            labA = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labA", "A", "mm", 80)
            labB = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labB", "B", "mm", 110)
            labC = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labC", "C", "mm", 140)
            labD = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labD", "D", "mm", 170)
            labE = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labE", "E", "mm", 200)
            labDachNeigung = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labDachNeigung", "Dachneigung", "°", 240)
            labAusrichtung = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labAusrichtung", "Ausrichtung (Süden 180)", "°", 270)
            labDachHoehe = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labDachHoehe", "Gebäudehöhe", "mm", 300)
            labDachkonstruktion = Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labDachkonstruktion", "Breite Dachkonstruktion", "mm", 330)
            Controls.AddRange({labA, labB, labC, labD, labE, labDachNeigung, labAusrichtung, labDachHoehe, labDachkonstruktion})
            labErstSparren = Feld(Of Galnelio.Controls.TextboxDescValueUnitConverterLanguage)("labErstSparren", "Erster Sparren", "mm", 0)
            labSparrenAbstand = Feld(Of Galnelio.Controls.TextboxDescValueUnitConverterLanguage)("labSparrenAbstand", "Sparrenabstand", "mm", 30)
            pSparren = New Galnelio.Controls.Panel() With {.Name = "pSparren", .Location = New Point(0, 370), .Size = New Size(400, 60)}
            pSparren.Controls.AddRange({labErstSparren, labSparrenAbstand})
            buDachAktuallisieren = New Galnelio.Controls.ButtonLanguage() With {.Name = "buDachAktuallisieren", .TextKey = "buDachAktuallisieren", .Text = "Dach aktualisieren", .Location = New Point(10, 440), .Size = New Size(150, 28)}
            Controls.AddRange({pSparren, buDachAktuallisieren})
            Size = New Size(820, 480)
            zeigeSeiten(Nothing, EventArgs.Empty)
        End Sub

        ''' <summary>A field p_Name in one row at p_Top: its description p_Text and its unit p_Einheit.</summary>
        Friend Shared Function Feld(Of T As {Galnelio.Controls.TextBoxDescValueUnitLanguage, New})(ByVal p_Name As String, ByVal p_Text As String, ByVal p_Einheit As String, ByVal p_Top As Integer) As T
            Return New T() With {.Name = p_Name, .TextDesc = p_Text, .TextUnit = p_Einheit, .WidthDesc = 150, .Location = New Point(10, p_Top), .Size = New Size(330, 25)}
        End Function

        ''' <summary>The outline of the chosen roof form's face: the gable, mono-pitch, flat and catslide roofs are rectangles, the hipped roof a trapezium, the half-hipped roof a pentagon; Nothing where no form is chosen.</summary>
        Private Function gewaehlteDachart() As Dachart?
            If rbpWalmdach.Checked Then Return Dachart.Trapez
            If rbpKrueppelwalmdach.Checked Then Return Dachart.Fuenfeck
            If rbpDreieckdach.Checked Then Return Dachart.Dreieck
            If rbpSatteldach.Checked OrElse rbpPultdach.Checked OrElse rbpFlachdach.Checked OrElse rbpSchleppdach.Checked Then Return Dachart.Rechteck
            Return Nothing
        End Function

        ''' <summary>The side fields that the chosen form needs, with what each side is.</summary>
        Private Sub zeigeSeiten(ByVal sender As Object, ByVal e As EventArgs)
            Dim art As Dachart? = gewaehlteDachart()
            Dim texte As String() = If(art.HasValue, Seiten(art.Value), {})
            Dim felder As Quicktip.TextBoxDescValueUnitLanguage() = {labA, labB, labC, labD, labE}
            For i As Integer = 0 To felder.Length - 1
                felder(i).Visible = i < texte.Length
                If i < texte.Length Then felder(i).TextDesc = texte(i)
            Next
        End Sub

        ''' <summary>The value of p_Feld; where it holds no number, its description goes to p_Fehlt.</summary>
        Friend Shared Function Wert(ByVal p_Feld As Galnelio.Controls.TextboxDescValueUnit, ByVal p_Fehlt As List(Of String)) As Decimal
            Dim ergebnis As Decimal
            If Not Decimal.TryParse(p_Feld.TextValue, ergebnis) Then p_Fehlt.Add(p_Feld.TextDesc)
            Return ergebnis
        End Function

        ''' <summary>
        ''' Gives the roof drawing the outline of the entered sides and a rafter as wide as the roof
        ''' construction from the first one every spacing across the roof, each within it; the modules
        ''' of the old roof go with what was computed on it (rack and shadows), the obstacles stay.
        ''' Says what is missing instead.
        ''' </summary>
        Private Sub buDachAktuallisieren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buDachAktuallisieren.Click
            Dim fehlt As New List(Of String)
            Dim art As Dachart? = gewaehlteDachart()
            If Not art.HasValue Then fehlt.Add(labDachFormAuswahl.Text)
            Dim seite As Decimal() = {labA, labB, labC, labD, labE}.Where(Function(f) f.Visible).Select(Function(f) Wert(f, fehlt)).Concat({0D, 0D, 0D, 0D, 0D}).ToArray()
            Dim erster As Decimal = Wert(labErstSparren, fehlt)
            Dim abstand As Decimal = Wert(labSparrenAbstand, fehlt)
            If abstand <= 0 AndAlso Not fehlt.Contains(labSparrenAbstand.TextDesc) Then fehlt.Add(labSparrenAbstand.TextDesc)
            If fehlt.Count > 0 Then
                MessageBox.Show(FindForm(), "Es fehlt: " & String.Join(", ", fehlt), "Dach aktualisieren")
                Return
            End If

            Dim zeichnung As Galnelio.Dachzeichnung.Data.Dachzeichnung = Dach.Dachzeichnung
            Dim breite_mm As Decimal
            If Decimal.TryParse(labDachkonstruktion.TextValue, breite_mm) Then zeichnung.BreiteDachkonstruktion_cm = breite_mm / 10
            zeichnung.erzeugeDachEckpunkte(art.Value, seite(0), seite(1), seite(2), seite(3), seite(4))
            zeichnung.ListePVModule.Clear() : zeichnung.ListeSchienen.Clear() : zeichnung.ListeRafterPoints.Clear() : zeichnung.ListeShadows.Clear()
            Dim umriss As List(Of PointF) = zeichnung.ListeRoofPoints.Select(Function(p) p.getLinkeUntereEckeBezogenAufUntenLinks_m).ToList()
            Dim breite_m As Single = CSng(zeichnung.BreiteDachkonstruktion_cm / 100)
            Dim oben_m As Single = umriss.Max(Function(p) p.Y)
            zeichnung.ListeDachkonstruktionen = New List(Of Galnelio.Dachzeichnung.Data.Dachkonstruktion)
            For x As Decimal = erster To CDec(umriss.Max(Function(p) p.X)) * 1000 - zeichnung.BreiteDachkonstruktion_cm * 10 Step abstand
                Dim x_m As Single = CSng(x / 1000)
                zeichnung.ListeDachkonstruktionen.Add(New Galnelio.Dachzeichnung.Data.Dachkonstruktion() With {
                    .ID = zeichnung.ListeDachkonstruktionen.Count, .Art = Galnelio.Dachzeichnung.ArtDerRegions.Sparren,
                    .ListeEckpunkteVonLinksUnten_m = New List(Of PointF) From {New PointF(x_m, 0), New PointF(x_m + breite_m, 0), New PointF(x_m + breite_m, oben_m), New PointF(x_m, oben_m), New PointF(x_m, 0)}})
            Next
            Dim hoehe As Decimal
            If Decimal.TryParse(labDachHoehe.TextValue, hoehe) Then Dach.Hoehe = hoehe
            Dim winkel As Decimal
            If Decimal.TryParse(labDachNeigung.TextValue, winkel) Then Dach.Neigung_grad = winkel
            If Decimal.TryParse(labAusrichtung.TextValue, winkel) Then Dach.Ausrichtung_grad = winkel
            Dach.Dachzeichnung = zeichnung
        End Sub

    End Class

End Namespace
