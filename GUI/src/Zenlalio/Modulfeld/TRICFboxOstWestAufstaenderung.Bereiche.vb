' Walks the PV modules of a static module field and passes each TRICF module, with its 1-based
' place in the field, to setzeBereich. UebersichtBereiche is replaced first. The modules are then
' grouped by ModulReihenIndex into rows, and later by ZeilenIndex into lines, with the roles of
' row and column swapped for the lines. Other module types get no call but still count in the
' field sizes and indices.
Imports Galnelio
Imports Galnelio.DachInterface
Imports Galnelio.PVModuleInterface
Imports Galnelio.Gestell.Helper
Imports Galnelio.Gestell
Imports WelroNo.Gestellsystem.Zenlalio

Namespace Zenlalio.Modulfeld
    Partial Public Class TRICFboxOstWestAufstaenderung
        Inherits WelroNo.Gestellsystem.StatischesModulfeld

#Region "Statisches Modulfeld"
        ''' <summary>
        ''' Die einzelnen Bereiche eines statischen Modulfeldes
        ''' </summary>
        Private Sub setzeBereicheDerModule()
            ' A new, empty dictionary is created on every call, so no Point entry from an earlier
            ' call remains in it; each value pairs a zone with an integer.
            UebersichtBereiche = New Dictionary(Of Point, Tuple(Of BasisGestellZenlalio.Bereich, Integer))

            ' Grouping after the sort gives one entry per distinct row index, so the CSng keys
            ' cannot clash; an empty PvModule yields no rows, and the loops below do nothing.
            Dim reihe = (From pv In PvModule
                         Order By pv.ModulReihenIndex
                         Group By Senkrecht = pv.ModulReihenIndex Into Group
                         Order By Senkrecht).ToDictionary(Function(f) CSng(f.Senkrecht), Function(f) f.Group.ToList)

            ' Rows are addressed by their position in the sorted groups, not by the index value,
            ' so gaps close up: row indices 2, 5 and 7 become IndexReihe 1, 2 and 3.
            For reihenSchleife = 0 To reihe.Count - 1
                Dim moduleDerReihe = reihe.Values.ElementAtOrDefault(reihenSchleife)
                ' The loop counts every module of the row, including those that are not TRICF, and
                ' keeps their order as it is in PvModule, since the sort by row index does not
                ' reorder modules within a row.
                For modulSchleife = 0 To moduleDerReihe.Count - 1
                    If TypeOf moduleDerReihe(modulSchleife) Is Dachzeichnung.Controls.PVModulTRICF Then
                        Dim pvModul = CType(moduleDerReihe(modulSchleife), Dachzeichnung.Controls.PVModulTRICF)
                        ' Example: the third of 4 modules in the second of 3 rows gets
                        ' AnzahlModuleSenkrecht 3, AnzahlModuleWaagrecht 4, IndexReihe 2 and
                        ' IndexSpalte 3.
                        Dim neu As New BasisGestellZenlalio.Modulfelddaten With {
                            .AnzahlModuleSenkrecht = reihe.Count,
                            .AnzahlModuleWaagrecht = moduleDerReihe.Count,
                            .IndexReihe = reihenSchleife + 1,
                            .IndexSpalte = modulSchleife + 1}
                        setzeBereich(pvModul, neu)
                    End If
                Next
            Next

            For reihenSchleife = 0 To reihe.Count - 1
                Dim moduleDerReihe = reihe.Values.ElementAtOrDefault(reihenSchleife)
                For modulSchleife = 0 To moduleDerReihe.Count - 1
                    If TypeOf moduleDerReihe(modulSchleife) Is Dachzeichnung.Controls.PVModulTRICF Then
                        Dim pvModul = CType(moduleDerReihe(modulSchleife), Dachzeichnung.Controls.PVModulTRICF)
                        Dim neu As New BasisGestellZenlalio.Modulfelddaten With {
                            .AnzahlModuleSenkrecht = reihe.Count,
                            .AnzahlModuleWaagrecht = moduleDerReihe.Count,
                            .IndexReihe = reihenSchleife + 1,
                            .IndexSpalte = modulSchleife + 1}
                        setzeBereich(pvModul, neu)
                    End If
                Next
            Next

            For reihenSchleife = 0 To reihe.Count - 1
                Dim moduleDerReihe = reihe.Values.ElementAtOrDefault(reihenSchleife)
                For modulSchleife = 0 To moduleDerReihe.Count - 1
                    If TypeOf moduleDerReihe(modulSchleife) Is Dachzeichnung.Controls.PVModulTRICF Then
                        Dim pvModul = CType(moduleDerReihe(modulSchleife), Dachzeichnung.Controls.PVModulTRICF)
                        Dim neu As New BasisGestellZenlalio.Modulfelddaten With {
                            .AnzahlModuleSenkrecht = reihe.Count,
                            .AnzahlModuleWaagrecht = moduleDerReihe.Count,
                            .IndexReihe = reihenSchleife + 1,
                            .IndexSpalte = modulSchleife + 1}
                        setzeBereich(pvModul, neu)
                    End If
                Next
            Next

            ' The same grouping is done by ZeilenIndex, so each TRICF module is passed to
            ' setzeBereich a further time with its place in its line.
            Dim zeilen = (From pv In PvModule
                          Order By pv.ZeilenIndex
                          Group By Waagrecht = pv.ZeilenIndex Into Group
                          Order By Waagrecht).ToDictionary(Function(f) CSng(f.Waagrecht), Function(f) f.Group.ToList)

            ' Example: the second of 5 modules in the fourth of 6 lines gets AnzahlModuleSenkrecht
            ' 5, AnzahlModuleWaagrecht 6, IndexReihe 2 and IndexSpalte 4.
            For zeilenSchleife = 0 To zeilen.Count - 1
                Dim moduleDerZeile = zeilen.Values.ElementAtOrDefault(zeilenSchleife)
                For modulSchleife = 0 To moduleDerZeile.Count - 1
                    If TypeOf moduleDerZeile(modulSchleife) Is Dachzeichnung.Controls.PVModulTRICF Then
                        Dim pvModul = CType(moduleDerZeile(modulSchleife), Dachzeichnung.Controls.PVModulTRICF)
                        ' A line is a column: IndexReihe is the position within the line,
                        ' IndexSpalte the line's position, AnzahlModuleWaagrecht the number of
                        ' lines and AnzahlModuleSenkrecht the modules of this line.
                        Dim neu As New BasisGestellZenlalio.Modulfelddaten With {
                            .AnzahlModuleSenkrecht = moduleDerZeile.Count,
                            .AnzahlModuleWaagrecht = zeilen.Count,
                            .IndexReihe = modulSchleife + 1,
                            .IndexSpalte = zeilenSchleife + 1}
                        setzeBereich(pvModul, neu)
                    End If
                Next
            Next
        End Sub
#End Region

    End Class
End Namespace
