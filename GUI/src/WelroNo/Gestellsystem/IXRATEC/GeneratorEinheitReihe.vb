' Gathers every unit linked to a starting unit through left and right neighbour links into one
' list, walking depth-first by recursion. The same list is passed down each call and filled in
' place, and the Contains checks keep each unit once and stop the walk from going back to units it
' has already visited.
Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.IXRATEC
Public Class GeneratorEinheitReihe
    Inherits PvGeneratorEinheitReihe

    Protected Overrides Function erweitereReihe(ByVal p_Modul As IGeneratorEinheit, ByVal p_Module As List(Of IGeneratorEinheit)) As System.Collections.Generic.List(Of IGeneratorEinheit)
        If p_Module Is Nothing Then
            p_Module = New List(Of IGeneratorEinheit)
        End If

        If Not p_Module.Contains(p_Modul) Then
            p_Module.Add(p_Modul)
        End If

        ' Each unit must be a GeneratorEinheitControl, because the neighbour links are only read
        ' through that cast.
        If DirectCast(p_Modul, GeneratorEinheitControl).hatLinkenNachbar AndAlso Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar) Then
            p_Module = erweitereReihe(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar, p_Module)
        End If

        If DirectCast(p_Modul, GeneratorEinheitControl).hatRechtenNachbar AndAlso Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar) Then
            p_Module = erweitereReihe(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar, p_Module)
        End If

        Return p_Module
    End Function
End Class
End Namespace
