' Builds the base rails (Grundschienen) for module fields and adds them to
' p_GSysData.ListeSchienen, which every routine here writes to. For each field the layout depends
' on two things: whether the field is Hochkant, and whether getDachkonstruktion_Sparrendach
' reports the first roof member as a Sparrendach. The result is either evenly spaced rails between
' two inset edge rails, or rails placed on the roof members the field crosses. Every rail passes
' through korrigiereSchienenKoordinaten before it is wrapped in GesamtSchieneGSys and appended.
' The lookup helpers pick a neighbouring roof member beside a coordinate, and
' fuegeGrundschieneHinzu appends one rail unless it overlaps an existing base rail.
Option Explicit On
Option Strict Off

Imports Galnelio.Geometrie
Imports Galnelio.Gestellsystem.GSysEinstellungen
Imports Galnelio.Gestellsystem.GSysDatas
Imports Galnelio.Gestellsystem.GSysHelper
Imports System.Drawing
Imports system.Math
Imports Galnelio.Typ

Namespace FunktionsModule

''' <summary>
''' Funktionen zur Erstellung der ListeSchienen.
''' </summary>
Partial Public Module SchienenFunktionen


#Region "Modultraeger"


    ''' <summary>
    ''' Fügt Grundschienen an die Modulträger hinzu.
    ''' </summary>
    Private Sub fuegeModultraegerSchienenHinzu(ByRef p_GSysData As GSysData, ByVal pFields As List(Of Modulfeld))

        Dim ID_schienen As Integer
        Dim nSchienen As Integer
        Dim liste As List(Of DachKonstruktionGSys)
        Dim offset As Decimal
        Dim sumHalbeSchiene As Decimal
        Dim schiene As SchienenteilGSys

        ' Rails are only ever appended, never replaced, so calling this twice for the same fields
        ' places each rail twice.
        For Each field In pFields

            ' In this mode a rail goes onto every roof member the field crosses, but only for the
            ' two combinations handled below. A rafter roof with a Hochkant field, or a purlin
            ' roof with an upright field, falls through to the regular placement further down.
            If p_GSysData.aufJedeDachkonstruktionBelegen = True Then

                ' Liste aller Dachkonstruktionen erstellen, die von diesem Rechteck geschnitten werden!
                liste = New List(Of DachKonstruktionGSys)
                For Each dk In p_GSysData.Dachdaten.ListeDachkonstruktion
                    If field.toRechteckGSys.crossedByLine(dk.toLine, False) = True Then
                        liste.Add(dk)
                    End If
                Next

                ' This ID is never increased, so every rail placed in this mode carries ID 1. The
                ' roof type is read from the first member of the full ListeDachkonstruktion, not
                ' from the crossed members in liste.
                ID_schienen = 1
                'Jetzt entscheiden, wo welche Schienen abgelegt werden müssen.
                'Als erstes sehen wir nach, ob wir uns hier im Sparrendach befinden.
                'Wir probieren das einfach mit den Elementen der Liste. Wenn die ersten beiden Elemente die gleiche Art der Dachkonstruktion sind (Xpos), dann sind alle es!
                If field.IstHochkant = False AndAlso getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) = True Then
                    'Wir haben ein Sparrendach, die Schienen gehen in X-Richtung:

                    For Each DK In liste
                        ' The rail spans the field's whole Y extent at the member's minimum X, so
                        ' it sits on the member's edge rather than its centre.
                        schiene = New SchienenteilGSys(ID_schienen, New PunktGSys(DK.getMinPoint.X, field.MinPoint_mm.Y), New PunktGSys(DK.getMinPoint.X, field.MaxPoint_mm.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                        korrigiereSchienenKoordinaten(schiene)
                        p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))
                    Next
                    ' Skips the regular placement below, so this field gets only the per-member
                    ' rails.
                    Continue For

                ElseIf field.IstHochkant = True AndAlso getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) = False Then
                    'Wir haben ein Pfettendach und ein Hochkant-Feld. Die Schienen gehen in Y-Richtung

                    For Each DK In liste
                        ' This is the same per-member placement turned by 90 degrees: the rail
                        ' spans the field's X extent at the member's minimum Y.
                        schiene = New SchienenteilGSys(ID_schienen, New PunktGSys(field.MinPoint_mm.X, DK.getMinPoint.Y), New PunktGSys(field.MaxPoint_mm.X, DK.getMinPoint.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                        korrigiereSchienenKoordinaten(schiene)
                        p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))
                    Next
                    Continue For
                End If
            End If

            ' The four cases below cover every combination of field orientation and roof type,
            ' each with its own rail layout.
            If field.IstHochkant = True Then

                ' Rafter roof with a Hochkant field: rails run in X direction. The two edge rails
                ' sit inset from the lower and upper field edge by the value
                ' field(field.IstHochkant) returns.
                If getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) = True Then

                    schiene = New SchienenteilGSys(1, New PunktGSys(field.MinPoint_mm.X, field.MinPoint_mm.Y + field(field.IstHochkant)), New PunktGSys(field.MaxPoint_mm.X, field.MinPoint_mm.Y + field(field.IstHochkant)), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    schiene = New SchienenteilGSys(2, New PunktGSys(field.MinPoint_mm.X, field.MaxPoint_mm.Y - field(field.IstHochkant)), New PunktGSys(field.MaxPoint_mm.X, field.MaxPoint_mm.Y - field(field.IstHochkant)), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    'Anzahl der Schienen berechnen
                    nSchienen = Convert.ToInt32(Math.Max(System.Math.Ceiling((field.Hoehe_mm - 2 * field(field.IstHochkant)) / p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm) + 1, 2D))
                    ' nSchienen is the total count including both edge rails and is never below 2,
                    ' and offset splits the inset span evenly. Example: Hoehe_mm 2000, inset 300
                    ' and limit 600 give a span of 1400, Ceiling(2.33) + 1 = 4 rails and an offset
                    ' of 466.67. A span of zero or less still yields 2, so no inner rails are
                    ' placed.
                    offset = (field.Hoehe_mm - 2 * field(field.IstHochkant)) / (nSchienen - 1)
                    ' Only the inner rails remain to be placed, since IDs 1 and 2 already hold the
                    ' edge rails.
                    nSchienen = nSchienen - 2

                    ' The running position starts at the lower edge rail and each pass moves it by
                    ' offset before placing. The example above therefore gets inner rails at
                    ' 766.67 and 1233.33 above MinPoint_mm.Y; the next step would land on the
                    ' upper edge rail at 1700.
                    sumHalbeSchiene = field.MinPoint_mm.Y + field(field.IstHochkant)

                    ' IDs 3 to nSchienen + 2 follow straight after the two edge rails.
                    For i As Integer = 3 To nSchienen + 2 'wird erst nach der ersten Schleife aufgerufen, weshalb ich mit 3 starte...
                        'sonst den i=1 aus den Augen verloren hätte.

                        sumHalbeSchiene = sumHalbeSchiene + offset
                        schiene = New SchienenteilGSys(i, New PunktGSys(field.MinPoint_mm.X, sumHalbeSchiene), New PunktGSys(field.MaxPoint_mm.X, sumHalbeSchiene), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)

                        korrigiereSchienenKoordinaten(schiene)
                        p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    Next

                Else 'sonst Pfettendach

                    ' Purlin roof with a Hochkant field: rails lie at the mid-Y of the crossed
                    ' roof members, in the order ListeDachkonstruktion holds them. At least one
                    ' member must cross the field, since Item(0) is read unconditionally.
                    Dim kompletteListe As New List(Of DachKonstruktionGSys)
                    For Each DK In p_GSysData.Dachdaten.ListeDachkonstruktion
                        If field.toRechteckGSys.crossedByLine(DK.toLine, False) = True Then
                            kompletteListe.Add(DK)
                        End If
                    Next

                    ' Rail 1 goes on the first crossed member and rail 2 on the last, so the
                    ' outermost members always carry a rail.
                    schiene = New SchienenteilGSys(1, New PunktGSys(field.MinPoint_mm.X, ((kompletteListe.Item(0).getMinPoint.Y + kompletteListe.Item(0).getMaxPoint.Y) / 2)), New PunktGSys(field.MaxPoint_mm.X, ((kompletteListe.Item(0).getMinPoint.Y + kompletteListe.Item(0).getMaxPoint.Y) / 2)), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    schiene = New SchienenteilGSys(2, New PunktGSys(field.MinPoint_mm.X, ((kompletteListe.Item(kompletteListe.Count - 1).getMinPoint.Y + kompletteListe.Item(kompletteListe.Count - 1).getMaxPoint.Y) / 2)), New PunktGSys(field.MaxPoint_mm.X, ((kompletteListe.Item(kompletteListe.Count - 1).getMinPoint.Y + kompletteListe.Item(kompletteListe.Count - 1).getMaxPoint.Y) / 2)), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    ' counter ends as the highest index whose getMaxPoint.Y lies within the
                    ' distance limit of member 0, but never below 1. Example: seven members with Y
                    ' maxima 0, 400, ..., 2400 and a limit of 900 step counter from 6 down to 2,
                    ' where the distance is 800. With a single member counter is 0 and the loop is
                    ' skipped.
                    Dim counter = kompletteListe.Count - 1
                    Dim abstand = Math.Abs(kompletteListe.Item(counter).getMaxPoint.Y - kompletteListe.Item(0).getMaxPoint.Y)

                    Do While counter > 1

                        ' The test is made before decrementing, so counter can stop at 1 without
                        ' its distance ever being checked.
                        If abstand <= p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm Then
                            Exit Do
                        Else
                            counter -= 1
                        End If
                        abstand = Math.Abs(kompletteListe.Item(counter).getMaxPoint.Y - kompletteListe.Item(0).getMaxPoint.Y)
                    Loop

                    ' The step is measured only from member 0 and then applied unchanged along the
                    ' rest of the list.
                    Dim sum As Integer = 0
                    ' Puts rails on every counter-th member, starting at index counter. The loop
                    ' ends through Exit For once the index reaches the last member; 10000 only caps
                    ' it. In the example above, rails go on indices 2 and 4, since index 6 already
                    ' holds rail 2.
                    For i As Integer = 3 To 10000
                        sum = sum + counter
                        ' Count - 1 is the member that already holds rail 2. With one or two
                        ' crossed members this exits on the first pass, so only the two outer
                        ' rails remain.
                        If sum >= kompletteListe.Count - 1 Then
                            Exit For
                        Else
                            ' i keeps counting from 3, so the IDs continue after the two outer
                            ' rails.
                            schiene = New SchienenteilGSys(i, New PunktGSys(field.MinPoint_mm.X, ((kompletteListe.Item(sum).getMinPoint.Y + kompletteListe.Item(sum).getMaxPoint.Y) / 2)), New PunktGSys(field.MaxPoint_mm.X, ((kompletteListe.Item(sum).getMinPoint.Y + kompletteListe.Item(sum).getMaxPoint.Y) / 2)), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                            korrigiereSchienenKoordinaten(schiene)
                            p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))
                        End If

                    Next

                End If

            Else 'Feld steht im Hochformat

                ' Rafter roof with an upright field: the same member-based placement as the purlin
                ' branch above, but the rails run in Y direction at each member's mid-X, and
                ' distances are measured on getMaxPoint.X.
                If getDachkonstruktion_Sparrendach(p_GSysData.Dachdaten.ListeDachkonstruktion(0)) = True Then

                    ' Diese Schienen liegen quer zu den Sparren!
                    Dim kompletteListeHochformat As New List(Of DachKonstruktionGSys)
                    For Each DK In p_GSysData.Dachdaten.ListeDachkonstruktion
                        If field.toRechteckGSys.crossedByLine(DK.toLine, False) = True Then
                            kompletteListeHochformat.Add(DK)
                        End If
                    Next

                    schiene = New SchienenteilGSys(1, New PunktGSys(((kompletteListeHochformat.Item(0).getMinPoint.X + kompletteListeHochformat.Item(0).getMaxPoint.X) / 2), field.MinPoint_mm.Y), New PunktGSys(((kompletteListeHochformat.Item(0).getMinPoint.X + kompletteListeHochformat.Item(0).getMaxPoint.X) / 2), field.MaxPoint_mm.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    schiene = New SchienenteilGSys(2, New PunktGSys(((kompletteListeHochformat.Item(kompletteListeHochformat.Count - 1).getMinPoint.X + kompletteListeHochformat.Item(kompletteListeHochformat.Count - 1).getMaxPoint.X) / 2), field.MinPoint_mm.Y), New PunktGSys(((kompletteListeHochformat.Item(kompletteListeHochformat.Count - 1).getMinPoint.X + kompletteListeHochformat.Item(kompletteListeHochformat.Count - 1).getMaxPoint.X) / 2), field.MaxPoint_mm.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    ' This chooses the step exactly as for the purlin case, using X maxima and the
                    ' same distance limit.
                    Dim counter = kompletteListeHochformat.Count - 1
                    Dim abstand = Math.Abs(kompletteListeHochformat.Item(counter).getMaxPoint.X - kompletteListeHochformat.Item(0).getMaxPoint.X)

                    Do While counter > 1

                        If abstand <= p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm Then
                            Exit Do
                        Else
                            counter -= 1
                        End If
                        abstand = Math.Abs(kompletteListeHochformat.Item(counter).getMaxPoint.X - kompletteListeHochformat.Item(0).getMaxPoint.X)
                    Loop

                    Dim sum As Integer = 0
                    For i As Integer = 3 To 10000
                        sum = sum + counter
                        ' Stops before the last crossed member, which already holds rail 2.
                        If sum >= kompletteListeHochformat.Count - 1 Then
                            Exit For
                        Else
                            schiene = New SchienenteilGSys(i, New PunktGSys(((kompletteListeHochformat.Item(sum).getMinPoint.X + kompletteListeHochformat.Item(sum).getMaxPoint.X) / 2), field.MinPoint_mm.Y), New PunktGSys(((kompletteListeHochformat.Item(sum).getMinPoint.X + kompletteListeHochformat.Item(sum).getMaxPoint.X) / 2), field.MaxPoint_mm.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                            korrigiereSchienenKoordinaten(schiene)
                            p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))
                        End If

                    Next

                Else 'Dachkonstruktion horizontal, Feld im Hochformat

                    ' Purlin roof with an upright field: the same even spacing as the rafter
                    ' Hochkant case, but along X using Breite_mm, with the edge rails inset from
                    ' the left and right edges.
                    schiene = New SchienenteilGSys(1, New PunktGSys(field.MinPoint_mm.X + field(field.IstHochkant), field.MinPoint_mm.Y), New PunktGSys(field.MinPoint_mm.X + field(field.IstHochkant), field.MaxPoint_mm.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    schiene = New SchienenteilGSys(2, New PunktGSys(field.MaxPoint_mm.X - field(field.IstHochkant), field.MinPoint_mm.Y), New PunktGSys(field.MaxPoint_mm.X - field(field.IstHochkant), field.MaxPoint_mm.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)
                    korrigiereSchienenKoordinaten(schiene)
                    p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    ' Example: Breite_mm 1000, inset 100 and limit 600 give a span of 800,
                    ' Ceiling(1.33) + 1 = 3 rails and an offset of 400, so one inner rail lands at
                    ' MinPoint_mm.X + 500.
                    nSchienen = Convert.ToInt32(Math.Max(System.Math.Ceiling((field.Breite_mm - 2 * field(field.IstHochkant)) / p_GSysData.GewaehltesGestellsystem.GestellsystemTyp.max_Abstand_zw_zwei_Dachnahen_Schienen_bei_Doppellagig_in_mm) + 1, 2D))
                    offset = (field.Breite_mm - 2 * field(field.IstHochkant)) / (nSchienen - 1)
                    nSchienen = nSchienen - 2 'Wegen der Indexierung, hier nochmal um 1 verringert.

                    sumHalbeSchiene = field.MinPoint_mm.X + field(field.IstHochkant)

                    For i As Integer = 3 To nSchienen + 2

                        sumHalbeSchiene = sumHalbeSchiene + offset
                        schiene = New SchienenteilGSys(i, New PunktGSys(sumHalbeSchiene, field.MinPoint_mm.Y), New PunktGSys(sumHalbeSchiene, field.MaxPoint_mm.Y), CDec(0), CDec(1), enumArtDerSchiene.Grundschiene)

                        korrigiereSchienenKoordinaten(schiene)
                        p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))

                    Next


                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Scans in list order for the first member whose getMaxPoint.X exceeds p_X_mm and returns the
    ''' member before it. With maxima 0, 600, 1200 and p_X_mm 700, index 2 is hit and index 1 is
    ''' returned. If the first member already exceeds p_X_mm, or none does, the last member is
    ''' returned. At least one member is needed, since the fallback indexes Count - 1.
    ''' </summary>
    Private Function findeDKlinksVonXPostion(ByVal p_listeDK As List(Of DachKonstruktionGSys), ByVal p_X_mm As Decimal) As DachKonstruktionGSys

        Dim ergebnis As DachKonstruktionGSys = Nothing

        For i As Integer = 0 To p_listeDK.Count - 1
            If p_listeDK(i).getMaxPoint.X > p_X_mm Then
                If i > 0 Then
                    ergebnis = p_listeDK(i - 1)
                Else
                    ergebnis = Nothing
                End If
                Exit For
            End If
        Next

        If ergebnis Is Nothing Then
            ergebnis = p_listeDK(p_listeDK.Count - 1)
        End If

        Return ergebnis

    End Function

    ''' <summary>
    ''' Mirrors the left lookup: scans backwards for the first member whose getMaxPoint.X is below
    ''' p_X_mm and returns the member after it. With maxima 0, 600, 1200 and p_X_mm 700, index 1 is
    ''' hit and index 2 is returned. If the hit is the last member, or none is below, member 0 is
    ''' returned.
    ''' </summary>
    Private Function findeDKRechtsVonXPosition(ByVal p_listeDK As List(Of DachKonstruktionGSys), ByVal p_X_mm As Decimal) As DachKonstruktionGSys

        Dim ergebnis As DachKonstruktionGSys = Nothing

        For i As Integer = p_listeDK.Count - 1 To 0 Step -1
            If p_listeDK(i).getMaxPoint.X < p_X_mm Then
                If i < p_listeDK.Count - 1 Then
                    ergebnis = p_listeDK(i + 1)
                Else
                    ergebnis = Nothing
                End If
                Exit For
            End If
        Next

        If ergebnis Is Nothing Then
            ergebnis = p_listeDK(0)
        End If

        Return ergebnis

    End Function

    ''' <summary>
    ''' Runs the left-lookup scan on Y with the test reversed: it returns the member before the
    ''' first one whose getMaxPoint.Y lies below p_Y_mm and otherwise falls back to the last member.
    ''' The result is the member above the position only when the list runs from high to low Y.
    ''' </summary>
    Private Function findeDKOberhalbVonYPostion(ByVal p_listeDK As List(Of DachKonstruktionGSys), ByVal p_Y_mm As Decimal) As DachKonstruktionGSys

        Dim ergebnis As DachKonstruktionGSys = Nothing

        For i As Integer = 0 To p_listeDK.Count - 1
            If p_listeDK(i).getMaxPoint.Y < p_Y_mm Then
                If i > 0 Then
                    ergebnis = p_listeDK(i - 1)
                Else
                    ergebnis = Nothing
                End If
                Exit For
            End If
        Next

        If ergebnis Is Nothing Then
            ergebnis = p_listeDK(p_listeDK.Count - 1)
        End If

        Return ergebnis

    End Function

    ''' <summary>
    ''' Scans from the end for the first member whose getMaxPoint.Y exceeds p_Y_mm and returns the
    ''' member after it. If that hit is the last member, or none exceeds p_Y_mm, member 0 is
    ''' returned.
    ''' </summary>
    Private Function findeDKUnterhalbVonYPosition(ByVal p_listeDK As List(Of DachKonstruktionGSys), ByVal p_Y_mm As Decimal) As DachKonstruktionGSys

        Dim ergebnis As DachKonstruktionGSys = Nothing

        For i As Integer = p_listeDK.Count - 1 To 0 Step -1
            If p_listeDK(i).getMaxPoint.Y > p_Y_mm Then
                If i < p_listeDK.Count - 1 Then
                    ergebnis = p_listeDK(i + 1)
                Else
                    ergebnis = Nothing
                End If
                Exit For
            End If
        Next

        If ergebnis Is Nothing Then
            ergebnis = p_listeDK(0)
        End If

        Return ergebnis

    End Function

    ''' <summary>
    ''' Appends one base rail between the two given points unless it overlaps an existing base rail.
    ''' Its ID is the last rail's ID plus one, so ListeSchienen must already hold at least one rail.
    ''' </summary>
    Private Sub fuegeGrundschieneHinzu(ByRef r_GSysData As GSysData, ByVal p_X1_mm As Decimal, ByVal p_Y1_mm As Decimal, ByVal p_X2_mm As Decimal, ByVal p_Y2_mm As Decimal)

        Dim hinzufuegen As Boolean
        Dim schiene As New SchienenteilGSys(r_GSysData.ListeSchienen(r_GSysData.ListeSchienen.Count - 1).ID + 1, New PunktGSys(p_X1_mm, p_Y1_mm), New PunktGSys(p_X2_mm, p_Y2_mm), CDec(0), CDec(2), enumArtDerSchiene.Grundschiene)
        ' The coordinates are corrected before the overlap test, so the test checks the same
        ' coordinates that would be added.
        korrigiereSchienenKoordinaten(schiene)

        hinzufuegen = True

        ' Only base rails block. The new rail is dropped when its Y span overlaps an existing
        ' rail's Y range and its X span overlaps that rail's X range. Those ranges run from
        ' Startpunkt_mm to Endpunkt_mm.
        For Each vorhandeneSchiene In r_GSysData.ListeSchienen
            If vorhandeneSchiene.ArtDerSchiene = enumArtDerSchiene.Grundschiene Then
                ' Both branches test the same two conditions in swapped order, so the slope test
                ' does not change the outcome. A new rail whose ends both lie beyond an existing
                ' one is also dropped.
                If Convert.ToDouble(Math.Abs(schiene.toLine.getSteigung)) < 0.1 AndAlso vorhandeneSchiene.istHorizontal Then
                    If Math.Min(schiene.Startpunkt.Y, schiene.Endpunkt.Y) <= vorhandeneSchiene.Endpunkt_mm.Y AndAlso Math.Max(schiene.Startpunkt.Y, schiene.Endpunkt.Y) >= vorhandeneSchiene.Startpunkt_mm.Y Then
                        If Math.Min(schiene.Startpunkt.X, schiene.Endpunkt.X) <= vorhandeneSchiene.Endpunkt_mm.X AndAlso Math.Max(schiene.Startpunkt.X, schiene.Endpunkt.X) >= vorhandeneSchiene.Startpunkt_mm.X Then
                            hinzufuegen = False
                        End If
                    End If
                Else
                    If Math.Min(schiene.Startpunkt.X, schiene.Endpunkt.X) <= vorhandeneSchiene.Endpunkt_mm.X AndAlso Math.Max(schiene.Startpunkt.X, schiene.Endpunkt.X) >= vorhandeneSchiene.Startpunkt_mm.X Then
                        If Math.Min(schiene.Startpunkt.Y, schiene.Endpunkt.Y) <= vorhandeneSchiene.Endpunkt_mm.Y AndAlso Math.Max(schiene.Startpunkt.Y, schiene.Endpunkt.Y) >= vorhandeneSchiene.Startpunkt_mm.Y Then
                            hinzufuegen = False
                        End If
                    End If
                End If
            End If
        Next

        ' One overlapping rail is enough to drop the new one, even though the loop still runs
        ' through the rest of the list.
        If hinzufuegen Then
            r_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(schiene))
        End If

    End Sub

#End Region

End Module
End Namespace
