Imports Galnelio.Dachzeichnung
Imports Quicktip = Galnelio.UserControls.Quicktip

''' <summary>
''' The obstacles on the roof: chimney, round chimney, roof window and dormers, each from its
''' lower left corner and its sizes; "Übernehmen" puts it on the program's one roof drawing.
''' </summary>
Partial Public Class UserStoerobjekt

    ''' <summary>The program's one roof drawing, on which "Übernehmen" puts the obstacle.</summary>
    Public Property Dach As UserRoofComplete

    ''' <summary>The kind of each choice and the descriptions of the sizes it needs.</summary>
    Private ReadOnly m_Arten As New Dictionary(Of Galnelio.Controls.RadioButton.RadioButtonPicture, Tuple(Of enumDisturbObjektType, String()))

    ''' <summary>
    ''' The order of these calls fixes the left-to-right order of the choices, because each Art call
    ''' places its button after those already registered.
    ''' </summary>
    Public Sub New()
        picKamin = Art("picKamin", "Kamin", enumDisturbObjektType.KaminEckig, {"A Breite", "B Tiefe", "C Höhe über Dach"})
        picRundkamin = Art("picRundkamin", "Rundkamin", enumDisturbObjektType.KaminRund, {"A Durchmesser", "B Höhe über Dach"})
        picDachfenster = Art("picDachfenster", "Dachfenster", enumDisturbObjektType.Fenster, {"A Breite", "B Höhe"})
        picGiebelgaube = Art("picGiebelgaube", "Giebelgaube", enumDisturbObjektType.GaubeDreieck, {"A Breite", "B Höhe", "C Giebelspitze"})
        picSchleppgaube = Art("picSchleppgaube", "Schleppgaube", enumDisturbObjektType.GaubeRechteck, {"A Breite", "B Höhe"})
        ' The start point rows at 60 and 90 sit below the row of kind choices at 10.
        labStartpointX = Galnelio.UserGeneratorDaten.Feld(Of Galnelio.Controls.TextboxDescValueUnitConverterLanguage)("labStartpointX", "Startpunkt X", "mm", 60)
        labStartpointY = Galnelio.UserGeneratorDaten.Feld(Of Galnelio.Controls.TextboxDescValueUnitConverterLanguage)("labStartpointY", "Startpunkt Y", "mm", 90)
        ' labA to labC serve every kind. zeigeMasse relabels them and hides those a kind does not
        ' need.
        labA = Galnelio.UserGeneratorDaten.Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labA", "A", "mm", 130)
        labB = Galnelio.UserGeneratorDaten.Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labB", "B", "mm", 160)
        labC = Galnelio.UserGeneratorDaten.Feld(Of Quicktip.TextBoxDescValueUnitLanguage)("labC", "C", "mm", 190)
        buUebernehmen = New Galnelio.Controls.ButtonNavLanguage() With {.Name = "buUebernehmen", .TextKey = "buUebernehmen", .Text = "Übernehmen", .Location = New Point(10, 230), .Size = New Size(150, 28)}
        Controls.AddRange({labStartpointX, labStartpointY, labA, labB, labC, buUebernehmen})
        Size = New Size(600, 270)
        ' Sets the size fields for the current choice before the page is shown. If no choice is
        ' checked, all three are hidden.
        zeigeMasse(Nothing, EventArgs.Empty)
    End Sub

    Private Function Art(ByVal p_Name As String, ByVal p_Text As String, ByVal p_Art As enumDisturbObjektType, ByVal p_Masse As String()) As Galnelio.Controls.RadioButton.RadioButtonPicture
        ' X comes from the count before this one is added, so the fifth choice lands at 10 + 4·115
        ' = 470.
        Dim wahl As New Galnelio.Controls.RadioButton.RadioButtonPicture() With {.Name = p_Name, .Text = p_Text, .Location = New Point(10 + m_Arten.Count * 115, 10), .Size = New Size(110, 30)}
        ' Keyed by the control itself, so the checked button leads straight to its kind and its
        ' size texts.
        m_Arten.Add(wahl, Tuple.Create(p_Art, p_Masse))
        ' CheckedChanged fires for the button losing the check as well as the one gaining it, and
        ' zeigeMasse reads the current state each time, so the order of those events does not
        ' matter.
        AddHandler wahl.CheckedChanged, AddressOf zeigeMasse
        Controls.Add(wahl)
        Return wahl
    End Function

    ''' <summary>The size fields that the chosen kind needs.</summary>
    Private Sub zeigeMasse(ByVal sender As Object, ByVal e As EventArgs)
        ' With nothing checked, FirstOrDefault yields a default pair whose Value is Nothing, hence
        ' the test below.
        Dim gewaehlt = m_Arten.FirstOrDefault(Function(a) a.Key.Checked).Value
        Dim texte As String() = If(gewaehlt Is Nothing, {}, gewaehlt.Item2)
        Dim felder As Quicktip.TextBoxDescValueUnitLanguage() = {labA, labB, labC}
        For i As Integer = 0 To felder.Length - 1
            ' A round chimney has two texts, so labA and labB are shown and labC is hidden.
            felder(i).Visible = i < texte.Length
            If i < texte.Length Then felder(i).TextDesc = texte(i)
        Next
    End Sub

    ''' <summary>
    ''' Puts an obstacle of the chosen kind on the roof drawing: its outline from the start point
    ''' (lower left corner) with the entered sizes; says what is missing instead.
    ''' </summary>
    Private Sub buUebernehmen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buUebernehmen.Click
        Dim fehlt As New List(Of String)
        ' Every missing item is collected first, so the message names them all at once rather than
        ' only the first.
        If Dach.Dachzeichnung.ListeRoofPoints.Count = 0 Then fehlt.Add("Dach (Generator- und Dachdaten)")
        Dim gewaehlt = m_Arten.FirstOrDefault(Function(a) a.Key.Checked).Value
        If gewaehlt Is Nothing Then fehlt.Add("Art des Störobjekts")
        ' Entries are in mm and are divided by 1000 into metres, so 2500 becomes 2.5.
        Dim x As Single = CSng(Galnelio.UserGeneratorDaten.Wert(labStartpointX, fehlt) / 1000)
        Dim y As Single = CSng(Galnelio.UserGeneratorDaten.Wert(labStartpointY, fehlt) / 1000)
        ' Only the fields shown for the chosen kind are read, so mass holds exactly as many sizes
        ' as that kind lists.
        Dim mass As Single() = {labA, labB, labC}.Where(Function(f) f.Visible).Select(Function(f) CSng(Galnelio.UserGeneratorDaten.Wert(f, fehlt) / 1000)).ToArray()
        ' Returns before anything is built, so the roof drawing changes only when every input is
        ' present.
        If fehlt.Count > 0 Then
            MessageBox.Show(FindForm(), "Es fehlt: " & String.Join(", ", fehlt), "Übernehmen")
            Return
        End If

        Dim ecken As New List(Of PointF)
        Select Case gewaehlt.Item1
            Case enumDisturbObjektType.KaminRund
                ' A circle of diameter A, approximated by 24 points 15° apart and centred at (x +
                ' r, y + r), so its bounding box starts at the start point. A = 0.6 puts the
                ' centre at (x + 0.3, y + 0.3).
                Dim r As Single = mass(0) / 2
                For i As Integer = 0 To 23
                    ecken.Add(New PointF(CSng(x + r + r * Math.Cos(i * Math.PI / 12)), CSng(y + r + r * Math.Sin(i * Math.PI / 12))))
                Next
            Case enumDisturbObjektType.GaubeDreieck
                ' The gable dormer is an A by B rectangle with a peak at half the width, C above
                ' the top edge. A 2, B 1.5 and C 0.8 from (0, 0) put the peak at (1, 2.3).
                ecken.AddRange({New PointF(x, y), New PointF(x + mass(0), y), New PointF(x + mass(0), y + mass(1)), New PointF(x + mass(0) / 2, y + mass(1) + mass(2)), New PointF(x, y + mass(1))})
            Case Else
                ' Chimney, roof window and shed dormer are plain A by B rectangles starting at the
                ' start point.
                ecken.AddRange({New PointF(x, y), New PointF(x + mass(0), y), New PointF(x + mass(0), y + mass(1)), New PointF(x, y + mass(1))})
        End Select
        ' Repeats the first corner to close the outline.
        ecken.Add(ecken(0))
        ' A chimney stands above the roof and casts a shadow: its last size is its height.
        Dim hoehe As Decimal? = If({enumDisturbObjektType.KaminEckig, enumDisturbObjektType.KaminRund}.Contains(gewaehlt.Item1), CDec(mass.Last()), CType(Nothing, Decimal?))
        ' The drawing is taken, extended and assigned back, so Dach's property setter runs after
        ' the change.
        Dim zeichnung As Data.Dachzeichnung = Dach.Dachzeichnung
        ' The ID is the count before adding, so the first obstacle gets 0 and the second 1. The
        ' name is the checked choice's text, for example "Rundkamin".
        zeichnung.ListeDachobjekte.Add(New Data.Dachobjekt() With {.ID = zeichnung.ListeDachobjekte.Count, .Name = m_Arten.First(Function(a) a.Key.Checked).Key.Text, .Art = gewaehlt.Item1, .Hoehe_m = hoehe, .ListeEckpunkteVonLinksUnten_m = ecken})
        Dach.Dachzeichnung = zeichnung
    End Sub

End Class
