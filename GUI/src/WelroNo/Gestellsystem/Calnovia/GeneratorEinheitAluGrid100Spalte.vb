' Gathers a vertical column of grid-100 units by following upper and lower neighbour links from
' one unit, mirroring the row walk but through the column hook of the base column class.
Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.Calnovia

Public Class GeneratorEinheitAluGrid100Spalte
    Inherits PvGeneratorEinheitSpalte


    Protected Overrides Function erweitereSpalte(ByVal p_Einheit As Galnelio.Dachzeichnung.Controls.IGeneratorEinheit, ByVal p_Einheiten As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)) As System.Collections.Generic.List(Of Galnelio.Dachzeichnung.Controls.IGeneratorEinheit)
        If p_Einheiten Is Nothing Then p_Einheiten = New List(Of IGeneratorEinheit)
        If Not p_Einheiten.Contains(p_Einheit) Then p_Einheiten.Add(p_Einheit) 'Sicherstellen dass Modul dabei ist
        Dim EinheitA As GeneratorEinheitAluGrid100Control = CType(p_Einheit, GeneratorEinheitAluGrid100Control)
        ' Recursion passes the same list along, so units added deeper are already visible to the
        ' Contains checks here and no unit is listed twice.
        If EinheitA.hatOberenNachbar AndAlso Not p_Einheiten.Contains(EinheitA.ObererNachbar) Then p_Einheiten = erweitereSpalte(EinheitA.ObererNachbar, p_Einheiten)
        If EinheitA.hatUnterenNachbar AndAlso Not p_Einheiten.Contains(EinheitA.UntererNachbar) Then p_Einheiten = erweitereSpalte(EinheitA.UntererNachbar, p_Einheiten)
        Return p_Einheiten
    End Function

End Class

End Namespace
