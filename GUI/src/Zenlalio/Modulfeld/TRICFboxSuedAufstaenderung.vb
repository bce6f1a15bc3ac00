' Two routines for a static module field grouped by M2.Y, each keying a dictionary by the exact
' M2.Y value in ascending order. setzeBereicheDerModule makes four full, consecutive passes over
' these groups. Each pass gives every PVModulTRICF its 1-based position and the group counts.
' setzeBallastwerte reads each module's Bereich, which must already be set. It computes the
' ballast from that zone, the supports in the module's row and the module count in its group,
' raises the per-zone maxima on Gestellsystem and stores the rounded weight with a zone colour on
' the module.
Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Dachzeichnung.Interfaces
Imports WelroNo.Gestellsystem.Zenlalio
Imports WelroNo.Gestellsystem.Zenlalio.BasisGestellZenlalio
Imports WelroNo.Helpers
Imports Zenlalio.Dachzeichnung.Controls


Namespace Zenlalio.Modulfeld

    Partial Public Class TRICFboxSuedAufstaenderung
        Inherits WelroNo.Gestellsystem.StatischesModulfeld


#Region "Private Methoden"

        ''' <summary>
        ''' Berechnet für jedes Modul die Ballastwerte abhängig von seinem Bereich und setzt die Farbe des Moduls
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub setzeBallastwerte()

            ' Maps each M2.Y value to the modules that share it; here it only supplies the module
            ' count of a module's group.
            Dim spaltenModule As Dictionary(Of Single, List(Of PVModul))
            Dim anzahlStuetzen As Integer
            Dim anzahlModule As Integer
            Dim ballast As Ballastierung
            Dim farbe As Color
            Dim ballastWert As Double
            Dim ballastAlternativ As Double
            Dim ballastStandard As Double

            ' Grouping compares exact Single values, so modules whose Y differs by even a tiny
            ' amount end up in separate groups.
            spaltenModule = (From modul In PvModule
                             Order By modul.M2.Y
                             Group By modul.M2.Y
                                 Into Gruppe = Group
                             Order By Y).ToDictionary(Function(eintrag) eintrag.Y,
                                                      Function(eintrag) eintrag.Gruppe.ToList())

            Dim halbeAufstaenderung As Double = CDbl(Gestellsystem.ermittleAufstaenderung(True) / 100D) * 0.5

            'bei einem Modul (Querformat) können nur Module der gleichen Spalte zu einer Reihe gehören! Also als Spalte unterschiedeliche
            '--> Reihengleichheit muss zuerst bestimmt werden
            Dim reihenStuetzen = (From stuetze In Stuetzen
                                  Order By stuetze.M2.Y
                                  Group By stuetze.M2.Y
                                      Into Gruppe = Group
                                  Order By Y).ToDictionary(Function(eintrag) eintrag.Y,
                                                           Function(eintrag) eintrag.Gruppe.ToList())

            ' Each iteration creates its own Ballastierung, so no two modules share a ballast
            ' object.
            For Each modul As PVModulTRICF In PvModule
                ballast = New Ballastierung
                ' Modules in the Normal zone keep this default colour, because their Case branch
                ' does not set farbe.
                farbe = MeineFarben.pvFeldNormal
                ' istInSpalte must equal one of the M2.Y keys exactly, otherwise the lookup throws
                ' KeyNotFoundException; a module whose group holds 5 modules gets anzahlModule =
                ' 5.
                anzahlModule = spaltenModule(modul.istInSpalte).Count
                ' Scans all supports for every module and counts those whose istInReihe matches
                ' the module's row.
                anzahlStuetzen = Stuetzen.Where(Function(stuetze) stuetze.istInReihe = modul.istInReihe).Count()
                ' Resetting both values per module keeps the variant that is not computed at 0.0,
                ' so it cannot carry the previous module's value into the maxima below.
                ballastStandard = 0.0
                ballastAlternativ = 0.0

                ' The height passed is the parent roof's Hoehe divided by 1000, and the variant
                ' follows the field's current AlternativeBallastierung flag. This value is what
                ' the module stores.
                ballastWert = Gestellsystem.berechneBallast(modul.Bereich, AlternativeBallastierung, CType(Parent, RoofElemente).parentRoof.Hoehe / 1000, Gestellsystem.Windlastzone, Gestellsystem.Schneelastzone, Gestellsystem.Gelaendekategorie, anzahlStuetzen, anzahlModule)

                ' Only the active variant is recalculated. With identical inputs its result equals
                ' ballastWert, while the other variant stays 0.0.
                If AlternativeBallastierung Then
                    ballastAlternativ = Gestellsystem.berechneBallast(modul.Bereich, True, CType(Parent, RoofElemente).parentRoof.Hoehe / 1000, Gestellsystem.Windlastzone, Gestellsystem.Schneelastzone, Gestellsystem.Gelaendekategorie, anzahlStuetzen, anzahlModule)
                Else
                    ballastStandard = Gestellsystem.berechneBallast(modul.Bereich, False, CType(Parent, RoofElemente).parentRoof.Hoehe / 1000, Gestellsystem.Windlastzone, Gestellsystem.Schneelastzone, Gestellsystem.Gelaendekategorie, anzahlStuetzen, anzahlModule)
                End If

                '-----Höchstwerte je Bereich merken
                Select Case modul.Bereich
                    ' The maxima on Gestellsystem are only raised here and never lowered or reset
                    ' by this method. If MaxBallastStoer is 40 and this module needs 35, it stays
                    ' 40. The inactive variant's maximum is compared against 0.0 and so keeps its
                    ' previous value unless that was negative.
                    Case BasisGestellZenlalio.Bereich.Stoer
                        farbe = MeineFarben.pvFeldStoer
                        Gestellsystem.MaxBallastStoer = Math.Max(Gestellsystem.MaxBallastStoer, ballastStandard)
                        Gestellsystem.MaxBallastStoerAlternativ = Math.Max(Gestellsystem.MaxBallastStoerAlternativ, ballastAlternativ)
                    Case BasisGestellZenlalio.Bereich.Eck
                        farbe = MeineFarben.pvFeldEck
                        Gestellsystem.MaxBallastEck = Math.Max(Gestellsystem.MaxBallastEck, ballastStandard)
                        Gestellsystem.MaxBallastEckAlternativ = Math.Max(Gestellsystem.MaxBallastEckAlternativ, ballastAlternativ)
                    ' Only the maxima are updated here; the colour remains pvFeldNormal.
                    Case BasisGestellZenlalio.Bereich.Normal
                        Gestellsystem.MaxBallastNormal = Math.Max(Gestellsystem.MaxBallastNormal, ballastStandard)
                        Gestellsystem.MaxBallastNormalAlternativ = Math.Max(Gestellsystem.MaxBallastNormalAlternativ, ballastAlternativ)
                    Case BasisGestellZenlalio.Bereich.Rand
                        farbe = MeineFarben.pvFeldRand
                        Gestellsystem.MaxBallastRand = Math.Max(Gestellsystem.MaxBallastRand, ballastStandard)
                        Gestellsystem.MaxBallastRandAlternativ = Math.Max(Gestellsystem.MaxBallastRandAlternativ, ballastAlternativ)
                End Select

                ' Rounds the stored weight to two decimals, for example 12.3456 to 12.35; the
                ' maxima above keep the unrounded values.
                ballast.Gewicht = Math.Round(ballastWert, 2)
                ballast.Beschriftung = uebersetze("")

                ' The finished Ballastierung is assigned last, so the module only ever sees a
                ' fully filled object.
                ballast.Farbe = farbe
                modul.Ballastierung = ballast
            Next

        End Sub

        ''' <summary>
        ''' Übergibt jedes Modul mit seiner Position (Reihe, Spalte) und den Modulanzahlen an die Bereichsermittlung
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub setzeBereicheDerModule()

            ' Each pass creates a new Modulfelddaten for every module, so the four passes never
            ' share position data.
            Dim StruktModulfeld As BasisGestellZenlalio.Modulfelddaten 'Modulfeld
            Dim primerStrukturModul As BasisGestellZenlalio.Modulfelddaten
            Dim sekundStrukturModul As BasisGestellZenlalio.Modulfelddaten
            Dim tertStrukturModul As BasisGestellZenlalio.Modulfelddaten
            Dim vergleicheKopfModule As PVModulTRICF
            Dim vergleicheMitModul As PVModulTRICF
            Dim vergleicheModul As PVModulTRICF
            Dim pruefModul As PVModulTRICF
            Dim modulReihe As List(Of PVModul)
            Dim modulSpalte As List(Of PVModul)
            Dim modulGruppe As List(Of PVModul)
            Dim modulListe As List(Of PVModul)

            'bei einem Modul (Querformat) können nur Module der gleichen Spalte zu einer Reihe gehören! Also als Spalte unterschiedeliche
            '--> Reihengleichheit muss zuerst bestimmt werden
            Dim spaltenModule = (From modul In PvModule
                                 Order By modul.M2.Y
                                 Group By modul.M2.Y
                                     Into Gruppe = Group
                                 Order By Y).ToDictionary(Function(eintrag) eintrag.Y,
                                                          Function(eintrag) eintrag.Gruppe.ToList())

            '=========================================================================================================================================================== 
            ' erster Durchgang
            '===========================================================================================================================================================
            For indexReihe_m2Y As Integer = 0 To spaltenModule.Count - 1
                ' The i-th entry is the i-th Y group in insertion order, which is ascending Y; its
                ' 0-based index becomes IndexReihe + 1.
                modulReihe = spaltenModule.Values(indexReihe_m2Y)

                ' Within a group the modules keep their order from PvModule, because sorting by Y
                ' leaves modules with equal Y in their original order; IndexSpalte is therefore
                ' that position, not a rank by X.
                For indexSpalte_m2X As Integer = 0 To modulReihe.Count - 1
                    ' Entries that are not PVModulTRICF are skipped but still count in
                    ' modulReihe.Count and move the IndexSpalte of later modules.
                    If TypeOf modulReihe(indexSpalte_m2X) Is PVModulTRICF Then
                        vergleicheKopfModule = CType(modulReihe(indexSpalte_m2X), PVModulTRICF)

                        StruktModulfeld = New BasisGestellZenlalio.Modulfelddaten
                        ' Example with groups of 4, 4 and 2 modules: the third module of the
                        ' second group gets AnzahlModuleSenkrecht 3, AnzahlModuleWaagrecht 4,
                        ' IndexReihe 2 and IndexSpalte 3.
                        StruktModulfeld.AnzahlModuleSenkrecht = spaltenModule.Count
                        StruktModulfeld.AnzahlModuleWaagrecht = modulReihe.Count
                        StruktModulfeld.IndexReihe = indexReihe_m2Y + 1
                        StruktModulfeld.IndexSpalte = indexSpalte_m2X + 1

                        ' The first pass hands each module and its position to StellePanelDar
                        ' before any later check runs.
                        StellePanelDar(vergleicheKopfModule, StruktModulfeld)
                    End If
                Next
            Next

            '=========================================================================================================================================================== 
            ' zweiter Durchgang
            '===========================================================================================================================================================
            For indexModulReihe_m2Y As Integer = 0 To spaltenModule.Count - 1
                ' The second pass starts only after the first has finished for all modules, so its
                ' checks can rely on results the first pass produced for every module.
                modulSpalte = spaltenModule.Values(indexModulReihe_m2Y)

                For indexModulSpalte_m2X As Integer = 0 To modulSpalte.Count - 1
                    If TypeOf modulSpalte(indexModulSpalte_m2X) Is PVModulTRICF Then
                        vergleicheMitModul = CType(modulSpalte(indexModulSpalte_m2X), PVModulTRICF)

                        primerStrukturModul = New BasisGestellZenlalio.Modulfelddaten
                        primerStrukturModul.AnzahlModuleSenkrecht = spaltenModule.Count
                        primerStrukturModul.AnzahlModuleWaagrecht = modulSpalte.Count
                        primerStrukturModul.IndexReihe = indexModulReihe_m2Y + 1
                        primerStrukturModul.IndexSpalte = indexModulSpalte_m2X + 1

                        ' The position data equals the first pass's for the same module, because
                        ' both loops walk the same dictionary in the same order.
                        pruefeModulZweiterDurchlauf(vergleicheMitModul, primerStrukturModul)
                    End If
                Next
            Next

            '=========================================================================================================================================================== 
            ' dritter Durchgang
            '===========================================================================================================================================================
            For indexGruppe As Integer = 0 To spaltenModule.Count - 1
                modulGruppe = spaltenModule.Values(indexGruppe)

                For indexGruppenModul As Integer = 0 To modulGruppe.Count - 1
                    If TypeOf modulGruppe(indexGruppenModul) Is PVModulTRICF Then
                        vergleicheModul = CType(modulGruppe(indexGruppenModul), PVModulTRICF)

                        sekundStrukturModul = New BasisGestellZenlalio.Modulfelddaten
                        sekundStrukturModul.AnzahlModuleSenkrecht = spaltenModule.Count
                        sekundStrukturModul.AnzahlModuleWaagrecht = modulGruppe.Count
                        sekundStrukturModul.IndexReihe = indexGruppe + 1
                        sekundStrukturModul.IndexSpalte = indexGruppenModul + 1

                        ' The third pass repeats the same walk and calls its check only after the
                        ' second pass has run for all modules.
                        pruefeModulDritterDurchlauf(vergleicheModul, sekundStrukturModul)
                    End If
                Next
            Next

            '=========================================================================================================================================================== 
            ' vierter Durchgang
            '===========================================================================================================================================================
            For indexListe As Integer = 0 To spaltenModule.Count - 1
                modulListe = spaltenModule.Values(indexListe)

                For indexListenModul As Integer = 0 To modulListe.Count - 1
                    If TypeOf modulListe(indexListenModul) Is PVModulTRICF Then
                        pruefModul = CType(modulListe(indexListenModul), PVModulTRICF)

                        tertStrukturModul = New BasisGestellZenlalio.Modulfelddaten
                        tertStrukturModul.AnzahlModuleSenkrecht = spaltenModule.Count
                        tertStrukturModul.AnzahlModuleWaagrecht = modulListe.Count
                        tertStrukturModul.IndexReihe = indexListe + 1
                        tertStrukturModul.IndexSpalte = indexListenModul + 1

                        ' The fourth pass is the last and sees the results of all three previous
                        ' passes for the whole field.
                        pruefeModulVierterDurchlauf(pruefModul, tertStrukturModul)
                    End If
                Next
            Next

        End Sub

#End Region

    End Class

End Namespace
