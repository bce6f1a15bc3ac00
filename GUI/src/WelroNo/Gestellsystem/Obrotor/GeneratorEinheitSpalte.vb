' Gathers every generator unit that is joined to a starting unit through upper and lower neighbour
' links, by recursing in both directions, and returns them as one column list.
Option Strict On
Option Explicit On

Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.Obrotor


Public Class GeneratorEinheitSpalte
    Inherits PvGeneratorEinheitSpalte

    Protected Overrides Function erweitereSpalte(p_Einheit As IGeneratorEinheit, p_Einheiten As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)
        If p_Einheiten Is Nothing Then
            p_Einheiten = New List(Of IGeneratorEinheit)
        End If
        ' A null list starts a new one, so callers may pass Nothing; the same list then travels
        ' through each recursive call.
        If Not p_Einheiten.Contains(p_Einheit) Then
            p_Einheiten.Add(p_Einheit)
        End If
        ' Each neighbour is walked only if it is not yet in the list. For a column A over B over
        ' C, starting at B adds B, then A, then C.
        If CType(p_Einheit, GeneratorEinheitControl).hatOberenNachbar AndAlso _
            Not p_Einheiten.Contains(CType(CType(p_Einheit, GeneratorEinheitControl).ObererNachbar, IGeneratorEinheit)) Then
            p_Einheiten = erweitereSpalte(CType(CType(p_Einheit, GeneratorEinheitControl).ObererNachbar, IGeneratorEinheit), p_Einheiten)
        End If
        If CType(p_Einheit, GeneratorEinheitControl).hatUnterenNachbar AndAlso _
            Not p_Einheiten.Contains(CType(CType(p_Einheit, GeneratorEinheitControl).UntererNachbar, IGeneratorEinheit)) Then
            p_Einheiten = erweitereSpalte(CType(CType(p_Einheit, GeneratorEinheitControl).UntererNachbar, IGeneratorEinheit), p_Einheiten)
        End If
        Return p_Einheiten
    End Function
End Class
End Namespace
