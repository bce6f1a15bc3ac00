' Collects a whole column of generator units by walking upper and lower neighbour links
' recursively from one unit. One list is shared through every call and returned filled.
Imports Galnelio.Dachzeichnung.Controls

Namespace LANDANEX.Gestellsystem
Public Class GeneratorEinheitSpalte
    Inherits Galnelio.Dachzeichnung.Controls.PvGeneratorEinheitSpalte

    ''' <summary>
    ''' The walk is depth-first and upper before lower. Example: for A over B over C started at B,
    ''' the result is [B, A, C]. Units already listed are skipped, so each appears once and the walk
    ''' ends.
    ''' </summary>
    Protected Overrides Function erweitereSpalte(ByVal p_Einheit As IGeneratorEinheit, _
                                                 ByVal p_Einheiten As System.Collections.Generic.List(Of IGeneratorEinheit)) _
          As System.Collections.Generic.List(Of IGeneratorEinheit)

        ' Only the first call can pass Nothing; recursion reuses this list.
        If p_Einheiten Is Nothing Then p_Einheiten = New List(Of IGeneratorEinheit)
        If Not p_Einheiten.Contains(p_Einheit) Then p_Einheiten.Add(p_Einheit)

        ' DirectCast throws InvalidCastException for units that are not GeneratorEinheitControl.
        If DirectCast(p_Einheit, GeneratorEinheitControl).hatOberenNachbar _
            AndAlso Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar) Then
            p_Einheiten = erweitereSpalte(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar, p_Einheiten)
        End If
        If DirectCast(p_Einheit, GeneratorEinheitControl).hatUnterenNachbar _
            AndAlso Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar) Then
            p_Einheiten = erweitereSpalte(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar, p_Einheiten)
        End If

        Return p_Einheiten
    End Function
End Class
End Namespace
