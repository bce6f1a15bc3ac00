' Two overrides gather every generator unit linked to a starting unit, one along left and right
' neighbours, the other along upper and lower neighbours. Each walks recursively, depth first,
' through one shared list that is both the result and the record of units already visited, so each
' unit appears once and mutual links cannot recurse forever. Every unit reached is cast to
' GeneratorEinheitControl.
Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.MiveTro

    Public Class GeneratorEinheitReihe
        Inherits PvGeneratorEinheitReihe

        Protected Overrides Function erweitereReihe(ByVal p_Modul As IGeneratorEinheit,
                                                    ByVal p_Module As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)
            ' A missing list starts a new one, which all recursive calls then extend and return.
            If p_Module Is Nothing Then : p_Module = New List(Of IGeneratorEinheit) : End If
            If Not p_Module.Contains(p_Modul) Then p_Module.Add(p_Modul)

            ' Zum linken Nachbarn:
            If CType(p_Modul, GeneratorEinheitControl).hatLinkenNachbar AndAlso Not p_Module.Contains(CType(p_Modul, GeneratorEinheitControl).LinkerNachbar) Then
                ' The Contains test stops loops: if A's right neighbour is B and B's left is A,
                ' the walk from A adds B, finds A listed, and stops.
                p_Module = erweitereReihe(CType(p_Modul, GeneratorEinheitControl).LinkerNachbar, p_Module)
            End If

            ' Zum rechten Nachbarn:
            If CType(p_Modul, GeneratorEinheitControl).hatRechtenNachbar AndAlso Not p_Module.Contains(CType(p_Modul, GeneratorEinheitControl).RechterNachbar) Then
                p_Module = erweitereReihe(CType(p_Modul, GeneratorEinheitControl).RechterNachbar, p_Module)
            End If

            ' Order is the starting unit, then units reached via the left side, then the remainder
            ' via the right.
            Return p_Module
        End Function

    End Class

    Public Class GeneratorEinheitSpalte
        Inherits PvGeneratorEinheitSpalte

        ''' <summary>
        ''' Same walk as the row, using upper and lower neighbours instead.
        ''' </summary>
        Protected Overrides Function erweitereSpalte(ByVal p_Einheit As IGeneratorEinheit,
                                                     ByVal p_Einheiten As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)
            If p_Einheiten Is Nothing Then : p_Einheiten = New List(Of IGeneratorEinheit) : End If
            If Not p_Einheiten.Contains(p_Einheit) Then p_Einheiten.Add(p_Einheit)

            If CType(p_Einheit, GeneratorEinheitControl).hatOberenNachbar AndAlso Not p_Einheiten.Contains(CType(p_Einheit, GeneratorEinheitControl).ObererNachbar) Then
                p_Einheiten = erweitereSpalte(CType(p_Einheit, GeneratorEinheitControl).ObererNachbar, p_Einheiten)
            End If

            If CType(p_Einheit, GeneratorEinheitControl).hatUnterenNachbar AndAlso Not p_Einheiten.Contains(CType(p_Einheit, GeneratorEinheitControl).UntererNachbar) Then
                p_Einheiten = erweitereSpalte(CType(p_Einheit, GeneratorEinheitControl).UntererNachbar, p_Einheiten)
            End If

            ' Upper side units precede lower side units in the returned list.
            Return p_Einheiten

        End Function
    End Class

End Namespace
