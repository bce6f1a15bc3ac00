' Gathers the whole horizontal row of generator units around a starting unit by walking left and
' right neighbour links depth-first. The first call creates the list, and each recursive call
' fills that same list in place and passes it on. The Contains checks stop the walk from
' revisiting a unit, so two units that link to each other do not recurse forever.
Option Explicit On

Imports Galnelio.Dachzeichnung
Namespace Renvotro.Gestellsystem
Public Class GeneratorEinheitReihe

    Inherits Galnelio.Dachzeichnung.Controls.PvGeneratorEinheitReihe

    Protected Overrides Function erweitereReihe(p_Modul As Galnelio.Dachzeichnung.Controls.IGeneratorEinheit, p_Module As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)

        If IsNothing(p_Module) Then
            p_Module = New List(Of Controls.IGeneratorEinheit)
        End If

        If Not p_Module.Contains(p_Modul) Then
            p_Module.Add(p_Modul)
        End If
        ' Every unit reached must be a GeneratorEinheitControl, or DirectCast throws an
        ' InvalidCastException.
        If DirectCast(p_Modul, GeneratorEinheitControl).hatLinkenNachbar Then
            If Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar) Then
                ' Starting at B in a row A-B-C gives the order B, A, C: A's right neighbour B is
                ' already listed and skipped.
                p_Module = erweitereReihe(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar, p_Module)
            End If
        End If

        If DirectCast(p_Modul, GeneratorEinheitControl).hatRechtenNachbar Then
            If Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar) Then
                p_Module = erweitereReihe(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar, p_Module)
            End If
        End If
        Return p_Module
    End Function


End Class
End Namespace
