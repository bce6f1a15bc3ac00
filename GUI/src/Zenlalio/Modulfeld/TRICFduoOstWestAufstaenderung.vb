' Sorts the module field into corner, edge and interference areas, then raises the area of the
' modules around the TRICF modules by one level. A first pass numbers rows by ascending PosY and
' columns by ascending PosX. It asks three matrix helpers which 1-based cells are yellow corner,
' blue edge or red edge, stores the result on each TRICF module and passes it on to
' setzeBereichInMatrix. Later passes walk the generator units of the TRICF modules and their left,
' right, upper and lower neighbours, collecting each of their modules once by module number.
' Finally every collected TRICF module is stepped up one area level.
Imports WelroNo.Gestellsystem
Imports WelroNo.Gestellsystem.Zenlalio
Imports Galnelio.Dachzeichnung.Controls
Imports Zenlalio.Dachzeichnung.Controls

Namespace Zenlalio.Modulfeld

    Partial Public Class TRICFduoOstWestAufstaenderung
        Inherits StatischesModulfeld

        ''' <summary>
        '''setzt die farblichen Markierungen der umgebenden Module je nach Bereich
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub setzeBereicheDerModule()

            Dim reihendictionary As Dictionary(Of Single, List(Of PVModul))
            Dim umgebendeModule As SortedDictionary(Of Integer, PVModul)
            Dim aktuellesModulinReihe As List(Of PVModul)
            Dim indexReihe, indexInRow As Integer
            Dim punktinModulfeld As Point
            Dim blauerRandBereich, gelberEckBereich, roterRandBereich As Dictionary(Of Integer, List(Of Integer))
            Dim modulfelddaten As BasisGestellZenlalio.Modulfelddaten
            Dim aktuellesModul As PVModulTRICF

            ' Groups every module, of any type, by PosY into rows, with each row sorted by PosX.
            ' Because non-TRICF modules are kept here, they still take up a column index and count
            ' toward the row and column totals used below.
            reihendictionary = (From p In PvModule Order By p.PosX Group By p.PosY Into alleModuleInReihe = Group Order By PosY).ToDictionary(Function(p) p.PosY, Function(p) p.alleModuleInReihe.ToList)

            For indexReihe = 0 To reihendictionary.Count - 1
                ' indexReihe 0 is the row with the smallest PosY.
                aktuellesModulinReihe = reihendictionary.Values()(indexReihe)

                For indexInRow = 0 To aktuellesModulinReihe.Count - 1

                    If TypeOf aktuellesModulinReihe(indexInRow) Is PVModulTRICF Then
                        aktuellesModul = CType(aktuellesModulinReihe(indexInRow), PVModulTRICF)

                        modulfelddaten = New BasisGestellZenlalio.Modulfelddaten
                        modulfelddaten.AnzahlModuleSenkrecht = reihendictionary.Count
                        ' The column count is the length of this row only, so rows of different
                        ' length are measured separately.
                        modulfelddaten.AnzahlModuleWaagrecht = aktuellesModulinReihe.Count
                        ' Indices are 1-based. For example, the second module by PosX in the row
                        ' with the second-lowest PosY gives IndexReihe 2 and IndexSpalte 2.
                        modulfelddaten.IndexReihe = indexReihe + 1
                        modulfelddaten.IndexSpalte = indexInRow + 1

                        ' The blue matrix receives the corner matrix, and the red matrix receives
                        ' both, so they must be built in this order. In each result the key is the
                        ' row and the list holds the columns of that row.
                        gelberEckBereich = getMatrixGelberEckbereich(modulfelddaten)
                        blauerRandBereich = getMatrixBlauerRandbereich(modulfelddaten, gelberEckBereich)
                        roterRandBereich = getMatrixRoterRandbereich(modulfelddaten, gelberEckBereich, blauerRandBereich)

                        'Die Module des Gelben Eckbereichs haben die gelbe markierung
                        If gelberEckBereich.ContainsKey(modulfelddaten.IndexReihe) AndAlso gelberEckBereich(modulfelddaten.IndexReihe).Contains(modulfelddaten.IndexSpalte) Then
                            ' Corner wins over blue edge and blue edge over red. A module found in
                            ' none of the three keeps the Bereich it already had.
                            aktuellesModul.Bereich = BasisGestellZenlalio.Bereich.Eck
                        ElseIf blauerRandBereich.ContainsKey(modulfelddaten.IndexReihe) AndAlso blauerRandBereich(modulfelddaten.IndexReihe).Contains(modulfelddaten.IndexSpalte) Then
                            'blauen Rand markieren
                            aktuellesModul.Bereich = BasisGestellZenlalio.Bereich.Rand
                        ElseIf roterRandBereich.ContainsKey(modulfelddaten.IndexReihe) AndAlso roterRandBereich(modulfelddaten.IndexReihe).Contains(modulfelddaten.IndexSpalte) Then
                            aktuellesModul.Bereich = BasisGestellZenlalio.Bereich.Stoer
                        End If

                        punktinModulfeld = New Point(modulfelddaten.IndexSpalte, modulfelddaten.IndexReihe)
                        ' The Point takes the column as X and the row as Y, matching the lookups
                        ' above. The Bereich is passed on even when no branch changed it.
                        setzeBereichInMatrix(punktinModulfeld, aktuellesModul.Bereich, aktuellesModul.ModulNummer)
                    End If

                Next
            Next

            'Nachbarmodule markieren
            umgebendeModule = New SortedDictionary(Of Integer, PVModul)

            ' Rebuilt with only TRICF modules, so only their generator units feed the neighbour
            ' set.
            reihendictionary = (From p In PvModule Where TypeOf p Is PVModulTRICF Order By p.PosX Group By p.PosY Into alleModuleInReihe = Group Order By PosY).ToDictionary(Function(p) p.PosY, Function(p) p.alleModuleInReihe.ToList)

            For Each reihe As List(Of PVModul) In reihendictionary.Values
                For Each modul As PVModul In reihe
                    ' CType throws an InvalidCastException if Generator is not a
                    ' GeneratorEinheitControl.
                    Dim generator As GeneratorEinheitControl = CType(modul.Generator, GeneratorEinheitControl)
                    For Each generatorModul As PVModul In generator.PV_Module
                        ' Keying by ModulNummer keeps each module once, however many generators
                        ' reach it. As a result, the final loop raises every module by at most one
                        ' level per call.
                        If Not umgebendeModule.ContainsKey(generatorModul.ModulNummer) Then
                            umgebendeModule.Add(generatorModul.ModulNummer, generatorModul)
                        End If
                    Next
                Next
            Next

            ' For each row, this pass gathers the row's generator units plus their left and right
            ' neighbours. It then adds the upper neighbours of all of them, which also brings in
            ' diagonal units above.
            reihendictionary = (From p In PvModule Where TypeOf p Is PVModulTRICF Order By p.PosX Group By p.PosY Into alleModuleInReihe = Group Order By PosY).ToDictionary(Function(p) p.PosY, Function(p) p.alleModuleInReihe.ToList)

            For Each reihe As List(Of PVModul) In reihendictionary.Values
                ' The SortedList keyed by the generator's Nummer drops duplicates when
                ' neighbouring modules share a unit.
                Dim tempRowModuleGenerator As New SortedList(Of Integer, GeneratorEinheitControl)

                For Each modul As PVModul In reihe
                    Dim generator As GeneratorEinheitControl = CType(modul.Generator, GeneratorEinheitControl)
                    If Not tempRowModuleGenerator.ContainsKey(generator.Nummer) Then
                        tempRowModuleGenerator.Add(generator.Nummer, generator)
                    End If
                    If generator.HatNachbarLinks Then
                        If Not tempRowModuleGenerator.ContainsKey(generator.NachbarLinks.Nummer) Then
                            tempRowModuleGenerator.Add(generator.NachbarLinks.Nummer, generator.NachbarLinks)
                        End If
                    End If
                    If generator.HatNachbarRechts Then
                        If Not tempRowModuleGenerator.ContainsKey(generator.NachbarRechts.Nummer) Then
                            tempRowModuleGenerator.Add(generator.NachbarRechts.Nummer, generator.NachbarRechts)
                        End If
                    End If
                Next

                Dim generatorenDerReihe As New List(Of GeneratorEinheitControl)
                ' The values are copied first because adding to tempRowModuleGenerator while
                ' enumerating its own Values would throw. Units added as upper neighbours are not
                ' searched for further neighbours, so the reach is one unit upward.
                generatorenDerReihe.AddRange(tempRowModuleGenerator.Values)
                For Each generator As GeneratorEinheitControl In generatorenDerReihe
                    If generator.HatNachbarOben Then
                        If Not tempRowModuleGenerator.ContainsKey(generator.NachbarOben.Nummer) Then
                            tempRowModuleGenerator.Add(generator.NachbarOben.Nummer, generator.NachbarOben)
                        End If
                    End If
                Next

                ' Every module of every gathered unit, not only TRICF ones, goes into the shared
                ' umgebendeModule set.
                For Each generator As GeneratorEinheitControl In tempRowModuleGenerator.Values
                    For Each generatorModul As PVModul In generator.PV_Module
                        If Not umgebendeModule.ContainsKey(generatorModul.ModulNummer) Then
                            umgebendeModule.Add(generatorModul.ModulNummer, generatorModul)
                        End If
                    Next
                Next
            Next

            ' Same pass as above, but reaching one unit downward through the lower neighbours.
            reihendictionary = (From p In PvModule Where TypeOf p Is PVModulTRICF Order By p.PosX Group By p.PosY Into alleModuleInReihe = Group Order By PosY).ToDictionary(Function(p) p.PosY, Function(p) p.alleModuleInReihe.ToList)

            For Each reihe As List(Of PVModul) In reihendictionary.Values
                Dim tempRowModuleGenerator As New SortedList(Of Integer, GeneratorEinheitControl)

                For Each modul As PVModul In reihe
                    Dim generator As GeneratorEinheitControl = CType(modul.Generator, GeneratorEinheitControl)
                    If Not tempRowModuleGenerator.ContainsKey(generator.Nummer) Then
                        tempRowModuleGenerator.Add(generator.Nummer, generator)
                    End If
                    If generator.HatNachbarLinks Then
                        If Not tempRowModuleGenerator.ContainsKey(generator.NachbarLinks.Nummer) Then
                            tempRowModuleGenerator.Add(generator.NachbarLinks.Nummer, generator.NachbarLinks)
                        End If
                    End If
                    If generator.HatNachbarRechts Then
                        If Not tempRowModuleGenerator.ContainsKey(generator.NachbarRechts.Nummer) Then
                            tempRowModuleGenerator.Add(generator.NachbarRechts.Nummer, generator.NachbarRechts)
                        End If
                    End If
                Next

                Dim generatorenDerReihe As New List(Of GeneratorEinheitControl)
                generatorenDerReihe.AddRange(tempRowModuleGenerator.Values)
                For Each generator As GeneratorEinheitControl In generatorenDerReihe
                    If generator.HatNachbarUnten Then
                        If Not tempRowModuleGenerator.ContainsKey(generator.NachbarUnten.Nummer) Then
                            tempRowModuleGenerator.Add(generator.NachbarUnten.Nummer, generator.NachbarUnten)
                        End If
                    End If
                Next

                For Each generator As GeneratorEinheitControl In tempRowModuleGenerator.Values
                    For Each generatorModul As PVModul In generator.PV_Module
                        If Not umgebendeModule.ContainsKey(generatorModul.ModulNummer) Then
                            umgebendeModule.Add(generatorModul.ModulNummer, generatorModul)
                        End If
                    Next
                Next
            Next

            ' Module im normalen Bereich werden als Stoerbereich deklariert, Module im Stoerbereich als Rand
            For Each modul As PVModul In umgebendeModule.Values
                ' Looks the module up again by its position. Only a TRICF module found there is
                ' changed; anything else is skipped.
                Dim nachbarModul As PVModulTRICF = TryCast(gibModulAnPosition(modul.PosX, modul.PosY), PVModulTRICF)
                If nachbarModul Is Nothing Then Continue For
                ' Normal becomes Stoer and Stoer becomes Rand, while Eck and Rand stay unchanged.
                ' Since the TRICF modules' own units are in the set, a module marked Stoer in the
                ' first pass ends this method as Rand.
                If nachbarModul.Bereich = BasisGestellZenlalio.Bereich.Normal Then
                    nachbarModul.Bereich = BasisGestellZenlalio.Bereich.Stoer
                ElseIf nachbarModul.Bereich = BasisGestellZenlalio.Bereich.Stoer Then
                    nachbarModul.Bereich = BasisGestellZenlalio.Bereich.Rand
                End If
            Next

        End Sub

    End Class

End Namespace
