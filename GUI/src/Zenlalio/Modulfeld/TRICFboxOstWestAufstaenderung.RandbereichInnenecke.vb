' Marks modules near an inner corner of the field as edge modules. For one module that is not
' already Eck or Rand, the method finds which two adjacent sides touch hidden neighbours (fixed or
' shadow-hidden). It then collects the modules in the quadrant pointing away from those sides and
' groups them into rows by exact centre Y. The three rows nearest the module, and the three
' nearest modules in each row, all get Bereich.Rand. Because the quadrant filters are inclusive,
' the module itself is part of its block.
Imports Galnelio.Dachzeichnung.Controls
Imports Zenlalio.Dachzeichnung.Controls
Imports WelroNo.Gestellsystem.Zenlalio.BasisGestellZenlalio
Imports System.Drawing
Namespace Zenlalio.Modulfeld
Partial Public Class TRICFboxOstWestAufstaenderung
    Inherits WelroNo.Gestellsystem.StatischesModulfeld

    ''' <summary>
    ''' The Boolean result is False on every path, so callers see the outcome only through the
    ''' changed Bereich values on PvModuleTRICF members.
    ''' </summary>
    Private Function PruefeUndSetzeRandBereichDieZweite(p_pvm As PVModulTRICF, _
                                                   p_Modulfeldaten As WelroNo.Gestellsystem.Zenlalio.BasisGestellZenlalio.Modulfelddaten) As Boolean

        With p_pvm
            PruefeUndSetzeRandBereichDieZweite = False

            Dim pktModulPosition As New Point(p_Modulfeldaten.IndexSpalte, p_Modulfeldaten.IndexReihe)

            'Eck- und Randmodule werden hier nicht weiter geprüft
            If .Bereich = Bereich.Eck OrElse .Bereich = Bereich.Rand Then
                ' An Eck or Rand module does not start another block here, so the field is left
                ' unchanged.
                Return False
            End If

            ' The branches are exclusive and tried in this order: top-left, top-right,
            ' bottom-left, bottom-right. A module with hidden neighbours on top, left and right is
            ' therefore handled only as a top-left corner.
            If .ObereNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 _
               AndAlso .LinkeNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 Then

                'Oben links: Reihen nach unten, Module nach rechts
                If PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.Y > .Mittelpunkt.Y).Count > 0 _
                   AndAlso PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.X > .Mittelpunkt.X).Count > 0 Then

                    ' The guard above only needs some module anywhere below and some anywhere to
                    ' the right, not in the same quadrant. The query keeps modules at or below and
                    ' at or right of this centre, and keys each row by its exact Single Y. Centres
                    ' that differ slightly therefore form separate rows.
                    Dim dicReihen = (From pvm In PvModuleTRICF
                                     Where pvm.Mittelpunkt.Y >= .Mittelpunkt.Y AndAlso pvm.Mittelpunkt.X >= .Mittelpunkt.X
                                     Order By pvm.Mittelpunkt.X
                                     Group By ReiheY = pvm.Mittelpunkt.Y Into Group
                                     Order By ReiheY).ToDictionary(Function(r) r.ReiheY, Function(r) r.Group.ToList())

                    ' Ascending Y takes the module's own row and the next two downwards. With
                    ' fewer rows, Take returns what exists. For example, rows at Y 50, 80, 110 and
                    ' 140, with the module at 50, give 50, 80 and 110.
                    Dim lstReihen As List(Of Single) = (From r In dicReihen.Keys Order By r Take 3 Select r).ToList()

                    For iReihe As Integer = 0 To lstReihen.Count - 1
                        ' Ascending X takes the module's column and the next two. For example, X
                        ' 100, 130, 160 and 190 yields 100, 130 and 160, so at most a 3 by 3 block
                        ' is marked.
                        Dim lstModule As List(Of PVModulTRICF) = (From pvm In dicReihen(lstReihen(iReihe)) Order By pvm.Mittelpunkt.X Take 3 Select pvm).ToList()
                        For Each pvmRand As PVModulTRICF In lstModule
                            pvmRand.Bereich = Bereich.Rand
                        Next
                    Next
                End If

            ' Top-right uses the same downward rows, but the quadrant extends to the left of the
            ' module.
            ElseIf .ObereNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 _
               AndAlso .RechteNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 Then

                'Oben rechts: Reihen nach unten, Module nach links
                If PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.Y > .Mittelpunkt.Y).Count > 0 _
                   AndAlso PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.X < .Mittelpunkt.X).Count > 0 Then

                    Dim dicReihen = (From pvm In PvModuleTRICF
                                     Where pvm.Mittelpunkt.Y >= .Mittelpunkt.Y AndAlso pvm.Mittelpunkt.X <= .Mittelpunkt.X
                                     Order By pvm.Mittelpunkt.X
                                     Group By ReiheY = pvm.Mittelpunkt.Y Into Group
                                     Order By ReiheY).ToDictionary(Function(r) r.ReiheY, Function(r) r.Group.ToList())

                    Dim lstReihen As List(Of Single) = (From r In dicReihen.Keys Order By r Take 3 Select r).ToList()

                    For iReihe As Integer = 0 To lstReihen.Count - 1
                        ' Descending X picks the module's column and the two to its left. For
                        ' example, 100, 70, 40 and 10 yield 100, 70 and 40.
                        Dim lstModule As List(Of PVModulTRICF) = (From pvm In dicReihen(lstReihen(iReihe)) Order By pvm.Mittelpunkt.X Descending Take 3 Select pvm).ToList()
                        For Each pvmRand As PVModulTRICF In lstModule
                            pvmRand.Bereich = Bereich.Rand
                        Next
                    Next
                End If

            ' Bottom-left extends upwards (smaller Y) and to the right.
            ElseIf .UntereNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 _
               AndAlso .LinkeNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 Then

                'Unten links: Reihen nach oben, Module nach rechts
                If PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.Y < .Mittelpunkt.Y).Count > 0 _
                   AndAlso PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.X > .Mittelpunkt.X).Count > 0 Then

                    Dim dicReihen = (From pvm In PvModuleTRICF
                                     Where pvm.Mittelpunkt.Y <= .Mittelpunkt.Y AndAlso pvm.Mittelpunkt.X >= .Mittelpunkt.X
                                     Order By pvm.Mittelpunkt.X
                                     Group By ReiheY = pvm.Mittelpunkt.Y Into Group
                                     Order By ReiheY).ToDictionary(Function(r) r.ReiheY, Function(r) r.Group.ToList())

                    ' Descending Y starts at the module's row and moves up. For example, a module
                    ' at 140 with rows 140, 110, 80 and 50 gives 140, 110 and 80.
                    Dim lstReihen As List(Of Single) = (From r In dicReihen.Keys Order By r Descending Take 3 Select r).ToList()

                    For iReihe As Integer = 0 To lstReihen.Count - 1
                        Dim lstModule As List(Of PVModulTRICF) = (From pvm In dicReihen(lstReihen(iReihe)) Order By pvm.Mittelpunkt.X Take 3 Select pvm).ToList()
                        For Each pvmRand As PVModulTRICF In lstModule
                            pvmRand.Bereich = Bereich.Rand
                        Next
                    Next
                End If

            ElseIf .UntereNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 _
               AndAlso .RechteNachbarn.Where(Function(n As PVModul) n.BFixAusblenden OrElse n.BVerschattungAusblenden).Count > 0 Then

                'Unten rechts: Reihen nach oben, Module nach links
                If PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.Y < .Mittelpunkt.Y).Count > 0 _
                   AndAlso PvModuleTRICF.Where(Function(pvm As PVModulTRICF) pvm.Mittelpunkt.X < .Mittelpunkt.X).Count > 0 Then

                    ' Bottom-right mirrors both axes, keeping rows at or above and modules at or
                    ' left of the centre.
                    Dim dicReihen = (From pvm In PvModuleTRICF
                                     Where pvm.Mittelpunkt.Y <= .Mittelpunkt.Y AndAlso pvm.Mittelpunkt.X <= .Mittelpunkt.X
                                     Order By pvm.Mittelpunkt.X
                                     Group By ReiheY = pvm.Mittelpunkt.Y Into Group
                                     Order By ReiheY).ToDictionary(Function(r) r.ReiheY, Function(r) r.Group.ToList())

                    Dim lstReihen As List(Of Single) = (From r In dicReihen.Keys Order By r Descending Take 3 Select r).ToList()

                    For iReihe As Integer = 0 To lstReihen.Count - 1
                        ' Both orders are descending here, so the block grows up and to the left
                        ' from the module.
                        Dim lstModule As List(Of PVModulTRICF) = (From pvm In dicReihen(lstReihen(iReihe)) Order By pvm.Mittelpunkt.X Descending Take 3 Select pvm).ToList()
                        For Each pvmRand As PVModulTRICF In lstModule
                            pvmRand.Bereich = Bereich.Rand
                        Next
                    Next
                End If

            End If
        End With
    End Function

End Class
End Namespace
