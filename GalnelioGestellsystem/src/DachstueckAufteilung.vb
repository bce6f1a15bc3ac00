' Splits each PV module that straddles the boundary of a roof element into two triangles and two
' rectangles, and appends them to that module's list of parts. dachstueckeAufteilen drives the
' work. For every module and roof element it finds the single corner lying outside the element and
' gets the edges of both shapes from holeLinien. It then collects two edge intersections and
' builds the pieces from those points and the module corners. The rectangles are reordered by
' sortPoints, which uses minInList and maxInList on the X+Y sums of the corners; pointSorter
' exposes that ordering. The module objects passed in are modified directly: missing corners and
' parts are added to their lists.
Imports Galnelio.Gestellsystem.GSysDatas

Public Module DachstueckAufteilung

    ''' <summary>
    ''' Get Lines of PV Module
    ''' </summary>
    ''' <param name="pvm">PV-Module</param>
    ''' <returns>List of all lines</returns>
    ''' <remarks></remarks>
    Private Function holeLinien(ByVal pvm As PVmodulGSys) As List(Of Line)
        ' Connects corners 0-1, 1-2, 2-3 and 3-0 in list order, so the edges follow the order of
        ' ListeEckpunkteModul_mm. The list needs at least four entries, which dachstueckeAufteilen
        ' ensures for modules given with two corners before calling here.
        Dim liste As List(Of Line)
        liste = New List(Of Line)
        liste.Add(New Line(pvm.ListeEckpunkteModul_mm(0), pvm.ListeEckpunkteModul_mm(1)))
        liste.Add(New Line(pvm.ListeEckpunkteModul_mm(1), pvm.ListeEckpunkteModul_mm(2)))
        liste.Add(New Line(pvm.ListeEckpunkteModul_mm(2), pvm.ListeEckpunkteModul_mm(3)))
        liste.Add(New Line(pvm.ListeEckpunkteModul_mm(3), pvm.ListeEckpunkteModul_mm(0)))
        Return liste
    End Function

    ''' <summary>
    ''' Return Line of Rectangle object
    ''' </summary>
    ''' <param name="ele">Rectangle</param>
    ''' <returns>List of Lines</returns>
    ''' <remarks>Lines NOT sorted</remarks>
    Private Function holeLinien(ByVal ele As GrafikElementGSys) As List(Of Line)
        ' The triangle branch is taken only when the runtime type is exactly DreieckGSys. Every
        ' other element is cast to RechteckGSys, so an element of any other type raises an
        ' InvalidCastException here.
        Dim liste As List(Of Line)
        liste = New List(Of Line)
        If ele.GetType.Equals(GetType(GSysDatas.DreieckGSys)) Then
            Dim dreieck As DreieckGSys = CType(ele, DreieckGSys)
            liste.Add(New Line(dreieck.PunktA, dreieck.PunktB))
            liste.Add(New Line(dreieck.PunktB, dreieck.PunktC))
            liste.Add(New Line(dreieck.PunktC, dreieck.PunktA))
        Else
            Dim rechteck As RechteckGSys = CType(ele, RechteckGSys)
            liste.Add(New Line(rechteck.PunktA, rechteck.PunktB))
            liste.Add(New Line(rechteck.PunktB, rechteck.PunktC))
            liste.Add(New Line(rechteck.PunktC, rechteck.PunktD))
            liste.Add(New Line(rechteck.PunktD, rechteck.PunktA))
        End If
        Return liste
    End Function

    ''' <summary>
    ''' Returns Point that is closest to a Point
    ''' </summary>
    ''' <param name="pPunkt">Point</param>
    ''' <param name="pPunkte">List of possible points</param>
    ''' <returns>Closest Point</returns>
    ''' <remarks></remarks>
    Private Function naechsterPunkt(ByVal pPunkt As PunktGSys, ByVal pPunkte As List(Of PunktGSys)) As PunktGSys
        ' Linear scan using Euclidean distance computed in Double. Ties keep the earlier point
        ' because the comparison is strict, and an empty list returns a new default PunktGSys.
        ' Example: from (0,0), candidates (3,4) and (6,8) are at distances 5 and 10, so (3,4) is
        ' returned.
        Dim pReturn As PunktGSys
        Dim minDistance As Decimal
        pReturn = New PunktGSys
        minDistance = Decimal.MaxValue
        For Each p As PunktGSys In pPunkte
            If (CDbl(minDistance) > Math.Sqrt((Math.Pow((CDbl(p.X - pPunkt.X)), 2)) + (Math.Pow((CDbl(p.Y - pPunkt.Y)), 2)))) Then
                minDistance = CDec(Math.Sqrt(Math.Pow(CDbl(p.X - pPunkt.X), 2) + Math.Pow(CDbl(p.Y - pPunkt.Y), 2)))
                pReturn = p
            End If
        Next
        Return pReturn
    End Function

    ''' <summary>
    ''' Public point sorter function
    ''' </summary>
    ''' <param name="pRechteck">Rectangle that needs sorting</param>
    ''' <returns>Sorted Rectangle</returns>
    ''' <remarks></remarks>
    Public Function pointSorter(ByVal pRechteck As RechteckGSys) As RechteckGSys
        ' Delegates to sortPoints: afterwards PunktA is the corner with the smallest X+Y and
        ' PunktC the one with the largest.
        Return sortPoints(pRechteck)
    End Function

    ''' <summary>
    ''' Returns sum of both coordinates of a Point
    ''' </summary>
    ''' <param name="pPunkt">Point</param>
    ''' <returns>x+y</returns>
    ''' <remarks></remarks>
    Private Function pointSum(ByVal pPunkt As PunktGSys) As Decimal
        ' Serves as the sort key in sortPoints. For an axis-aligned rectangle the smallest sum is
        ' the (minX, minY) corner and the largest is the (maxX, maxY) corner. Example: corners
        ' (0,0), (4,0), (4,2), (0,2) give sums 0, 4, 6, 2.
        Return pPunkt.X + pPunkt.Y
    End Function

    ''' <summary>
    ''' Sorts Points of Rectangle
    ''' </summary>
    ''' <param name="pRechteck">Rectangle</param>
    ''' <returns>Sorted Rectangle</returns>
    ''' <remarks></remarks>
    Private Function sortPoints(ByVal pRechteck As RechteckGSys) As RechteckGSys
        ' Corners are grouped by their X+Y sum, so corners with equal sums share one bucket.
        Dim sortList As SortedList(Of Decimal, List(Of PunktGSys))

        sortList = New SortedList(Of Decimal, List(Of PunktGSys))
        ' Each of the four blocks puts one corner into the bucket for its sum, creating the bucket
        ' first if needed. A square always produces a shared bucket: for (0,0), (2,0), (2,2),
        ' (0,2) the two off-diagonal corners both have sum 2.
        If (sortList.ContainsKey(pointSum(pRechteck.PunktA)) = False) Then
            sortList(pointSum(pRechteck.PunktA)) = New List(Of PunktGSys)
            sortList(pointSum(pRechteck.PunktA)).Add(pRechteck.PunktA)
        Else
            sortList(pointSum(pRechteck.PunktA)).Add(pRechteck.PunktA)
        End If

        If (sortList.ContainsKey(pointSum(pRechteck.PunktB)) = False) Then
            sortList(pointSum(pRechteck.PunktB)) = New List(Of PunktGSys)
            sortList(pointSum(pRechteck.PunktB)).Add(pRechteck.PunktB)
        Else
            sortList(pointSum(pRechteck.PunktB)).Add(pRechteck.PunktB)
        End If

        If (sortList.ContainsKey(pointSum(pRechteck.PunktC)) = False) Then
            sortList(pointSum(pRechteck.PunktC)) = New List(Of PunktGSys)
            sortList(pointSum(pRechteck.PunktC)).Add(pRechteck.PunktC)
        Else
            sortList(pointSum(pRechteck.PunktC)).Add(pRechteck.PunktC)
        End If

        If (sortList.ContainsKey(pointSum(pRechteck.PunktD)) = False) Then
            sortList(pointSum(pRechteck.PunktD)) = New List(Of PunktGSys)
            sortList(pointSum(pRechteck.PunktD)).Add(pRechteck.PunktD)
        Else
            sortList(pointSum(pRechteck.PunktD)).Add(pRechteck.PunktD)
        End If

        Dim summen As List(Of Decimal)
        summen = New List(Of Decimal)
        ' The keys are copied into a list so that minInList and maxInList can pick the smallest
        ' and largest sums.
        summen.AddRange(sortList.Keys)

        ' Four distinct sums: A takes the min-sum corner and C the max-sum corner. Of the
        ' remaining two, the one sharing A's X becomes B and the other becomes D. Example: (0,0),
        ' (4,0), (4,2), (0,2) give A=(0,0), C=(4,2), B=(0,2) and D=(4,0).
        If (sortList.Keys.Count = 4) Then
            pRechteck.PunktA = sortList(minInList(summen))(0)
            pRechteck.PunktC = sortList(maxInList(summen))(0)

            For Each key As Decimal In sortList.Keys
                If Not ((key = minInList(summen)) OrElse (key = maxInList(summen))) Then
                    If (sortList(key)(0).X = pRechteck.PunktA.X) Then
                        pRechteck.PunktB = sortList(key)(0)
                    Else
                        pRechteck.PunktD = sortList(key)(0)
                    End If
                End If
            Next
        Else
            ' Fewer than four sums, as for a square: the middle bucket's first entry becomes B and
            ' its second becomes D, in PunktA..PunktD input order. Example: square (0,0), (2,0),
            ' (2,2), (0,2) gives B=(2,0) and D=(0,2). A middle bucket with only one corner makes
            ' index (1) throw ArgumentOutOfRangeException. With only two distinct sums there is no
            ' middle key, so B and D keep their values.
            pRechteck.PunktA = sortList(minInList(summen))(0)
            pRechteck.PunktC = sortList(maxInList(summen))(0)

            For Each key As Decimal In sortList.Keys
                If Not ((key = minInList(summen)) OrElse (key = maxInList(summen))) Then
                    pRechteck.PunktB = sortList(key)(0)
                    pRechteck.PunktD = sortList(key)(1)
                End If
            Next
        End If

        Return pRechteck
    End Function

    ''' <summary>
    ''' Returns smallest value in List
    ''' </summary>
    ''' <param name="list">List</param>
    ''' <returns>Smallest value</returns>
    ''' <remarks></remarks>
    Private Function minInList(ByVal list As List(Of Decimal)) As Decimal
        ' Starts from Decimal.MaxValue, so an empty list would yield Decimal.MaxValue. sortPoints
        ' passes at least one key.
        Dim minimum As Decimal
        minimum = Decimal.MaxValue
        For Each dec As Decimal In list
            If (dec < minimum) Then
                minimum = dec
            End If
        Next
        Return minimum
    End Function

    ''' <summary>
    ''' Returns bigest value in List
    ''' </summary>
    ''' <param name="list">List</param>
    ''' <returns>Biggest value</returns>
    ''' <remarks></remarks>
    Private Function maxInList(ByVal list As List(Of Decimal)) As Decimal
        ' Starts from Decimal.MinValue, mirroring minInList, so an empty list would yield
        ' Decimal.MinValue.
        Dim maximum As Decimal
        maximum = Decimal.MinValue
        For Each dec As Decimal In list
            If (dec > maximum) Then
                maximum = dec
            End If
        Next
        Return maximum
    End Function

    ''' <summary>
    ''' Public method for splitting Dachstücke
    ''' </summary>
    ''' <param name="pModule">Modules that need to be compared</param>
    ''' <param name="pDachElemente">Elements to split</param>
    ''' <remarks></remarks>
    Public Sub dachstueckeAufteilen(ByVal pModule As List(Of PVmodulGSys), ByVal pDachElemente As List(Of GrafikElementGSys))
        For Each m As PVmodulGSys In pModule
            ' The part list is created on demand so the Add calls below never meet Nothing.
            ' Existing parts are kept and new ones appended, so repeating the call for the same
            ' module adds the pieces again.
            If (m.ListeZugehoerigerPVmodulTeile Is Nothing) Then
                m.ListeZugehoerigerPVmodulTeile = New List(Of PVmodulTeilGSys)
            End If
            ' A module given by two opposite corners gets the other two appended. Example: (0,0)
            ' and (10,5) add (0,5) at index 2 and (10,0) at index 3, which the corner tests and
            ' holeLinien then address by index.
            If (m.ListeEckpunkteModul_mm.Count = 2) Then
                m.ListeEckpunkteModul_mm.Add(New PunktGSys(m.ListeEckpunkteModul_mm(0).X, m.ListeEckpunkteModul_mm(1).Y))
                m.ListeEckpunkteModul_mm.Add(New PunktGSys(m.ListeEckpunkteModul_mm(1).X, m.ListeEckpunkteModul_mm(0).Y))
            End If

            ' Each roof element is handled independently, so one module can receive pieces from
            ' several elements.
            For Each e As GrafikElementGSys In pDachElemente
                Dim punkt1 As PunktGSys
                Dim liste As List(Of PunktGSys)
                liste = New List(Of PunktGSys)
                punkt1 = New PunktGSys
                Dim hasPoint As Boolean = False

                ' Each of the four tests requires a different corner to be outside the element and
                ' the other three inside, so at most one of them can hold. liste gets the three
                ' inside corners in index order and punkt1 gets the outside corner. A module
                ' wholly inside, wholly outside, or with two corners outside matches none of the
                ' tests and is not split.
                If (e.enthaeltPunkt(m.ListeEckpunkteModul_mm(0)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(1)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(2)) AndAlso Not e.enthaeltPunkt(m.ListeEckpunkteModul_mm(3))) Then
                    'case 1: dreieck, rechteck
                    liste.Add(m.ListeEckpunkteModul_mm(0))
                    liste.Add(m.ListeEckpunkteModul_mm(1))
                    liste.Add(m.ListeEckpunkteModul_mm(2))
                    punkt1 = m.ListeEckpunkteModul_mm(3)
                    hasPoint = True
                End If

                If (e.enthaeltPunkt(m.ListeEckpunkteModul_mm(0)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(1)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(3)) AndAlso Not e.enthaeltPunkt(m.ListeEckpunkteModul_mm(2))) Then
                    'case 2: dreieck, rechteck
                    liste.Add(m.ListeEckpunkteModul_mm(0))
                    liste.Add(m.ListeEckpunkteModul_mm(1))
                    liste.Add(m.ListeEckpunkteModul_mm(3))
                    punkt1 = m.ListeEckpunkteModul_mm(2)
                    hasPoint = True
                End If

                If (e.enthaeltPunkt(m.ListeEckpunkteModul_mm(0)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(2)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(3)) AndAlso Not e.enthaeltPunkt(m.ListeEckpunkteModul_mm(1))) Then
                    'case 3: dreieck, rechteck
                    liste.Add(m.ListeEckpunkteModul_mm(0))
                    liste.Add(m.ListeEckpunkteModul_mm(2))
                    liste.Add(m.ListeEckpunkteModul_mm(3))
                    punkt1 = m.ListeEckpunkteModul_mm(1)
                    hasPoint = True
                End If

                If (e.enthaeltPunkt(m.ListeEckpunkteModul_mm(1)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(2)) AndAlso e.enthaeltPunkt(m.ListeEckpunkteModul_mm(3)) AndAlso Not e.enthaeltPunkt(m.ListeEckpunkteModul_mm(0))) Then
                    'case 4: dreieck, rechteck
                    liste.Add(m.ListeEckpunkteModul_mm(1))
                    liste.Add(m.ListeEckpunkteModul_mm(2))
                    liste.Add(m.ListeEckpunkteModul_mm(3))
                    punkt1 = m.ListeEckpunkteModul_mm(0)
                    hasPoint = True
                End If

                If (hasPoint = True) Then
                    'split (note: dreieck, rechteck)

                    'get other lists of modules lines
                    Dim ListeLinienDachElement As List(Of Line)
                    Dim ListeLinienModul As List(Of Line)
                    ' The element's type decides whether its outline contributes three or four
                    ' edges to the intersection search.
                    ListeLinienModul = holeLinien(m)
                    ListeLinienDachElement = holeLinien(e)

                    Dim liste3 As List(Of PunktGSys)
                    liste3 = New List(Of PunktGSys)
                    ' Collects the first two distinct intersection points between element edges
                    ' and module edges, leaving both loops as soon as two are found. Contains uses
                    ' PunktGSys equality, so edges meeting at the same point count once. The code
                    ' below reads liste3(0) and liste3(1), so fewer than two hits raises
                    ' ArgumentOutOfRangeException.
                    For Each l As Line In ListeLinienDachElement
                        For Each l2 As Line In ListeLinienModul
                            If ((l.intersection(l2) IsNot Nothing) AndAlso (Not liste3.Contains(l.intersection(l2)))) Then
                                liste3.Add(l.intersection(l2))
                            End If

                            If (liste3.Count = 2) Then
                                Exit For
                            End If
                        Next

                        If (liste3.Count = 2) Then
                            Exit For
                        End If
                    Next

                    'check for bugs - correct rectangular lines
                    If ((liste3(0).X = liste3(1).Y) OrElse (liste3(0).Y = liste3(1).X)) Then
                        If ((liste3(0).X Mod 1) <> 0) Then
                            liste3(0).X = liste3(1).Y
                        End If
                        If ((liste3(0).Y Mod 1) <> 0) Then
                            liste3(0).Y = liste3(1).X
                        End If
                        If ((liste3(1).X Mod 1) <> 0) Then
                            liste3(1).X = liste3(0).Y
                        End If
                        If ((liste3(1).Y Mod 1) <> 0) Then
                            liste3(1).Y = liste3(0).X
                        End If
                    End If

                    'do dreieck A
                    Dim aDreieck As DreieckGSys = New DreieckGSys(liste3(0), liste3(1), punkt1, 0D)
                    m.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(aDreieck, 0D, New List(Of SchienenteilGSys)))

                    'do dreieck B
                    Dim punkt2 As PunktGSys
                    ' Triangle B uses the axis-aligned point combining liste3(0).X with
                    ' liste3(1).Y. If that equals punkt1, which would repeat triangle A, the other
                    ' combination (liste3(1).X, liste3(0).Y) is used instead. Example: cuts (0,3)
                    ' and (4,5) with punkt1 (0,5) give punkt2 (4,3).
                    punkt2 = New PunktGSys(liste3(0).X, liste3(1).Y)
                    If (PunktGSys.Equals(punkt2, punkt1)) Then
                        punkt2.X = liste3(1).X
                        punkt2.Y = liste3(0).Y
                    End If
                    Dim bDreieck As DreieckGSys = New DreieckGSys(liste3(0), liste3(1), punkt2, 0D)
                    m.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(bDreieck, 0D, New List(Of SchienenteilGSys)))

                    'do Rechteck A
                    Dim aRechteck As RechteckGSys = New RechteckGSys
                    aRechteck.PunktA = liste3(0)
                    aRechteck.PunktB = punkt2

                    ' PunktC becomes the first inside corner that lies on the same vertical or
                    ' horizontal line as the first cut point.
                    For Each p As PunktGSys In liste
                        If ((liste3(0).X = p.X) OrElse (liste3(0).Y = p.Y)) Then
                            aRechteck.PunktC = p
                            Exit For
                        End If
                    Next

                    ' D is derived one coordinate at a time: whichever two of A, B and C share an
                    ' X, D takes the third one's X, and the same for Y. If no pair matches, D
                    ' keeps its default coordinate. Example: A (0,3), B (4,3), C (0,0) give D.X=4
                    ' and D.Y=0, so D=(4,0).
                    aRechteck.PunktD = New PunktGSys

                    If (aRechteck.PunktA.X = aRechteck.PunktB.X) Then
                        aRechteck.PunktD.X = aRechteck.PunktC.X
                    End If
                    If (aRechteck.PunktA.X = aRechteck.PunktC.X) Then
                        aRechteck.PunktD.X = aRechteck.PunktB.X
                    End If
                    If (aRechteck.PunktB.X = aRechteck.PunktC.X) Then
                        aRechteck.PunktD.X = aRechteck.PunktA.X
                    End If

                    If (aRechteck.PunktA.Y = aRechteck.PunktB.Y) Then
                        aRechteck.PunktD.Y = aRechteck.PunktC.Y
                    End If
                    If (aRechteck.PunktA.Y = aRechteck.PunktC.Y) Then
                        aRechteck.PunktD.Y = aRechteck.PunktB.Y
                    End If
                    If (aRechteck.PunktB.Y = aRechteck.PunktC.Y) Then
                        aRechteck.PunktD.Y = aRechteck.PunktA.Y
                    End If

                    'do Rechteck B
                    Dim bRechteck As RechteckGSys = New RechteckGSys
                    ' Rectangle B starts at the other cut point and reuses aRechteck.PunktD. Its C
                    ' and D are the two inside corners other than aRechteck.PunktC. If PunktC
                    ' matched none of them, no branch runs and those corners stay unset.
                    bRechteck.PunktA = liste3(1)
                    bRechteck.PunktB = aRechteck.PunktD
                    If (PunktGSys.Equals(aRechteck.PunktC, liste.Item(0))) Then
                        bRechteck.PunktC = liste.Item(1)
                        bRechteck.PunktD = liste.Item(2)
                    ElseIf (PunktGSys.Equals(aRechteck.PunktC, liste.Item(1))) Then
                        bRechteck.PunktC = liste.Item(0)
                        bRechteck.PunktD = liste.Item(2)
                    ElseIf (PunktGSys.Equals(aRechteck.PunktC, liste.Item(2))) Then
                        bRechteck.PunktC = liste.Item(0)
                        bRechteck.PunktD = liste.Item(1)
                    End If

                    'sort points
                    aRechteck = sortPoints(aRechteck)
                    bRechteck = sortPoints(bRechteck)

                    ' Each split appends four pieces per module and element pair, in this order:
                    ' two triangles, then two rectangles. Each piece gets 0D and its own empty
                    ' List(Of SchienenteilGSys).
                    m.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(aRechteck, 0D, New List(Of SchienenteilGSys)))
                    m.ListeZugehoerigerPVmodulTeile.Add(New PVmodulTeilGSys(bRechteck, 0D, New List(Of SchienenteilGSys)))
                End If
            Next
        Next
    End Sub
End Module
