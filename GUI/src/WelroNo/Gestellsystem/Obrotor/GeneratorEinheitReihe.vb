' Gathers every generator unit that is joined to a starting unit through left and right neighbour
' links, by recursing in both directions, and returns them as one row list.
Option Strict On
Option Explicit On

Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.Obrotor


    Public Class GeneratorEinheitReihe
        Inherits PvGeneratorEinheitReihe

        Protected Overrides Function erweitereReihe(p_Modul As IGeneratorEinheit, p_Module As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)
            If p_Module Is Nothing Then
                p_Module = New List(Of IGeneratorEinheit)
            End If
            ' The list is both result and visited set, so a unit is added only once and neighbours
            ' already present are not walked again; this stops the recursion going back and forth
            ' between neighbours.
            If Not p_Module.Contains(p_Modul) Then
                p_Module.Add(p_Modul)
            End If
            ' Every unit must be a GeneratorEinheitControl, or CType throws InvalidCastException.
            If CType(p_Modul, GeneratorEinheitControl).hatLinkenNachbar AndAlso _
                Not p_Module.Contains(CType(CType(p_Modul, GeneratorEinheitControl).LinkerNachbar, IGeneratorEinheit)) Then
                p_Module = erweitereReihe(CType(CType(p_Modul, GeneratorEinheitControl).LinkerNachbar, IGeneratorEinheit), p_Module)
            End If
            If CType(p_Modul, GeneratorEinheitControl).hatRechtenNachbar AndAlso _
                Not p_Module.Contains(CType(CType(p_Modul, GeneratorEinheitControl).RechterNachbar, IGeneratorEinheit)) Then
                p_Module = erweitereReihe(CType(CType(p_Modul, GeneratorEinheitControl).RechterNachbar, IGeneratorEinheit), p_Module)
            End If
            Return p_Module
        End Function

    End Class
End Namespace
