' Gathers a horizontal row of grid-100 modules by following left and right neighbour links from
' one module, filling the row-expansion hook of the base row class.
Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.Calnovia

Public Class GeneratorEinheitAluGrid100Reihe
    Inherits PvGeneratorEinheitReihe


    Protected Overrides Function erweitereReihe(ByVal p_Modul As Galnelio.Dachzeichnung.Controls.IGeneratorEinheit, ByVal p_Module As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)
        If p_Module Is Nothing Then p_Module = New List(Of IGeneratorEinheit)
        If Not p_Module.Contains(p_Modul) Then p_Module.Add(p_Modul) 'Sicherstellen dass Modul dabei ist
        Dim ModulA As GeneratorEinheitAluGrid100Control = CType(p_Modul, GeneratorEinheitAluGrid100Control)
        ' The Contains check stops the walk from bouncing back, because a neighbour links back to
        ' this module; starting at B with A on the left and C on the right yields B, A, C.
        If ModulA.hatLinkenNachbar AndAlso Not p_Module.Contains(ModulA.LinkerNachbar) Then p_Module = erweitereReihe(ModulA.LinkerNachbar, p_Module)
        If ModulA.hatRechtenNachbar AndAlso Not p_Module.Contains(ModulA.RechterNachbar) Then p_Module = erweitereReihe(ModulA.RechterNachbar, p_Module)
        Return p_Module
    End Function


End Class

End Namespace
