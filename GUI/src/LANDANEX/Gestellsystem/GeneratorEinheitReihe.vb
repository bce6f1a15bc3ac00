' Collects a whole row of generator units by walking left and right neighbour links recursively
' from one unit. The list is shared through every call and returned filled.
Imports Galnelio.Dachzeichnung.Controls

Namespace LANDANEX.Gestellsystem
Public Class GeneratorEinheitReihe
    Inherits Galnelio.Dachzeichnung.Controls.PvGeneratorEinheitReihe

    ''' <summary>
    ''' The walk is depth-first and left before right. Example: for the chain A-B-C started at B,
    ''' the result is [B, A, C]. The Contains checks keep each unit in the list once and stop the
    ''' walk from looping back.
    ''' </summary>
    Protected Overrides Function erweitereReihe(ByVal p_Modul As IGeneratorEinheit, _
                                                ByVal p_Module As System.Collections.Generic.List(Of IGeneratorEinheit)) _
          As System.Collections.Generic.List(Of IGeneratorEinheit)

        ' Only the first call can pass Nothing; every recursive call passes the same list along.
        If p_Module Is Nothing Then p_Module = New List(Of IGeneratorEinheit)
        If Not p_Module.Contains(p_Modul) Then p_Module.Add(p_Modul)

        ' DirectCast throws InvalidCastException if the unit is not a GeneratorEinheitControl.
        If DirectCast(p_Modul, GeneratorEinheitControl).hatLinkenNachbar _
           AndAlso Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar) Then
            p_Module = erweitereReihe(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar, p_Module)
        End If
        If DirectCast(p_Modul, GeneratorEinheitControl).hatRechtenNachbar _
            AndAlso Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar) Then
            p_Module = erweitereReihe(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar, p_Module)
        End If


        Return p_Module
    End Function
End Class
End Namespace
