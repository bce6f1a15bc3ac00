' Collects all units in one horizontal row, starting from a given unit and following its left and
' right neighbour links recursively, to override the row expansion of the base row class.
Imports System.Drawing.Design
Imports System.Drawing
Imports Galnelio.Typ
Imports Microsoft.VisualBasic.CallType

Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem.Zenlalio
	Public Class GeneratorEinheitReihe
		Inherits PvGeneratorEinheitReihe

		#Region "Overrides "
      
		Protected Overrides Function erweitereReihe(ByVal p_Modul As IGeneratorEinheit, ByVal p_Module As List(Of IGeneratorEinheit)) As List(Of IGeneratorEinheit)
			' Passing Nothing starts a new collection. The recursive calls pass the same list on,
			' so every visited unit gathers in one list.
			If p_Module Is Nothing Then p_Module = New List(Of IGeneratorEinheit)

			If Not p_Module.Contains(p_Modul) Then p_Module.Add(p_Modul)

			' The list also records which units were visited, so two neighbours that point at each
			' other are not visited again and again. Each unit must be a GeneratorEinheitControl,
			' or the DirectCast throws.
			If DirectCast(p_Modul, GeneratorEinheitControl).hatLinkenNachbar AndAlso Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar) Then
				p_Module = erweitereReihe(DirectCast(DirectCast(p_Modul, GeneratorEinheitControl).LinkerNachbar, IGeneratorEinheit), p_Module)
			End If

			If DirectCast(p_Modul, GeneratorEinheitControl).hatRechtenNachbar AndAlso Not p_Module.Contains(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar) Then
				p_Module = erweitereReihe(DirectCast(DirectCast(p_Modul, GeneratorEinheitControl).RechterNachbar, IGeneratorEinheit), p_Module)
			End If

			Return p_Module

		End Function

      
      #End Region


  End Class
End Namespace
