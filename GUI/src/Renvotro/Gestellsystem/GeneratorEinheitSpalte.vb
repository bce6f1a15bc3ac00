' Gathers the whole vertical column of generator units around a starting unit by walking upper and
' lower neighbour links depth-first. One list is shared by all recursive calls and filled in
' place. A unit already in the list is neither added nor recursed into again, which ends the walk
' on mutually linked neighbours.
Option Explicit On

Imports Galnelio.Dachzeichnung
Namespace Renvotro.Gestellsystem
Public Class GeneratorEinheitSpalte

    Inherits Galnelio.Dachzeichnung.Controls.PvGeneratorEinheitSpalte

    Protected Overrides Function erweitereSpalte(p_Einheit As Galnelio.Dachzeichnung.Controls.IGeneratorEinheit, p_Einheiten As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)
        ' A Nothing list lets the outermost call start with an empty collection.
        If IsNothing(p_Einheiten) Then
            p_Einheiten = New List(Of Controls.IGeneratorEinheit)
        End If

        If Not p_Einheiten.Contains(p_Einheit) Then
            p_Einheiten.Add(p_Einheit)
        End If
        ' DirectCast requires each unit to be a GeneratorEinheitControl to read its neighbour
        ' links.
        If DirectCast(p_Einheit, GeneratorEinheitControl).hatOberenNachbar Then
            If Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar) Then
                p_Einheiten = erweitereSpalte(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar, p_Einheiten)
            End If
        End If

        If DirectCast(p_Einheit, GeneratorEinheitControl).hatUnterenNachbar Then
            If Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar) Then
                ' Starting at the middle unit M of a column O-M-U gives the order M, O, U, with
                ' each unit appearing once.
                p_Einheiten = erweitereSpalte(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar, p_Einheiten)
            End If
        End If
        Return p_Einheiten
    End Function

End Class
End Namespace
