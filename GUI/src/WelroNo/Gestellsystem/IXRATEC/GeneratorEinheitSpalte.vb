' Gathers every unit linked to a starting unit through upper and lower neighbour links into one
' list, the vertical counterpart of the row walk. Recursion goes upward first, then downward, and
' fills one shared list in place. Contains checks keep each unit once, so a column A above B above
' C, started at B, yields B, A, C.
Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.IXRATEC
Public Class GeneratorEinheitSpalte

    Inherits PvGeneratorEinheitSpalte

    Protected Overrides Function erweitereSpalte(ByVal p_Einheit As IGeneratorEinheit, ByVal p_Einheiten As List(Of IGeneratorEinheit)) As System.Collections.Generic.List(Of IGeneratorEinheit)
        ' A Nothing list starts a fresh collection, as on the top-level call.
        If p_Einheiten Is Nothing Then
            p_Einheiten = New List(Of IGeneratorEinheit)
        End If

        If Not p_Einheiten.Contains(p_Einheit) Then
            p_Einheiten.Add(p_Einheit)
        End If

        If DirectCast(p_Einheit, GeneratorEinheitControl).hatOberenNachbar AndAlso Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar) Then
            p_Einheiten = erweitereSpalte(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar, p_Einheiten)
        End If

        If DirectCast(p_Einheit, GeneratorEinheitControl).hatUnterenNachbar AndAlso Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar) Then
            p_Einheiten = erweitereSpalte(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar, p_Einheiten)
        End If

        Return p_Einheiten
    End Function
End Class
End Namespace
