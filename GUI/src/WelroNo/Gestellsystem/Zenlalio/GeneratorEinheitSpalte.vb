' Collects all units in one vertical column by following upper and lower neighbour links
' recursively from a starting unit, to override the column expansion of the base column class.
Imports System.Drawing.Design
Imports System.Drawing
Imports Galnelio.Typ
Imports Microsoft.VisualBasic.CallType

Imports Galnelio.Dachzeichnung.Controls


Namespace WelroNo.Gestellsystem.Zenlalio
	Public Class GeneratorEinheitSpalte
		Inherits PvGeneratorEinheitSpalte

		#Region "Overrides "
      
		Protected Overrides Function erweitereSpalte(ByVal p_Einheit As IGeneratorEinheit, ByVal p_Einheiten As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)
			If p_Einheiten Is Nothing Then p_Einheiten = New List(Of IGeneratorEinheit)

			' Adding only units not yet in the list keeps it free of duplicates when the starting
			' unit is already there.
			If Not p_Einheiten.Contains(p_Einheit) Then p_Einheiten.Add(p_Einheit)

         If DirectCast(p_Einheit, GeneratorEinheitControl).hatOberenNachbar AndAlso Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar) Then _
             p_Einheiten = erweitereSpalte(DirectCast(DirectCast(p_Einheit, GeneratorEinheitControl).ObererNachbar, IGeneratorEinheit), p_Einheiten)

         ' For a column A above B above C, starting at B, the list is [B]. The upper pass adds A
         ' and stops, because B is already present. The lower pass then adds C, giving [B, A, C].
         If DirectCast(p_Einheit, GeneratorEinheitControl).hatUnterenNachbar AndAlso Not p_Einheiten.Contains(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar) Then _
             p_Einheiten = erweitereSpalte(DirectCast(DirectCast(p_Einheit, GeneratorEinheitControl).UntererNachbar, IGeneratorEinheit), p_Einheiten)

			' The order comes from this walk (the start, then everything above, then below), not
			' from position.
			Return p_Einheiten

		End Function


      
      #End Region


  End Class
End Namespace
