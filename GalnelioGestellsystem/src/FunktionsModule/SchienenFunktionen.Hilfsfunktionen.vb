Imports Galnelio.Gestellsystem.GSysDatas

Namespace FunktionsModule
Partial Public Module SchienenFunktionen

#Region "Hilfsfunktionen"

    ''' <summary>
    ''' Fehlerkorrektur der Schienenkoordinaten: der Startpunkt ist immer der Punkt mit der kleineren
    ''' Koordinate (links bzw. unten), der Endpunkt der mit der größeren.
    ''' </summary>
    Public Sub korrigiereSchienenKoordinaten(ByVal p_Schiene As SchienenteilGSys)
        If p_Schiene.Startpunkt.X > p_Schiene.Endpunkt.X OrElse
           (p_Schiene.Startpunkt.X = p_Schiene.Endpunkt.X AndAlso p_Schiene.Startpunkt.Y > p_Schiene.Endpunkt.Y) Then
            Dim myPunkt As PunktGSys = p_Schiene.Startpunkt
            p_Schiene.Startpunkt = p_Schiene.Endpunkt
            p_Schiene.Endpunkt = myPunkt
        End If
    End Sub

    ''' <summary>
    ''' Fehlerkorrektur der Koordinaten aller Schienen, wie für ein einzelnes Schienenteil.
    ''' </summary>
    Public Sub korrigiereSchienenKoordinaten(ByRef r_GSysData As GSysData)
        For Each schiene As GesamtSchieneGSys In r_GSysData.ListeSchienen
            Dim myTeil As New SchienenteilGSys(schiene.ID, schiene.Startpunkt_mm, schiene.Endpunkt_mm, 0, 0, schiene.ArtDerSchiene)
            korrigiereSchienenKoordinaten(myTeil)
            schiene.Startpunkt_mm = myTeil.Startpunkt
            schiene.Endpunkt_mm = myTeil.Endpunkt
            schiene.fuelleSchnittstelle()
        Next
    End Sub

    ''' <summary>
    ''' True, wenn die Dachkonstruktion ein Sparrendach ist: die Sparren laufen senkrecht.
    ''' </summary>
    Public Function getDachkonstruktion_Sparrendach(ByVal p_Dachkonstruktion As DachKonstruktionGSys) As Boolean
        Return p_Dachkonstruktion.IstVertikal
    End Function

    ''' <summary>
    ''' Art einer neuen Schiene im Feld: in den einlagigen Systemen eine Grundschiene; im zweilagigen
    ''' Klemmsystem trägt die Schiene quer zur Modulausrichtung die Module (Querschiene); im
    ''' Einlegesystem sind die waagerechten Schienen Querschienen.
    ''' </summary>
    Public Function getSchienenTyp(ByVal p_GSysData As GSysData, ByVal p_Feld As Modulfeld, ByVal p_SchieneVertikal As Boolean) As enumArtDerSchiene
        Select Case p_GSysData.GewaehltesGestellsystem.GestellsystemTyp
            Case Typ.ArtGSys.EINLAGIG_KLEMMSYSTEM, Typ.ArtGSys.EINLEGESYSTEM_EINLAGIG
                Return enumArtDerSchiene.Grundschiene
            Case Typ.ArtGSys.ZWEILAGIG_KLEMMSYSTEM
                If p_SchieneVertikal = p_Feld.IstHochkant Then Return enumArtDerSchiene.Grundschiene
                Return enumArtDerSchiene.Querschiene
            Case Typ.ArtGSys.EINLEGESYSTEM
                If p_SchieneVertikal Then Return enumArtDerSchiene.Grundschiene
                Return enumArtDerSchiene.Querschiene
        End Select
        Return enumArtDerSchiene.Unbekannt
    End Function

    ''' <summary>
    ''' Anzahl der Befestigungsmittel einer neuen Schiene, bis sie bestimmt werden: eine Grundschiene
    ''' ist an beiden Enden befestigt, jede andere Schiene an einer Stelle.
    ''' </summary>
    Public Function getAnzahlBfm(ByVal p_GSysData As GSysData, ByVal p_Feld As Modulfeld, ByVal p_SchieneVertikal As Boolean) As Decimal
        If getSchienenTyp(p_GSysData, p_Feld, p_SchieneVertikal) = enumArtDerSchiene.Grundschiene Then Return 2
        Return 1
    End Function

    ''' <summary>
    ''' Verbindet Schienen gleicher Art und Richtung zu einer: Schienen auf einer Linie, die sich
    ''' überlappen oder höchstens p_Toleranz_mm auseinander liegen, und parallele Schienen, die
    ''' höchstens den Modulreihenabstand (plus Toleranz) auseinander liegen: sie werden eine Schiene
    ''' in der Mitte zwischen den zwei Modulreihen. Die verbundene Schiene wird nicht länger als
    ''' p_MaxSchienenlaenge_mm (bis zur Dehnungsfuge). p_ArtDerSchiene = Unbekannt verbindet jede Art.
    ''' </summary>
    Public Function EinlegeSchienenVerbinden(ByVal p_ListeSchienen As List(Of GesamtSchieneGSys),
                                             ByVal p_MaxSchienenlaenge_mm As Decimal,
                                             ByVal p_Toleranz_mm As Decimal,
                                             ByVal p_AbstandZwischenModulreihen_mm As Decimal,
                                             ByVal p_ArtDerSchiene As enumArtDerSchiene) As List(Of GesamtSchieneGSys)
        Dim ergebnis As New List(Of GesamtSchieneGSys)(p_ListeSchienen)
        ' kleinste und größte Lage (quer zur Schiene) der Schienen, aus denen eine Schiene verbunden ist
        Dim lagen As New List(Of Decimal())
        For Each schiene As GesamtSchieneGSys In ergebnis
            Dim lage As Decimal = If(schiene.Startpunkt_mm.Y = schiene.Endpunkt_mm.Y, schiene.Startpunkt_mm.Y, schiene.Startpunkt_mm.X)
            lagen.Add(New Decimal() {lage, lage})
        Next

        Dim verbunden As Boolean = True
        Do While verbunden
            verbunden = False
            For i As Integer = 0 To ergebnis.Count - 1
                For j As Integer = i + 1 To ergebnis.Count - 1
                    Dim neueSchiene As GesamtSchieneGSys = verbindeSchienen(ergebnis(i), ergebnis(j), lagen(i), lagen(j), p_MaxSchienenlaenge_mm, p_Toleranz_mm, p_AbstandZwischenModulreihen_mm, p_ArtDerSchiene)
                    If neueSchiene IsNot Nothing Then
                        lagen(i) = New Decimal() {Math.Min(lagen(i)(0), lagen(j)(0)), Math.Max(lagen(i)(1), lagen(j)(1))}
                        ergebnis(i) = neueSchiene
                        ergebnis.RemoveAt(j)
                        lagen.RemoveAt(j)
                        verbunden = True
                        Exit For
                    End If
                Next
                If verbunden Then Exit For
            Next
        Loop

        Return ergebnis
    End Function

    ''' <summary>
    ''' Die Verbindung zweier Schienen, oder Nothing, wenn sie sich nicht verbinden lassen. Die
    ''' verbundene Schiene liegt in der Mitte zwischen der kleinsten und der größten Lage.
    ''' </summary>
    Private Function verbindeSchienen(ByVal p_SchieneA As GesamtSchieneGSys, ByVal p_SchieneB As GesamtSchieneGSys,
                                      ByVal p_LagenA As Decimal(), ByVal p_LagenB As Decimal(),
                                      ByVal p_MaxSchienenlaenge_mm As Decimal, ByVal p_Toleranz_mm As Decimal,
                                      ByVal p_AbstandZwischenModulreihen_mm As Decimal, ByVal p_ArtDerSchiene As enumArtDerSchiene) As GesamtSchieneGSys
        If p_SchieneA.ArtDerSchiene <> p_SchieneB.ArtDerSchiene Then Return Nothing
        If p_ArtDerSchiene <> enumArtDerSchiene.Unbekannt AndAlso p_SchieneA.ArtDerSchiene <> p_ArtDerSchiene Then Return Nothing

        Dim horizontal As Boolean = p_SchieneA.Startpunkt_mm.Y = p_SchieneA.Endpunkt_mm.Y
        If horizontal <> (p_SchieneB.Startpunkt_mm.Y = p_SchieneB.Endpunkt_mm.Y) Then Return Nothing
        If Not horizontal AndAlso (p_SchieneA.Startpunkt_mm.X <> p_SchieneA.Endpunkt_mm.X OrElse p_SchieneB.Startpunkt_mm.X <> p_SchieneB.Endpunkt_mm.X) Then Return Nothing

        ' Anfang und Ende entlang der Schiene
        Dim vonA, bisA, vonB, bisB As Decimal
        If horizontal Then
            vonA = p_SchieneA.Startpunkt_mm.X : bisA = p_SchieneA.Endpunkt_mm.X
            vonB = p_SchieneB.Startpunkt_mm.X : bisB = p_SchieneB.Endpunkt_mm.X
        Else
            vonA = p_SchieneA.Startpunkt_mm.Y : bisA = p_SchieneA.Endpunkt_mm.Y
            vonB = p_SchieneB.Startpunkt_mm.Y : bisB = p_SchieneB.Endpunkt_mm.Y
        End If

        Dim lageMin As Decimal = Math.Min(p_LagenA(0), p_LagenB(0))
        Dim lageMax As Decimal = Math.Max(p_LagenA(1), p_LagenB(1))
        If lageMax - lageMin > p_AbstandZwischenModulreihen_mm + p_Toleranz_mm Then Return Nothing
        If vonB > bisA + p_Toleranz_mm OrElse vonA > bisB + p_Toleranz_mm Then Return Nothing

        Dim von As Decimal = Math.Min(vonA, vonB)
        Dim bis As Decimal = Math.Max(bisA, bisB)
        If bis - von > p_MaxSchienenlaenge_mm Then Return Nothing
        Dim lage As Decimal = (lageMin + lageMax) / 2

        Dim myTeil As SchienenteilGSys
        If horizontal Then
            myTeil = New SchienenteilGSys(p_SchieneA.ID, New PunktGSys(von, lage), New PunktGSys(bis, lage), p_SchieneA.Zugehoerigkeit_InProzent, p_SchieneA.AnzahlBefestigungsmittel, p_SchieneA.ArtDerSchiene)
        Else
            myTeil = New SchienenteilGSys(p_SchieneA.ID, New PunktGSys(lage, von), New PunktGSys(lage, bis), p_SchieneA.Zugehoerigkeit_InProzent, p_SchieneA.AnzahlBefestigungsmittel, p_SchieneA.ArtDerSchiene)
        End If
        Return New GesamtSchieneGSys(myTeil)
    End Function

#End Region

End Module
End Namespace
