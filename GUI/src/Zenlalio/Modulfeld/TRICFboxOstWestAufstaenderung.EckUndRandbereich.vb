' Classifies modules of the field into corner (Eck) and edge (Rand) areas, column by column. Each
' result is recorded through SetzeBereich at a grid point whose X is the column index and Y the
' row index. PruefeUndSetzeEckBereich decides corners from the outer and inner corner columns and
' from whether a module has nothing above or below it, then extends the corner down or up the
' column. PruefeUndSetzeRandBereichDieErste skips modules already marked Eck or Rand, so it only
' adds edge marks where the corner pass left a module untouched and must run after it. Both work
' on the shared PvModule list and change the Bereich property of the modules directly.
Imports System.Drawing
Imports Galnelio.Dachzeichnung.Controls
Imports Zenlalio.Dachzeichnung.Controls
Imports WelroNo.Gestellsystem
Imports WelroNo.Gestellsystem.Zenlalio

Namespace Zenlalio.Modulfeld
Partial Public Class TRICFboxOstWestAufstaenderung
    Inherits StatischesModulfeld

#Region "Methoden"

#Region "Eckbereich setzen (PRIVAT)"
    ''' <summary>
    ''' <para>Prüft, ob ein Eckmodul vorliegt, in diesem Fall wird das Modul als Eckmodul gesetzt und die 
    ''' angrenzenden Module der Spalte bestimmt und ebenfalls gesetzt</para>
    ''' </summary>
    Private Function PruefeUndSetzeEckBereich(ByVal p_pvm As PVModulTRICF, ByVal p_Modulfeldaten As BasisGestellZenlalio.Modulfelddaten) As Boolean
        Dim IndexEck As Point
        Dim Ergebnis As Boolean
        Dim SpaltenEckbereichAussen As List(Of Integer)
        Dim SpaltenEckbereichInnen As List(Of Integer)
        Dim ModuleDarunter As List(Of PVModul)
        Dim ModuleDarueber As List(Of PVModul)
        Dim BereichNachbar As BasisGestellZenlalio.Bereich
        Dim pvmNachbar As PVModulTRICF
        Dim IndexNachbar As Point
        Dim i As Integer

        Ergebnis = False
        ' Grid position comes from the field data, not from the module. Neighbour positions are
        ' derived by adding or subtracting rows, which assumes the column's modules occupy
        ' consecutive row indices.
        IndexEck = New Point(p_Modulfeldaten.IndexSpalte, p_Modulfeldaten.IndexReihe)

        'Das Modul ist bereits ein Eckmodul
        If p_pvm.Bereich = BasisGestellZenlalio.Bereich.Eck Then
            ' A module already marked Eck is only registered again at its position. No neighbours
            ' are touched on this path.
            Ergebnis = True
            SetzeBereich(IndexEck, BasisGestellZenlalio.Bereich.Eck, p_pvm.Ausrichtung)
        End If
        If Ergebnis Then Return Ergebnis

        ' Both column sets depend only on the number of modules across the field. In each block
        ' the outer set is tested before the inner one.
        SpaltenEckbereichAussen = getSpaltenLinkerUndRechterEckbereichAussen(p_Modulfeldaten.AnzahlModuleWaagrecht)
        SpaltenEckbereichInnen = getSpaltenLinkerUndRechterEckbereichInnen(p_Modulfeldaten.AnzahlModuleWaagrecht)

        'Kein Modul oben: Eck-Oben, die Module darunter werden gesetzt
        If ModuleOben(PvModule, p_pvm).Count = 0 AndAlso SpaltenEckbereichAussen.Contains(p_Modulfeldaten.IndexSpalte) Then
            ' Modules below in the same column, nearest first, so index 0 is the module directly
            ' beneath.
            ModuleDarunter = PvModule.Where(Function(pv) pv.Spalte = p_pvm.Spalte AndAlso pv.Reihe > p_pvm.Reihe).OrderBy(Function(pv) pv.Reihe).ToList()
            p_pvm.Bereich = BasisGestellZenlalio.Bereich.Eck
            Ergebnis = True
            SetzeBereich(IndexEck, BasisGestellZenlalio.Bereich.Eck, p_pvm.Ausrichtung)
            If ModuleDarunter.Count > 0 Then
                ' At most two neighbours are extended. With only one module below, the Exit For
                ' stops after i = 0.
                For i = 0 To 1
                    If i >= ModuleDarunter.Count Then Exit For
                    ' Since i only takes 0 and 1 here, the i = 2 branch is never reached, and both
                    ' neighbours below an outer corner become Eck.
                    BereichNachbar = If(i = 2, BasisGestellZenlalio.Bereich.Rand, BasisGestellZenlalio.Bereich.Eck)
                    If TypeOf ModuleDarunter(i) Is PVModulTRICF Then
                        pvmNachbar = CType(ModuleDarunter(i), PVModulTRICF)
                        pvmNachbar.Bereich = BereichNachbar
                        ' The neighbour row is offset by i + 1 from the corner. A non-TRICF module
                        ' at that index is skipped but still consumes its offset.
                        IndexNachbar = New Point(IndexEck.X, IndexEck.Y + (i + 1))
                        SetzeBereich(IndexNachbar, BereichNachbar, p_pvm.Ausrichtung)
                    End If
                Next
            End If
        ElseIf ModuleOben(PvModule, p_pvm).Count = 0 AndAlso SpaltenEckbereichInnen.Contains(p_Modulfeldaten.IndexSpalte) Then
            ModuleDarunter = PvModule.Where(Function(pv) pv.Spalte = p_pvm.Spalte AndAlso pv.Reihe > p_pvm.Reihe).OrderBy(Function(pv) pv.Reihe).ToList()
            p_pvm.Bereich = BasisGestellZenlalio.Bereich.Eck
            Ergebnis = True
            SetzeBereich(IndexEck, BasisGestellZenlalio.Bereich.Eck, p_pvm.Ausrichtung)
            If ModuleDarunter.Count > 0 Then
                For i = 0 To 1
                    If i >= ModuleDarunter.Count Then Exit For
                    ' Inner corner columns get a shorter corner. For example, a top module at row
                    ' 0 with three below gives (c,0) Eck, (c,1) Eck and (c,2) Rand, and the third
                    ' module below stays unchanged.
                    BereichNachbar = If(i >= 1, BasisGestellZenlalio.Bereich.Rand, BasisGestellZenlalio.Bereich.Eck)
                    If TypeOf ModuleDarunter(i) Is PVModulTRICF Then
                        pvmNachbar = CType(ModuleDarunter(i), PVModulTRICF)
                        pvmNachbar.Bereich = BereichNachbar
                        IndexNachbar = New Point(IndexEck.X, IndexEck.Y + (i + 1))
                        SetzeBereich(IndexNachbar, BereichNachbar, p_pvm.Ausrichtung)
                    End If
                Next
            End If
        End If

        'Kein Modul unten: Eck-Unten, die Module darüber werden gesetzt
        If ModuleUnten(PvModule, p_pvm).Count = 0 AndAlso SpaltenEckbereichAussen.Contains(p_Modulfeldaten.IndexSpalte) Then
            ' Sorted descending by row so index 0 is the module directly above, and positions
            ' count upward with Y - (i + 1).
            ModuleDarueber = PvModule.Where(Function(pv) pv.Spalte = p_pvm.Spalte AndAlso pv.Reihe < p_pvm.Reihe).OrderByDescending(Function(pv) pv.Reihe).ToList()
            p_pvm.Bereich = BasisGestellZenlalio.Bereich.Eck
            Ergebnis = True
            SetzeBereich(IndexEck, BasisGestellZenlalio.Bereich.Eck, p_pvm.Ausrichtung)
            If ModuleDarueber.Count > 0 Then
                For i = 0 To 1
                    If i >= ModuleDarueber.Count Then Exit For
                    BereichNachbar = If(i = 2, BasisGestellZenlalio.Bereich.Rand, BasisGestellZenlalio.Bereich.Eck)
                    If TypeOf ModuleDarueber(i) Is PVModulTRICF Then
                        pvmNachbar = CType(ModuleDarueber(i), PVModulTRICF)
                        pvmNachbar.Bereich = BereichNachbar
                        IndexNachbar = New Point(IndexEck.X, IndexEck.Y - (i + 1))
                        SetzeBereich(IndexNachbar, BereichNachbar, p_pvm.Ausrichtung)
                    End If
                Next
            End If
        ElseIf ModuleUnten(PvModule, p_pvm).Count = 0 AndAlso SpaltenEckbereichInnen.Contains(p_Modulfeldaten.IndexSpalte) Then
            ModuleDarueber = PvModule.Where(Function(pv) pv.Spalte = p_pvm.Spalte AndAlso pv.Reihe < p_pvm.Reihe).OrderByDescending(Function(pv) pv.Reihe).ToList()
            p_pvm.Bereich = BasisGestellZenlalio.Bereich.Eck
            Ergebnis = True
            SetzeBereich(IndexEck, BasisGestellZenlalio.Bereich.Eck, p_pvm.Ausrichtung)
            If ModuleDarueber.Count > 0 Then
                For i = 0 To 1
                    If i >= ModuleDarueber.Count Then Exit For
                    ' Mirror of the inner top case: the module directly above becomes Eck, the one
                    ' above that becomes Rand.
                    BereichNachbar = If(i >= 1, BasisGestellZenlalio.Bereich.Rand, BasisGestellZenlalio.Bereich.Eck)
                    If TypeOf ModuleDarueber(i) Is PVModulTRICF Then
                        pvmNachbar = CType(ModuleDarueber(i), PVModulTRICF)
                        pvmNachbar.Bereich = BereichNachbar
                        IndexNachbar = New Point(IndexEck.X, IndexEck.Y - (i + 1))
                        SetzeBereich(IndexNachbar, BereichNachbar, p_pvm.Ausrichtung)
                    End If
                Next
            End If
        End If

        ' True when the module already was or has now become a corner. False leaves its area
        ' unchanged.
        Return Ergebnis

    End Function
#End Region

#Region "Randbereich Setzen (PRIVAT)"

    ''' <summary>
    ''' Setze den Randbereich für das Modulfeld
    ''' </summary>
    Private Function PruefeUndSetzeRandBereichDieErste(ByVal p_pvm As PVModulTRICF, ByVal p_Modulfeldaten As BasisGestellZenlalio.Modulfelddaten) As Boolean
        Dim IndexRand As Point
        Dim Ergebnis As Boolean
        Dim SpaltenRandbereich As List(Of Integer)
        Dim ModuleDarueber As List(Of PVModul)
        Dim ModuleDarunter As List(Of PVModul)
        Dim pvmNachbar As PVModulTRICF
        Dim i As Integer

        Ergebnis = False
        IndexRand = New Point(p_Modulfeldaten.IndexSpalte, p_Modulfeldaten.IndexReihe)

        'Eck- und Randmodule werden nicht erneut gesetzt
        If p_pvm.Bereich = BasisGestellZenlalio.Bereich.Eck OrElse p_pvm.Bereich = BasisGestellZenlalio.Bereich.Rand Then
            ' This guard covers only the checked module. Neighbours set further down are changed
            ' to Rand whatever their current area is.
            Return False
        End If

        SpaltenRandbereich = getSpaltenLinkerUndRechterRandbereich(p_Modulfeldaten.AnzahlModuleWaagrecht)

        ' In an edge column the module alone becomes Rand, with no extension to neighbours.
        If SpaltenRandbereich.Contains(p_Modulfeldaten.IndexSpalte) Then
            'Modul liegt in einer Randspalte
            p_pvm.Bereich = BasisGestellZenlalio.Bereich.Rand
            Ergebnis = True
            SetzeBereich(IndexRand, p_pvm.Bereich, p_pvm.Ausrichtung)
        Else
            ' Queries PvModule directly instead of using ModuleOben/ModuleUnten. Both lists are
            ' nearest first.
            ModuleDarueber = PvModule.Where(Function(pv) pv.Spalte = p_pvm.Spalte AndAlso pv.Reihe < p_pvm.Reihe).OrderByDescending(Function(pv) pv.Reihe).ToList()
            ModuleDarunter = PvModule.Where(Function(pv) pv.Spalte = p_pvm.Spalte AndAlso pv.Reihe > p_pvm.Reihe).OrderBy(Function(pv) pv.Reihe).ToList()

            ' A module with nothing above takes the top-edge branch. The bottom check is reached
            ' only when something lies above, so a module alone in its column is handled as top
            ' edge.
            If ModuleDarueber.Count = 0 Then
                'Kein Modul oben: Rand-Oben
                p_pvm.Bereich = BasisGestellZenlalio.Bereich.Rand
                Ergebnis = True
                SetzeBereich(IndexRand, p_pvm.Bereich, p_pvm.Ausrichtung)
                ' Math.Min caps the loop at two neighbours. With no module below, the range 0 To
                ' -1 runs zero times, and with one below it runs only for i = 0.
                For i = 0 To Math.Min(1, ModuleDarunter.Count - 1)
                    If TypeOf ModuleDarunter(i) Is PVModulTRICF Then
                        pvmNachbar = CType(ModuleDarunter(i), PVModulTRICF)
                        pvmNachbar.Bereich = BasisGestellZenlalio.Bereich.Rand
                        ' Unlike the corner pass, neighbours are registered with their own
                        ' Ausrichtung rather than the checked module's.
                        SetzeBereich(New Point(IndexRand.X, IndexRand.Y + (i + 1)), pvmNachbar.Bereich, pvmNachbar.Ausrichtung)
                    End If
                Next
            ElseIf ModuleDarunter.Count = 0 Then
                'Kein Modul unten: Rand-Unten
                p_pvm.Bereich = BasisGestellZenlalio.Bereich.Rand
                Ergebnis = True
                SetzeBereich(IndexRand, p_pvm.Bereich, p_pvm.Ausrichtung)
                For i = 0 To Math.Min(1, ModuleDarueber.Count - 1)
                    If TypeOf ModuleDarueber(i) Is PVModulTRICF Then
                        pvmNachbar = CType(ModuleDarueber(i), PVModulTRICF)
                        pvmNachbar.Bereich = BasisGestellZenlalio.Bereich.Rand
                        SetzeBereich(New Point(IndexRand.X, IndexRand.Y - (i + 1)), pvmNachbar.Bereich, pvmNachbar.Ausrichtung)
                    End If
                Next
            End If
        End If

        ' False both for modules already classified and for modules outside edge columns that have
        ' neighbours above and below.
        Return Ergebnis

    End Function

#End Region

#End Region

End Class
End Namespace
