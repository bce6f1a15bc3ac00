' Declares paired generator-unit interfaces: the Controls side gives bounds in centimetres, corner
' points and module groups, and the Data side carries an ID. Each side converts to the other
' through getData or getControl, given the other side's modules. Each also has
' NachEinlesenAufrufen for its own module type.
Imports System.Xml.Serialization
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Dachzeichnung.Data

Namespace Controls
Public Interface IGeneratorEinheit
	ReadOnly Property Top_cm As Single
	ReadOnly Property Bottom_cm As Single
	ReadOnly Property Left_cm As Single
	ReadOnly Property Right_cm As Single
	ReadOnly Property Width_cm As Single
	ReadOnly Property Height_cm As Single
	ReadOnly Property PV_Module As IList(Of PVModul)
	ReadOnly Property ZusammengehoerigeElemente As IList(Of IList(Of PVModul))
	ReadOnly Property Eckpunkte_cm As PointF()
	Function getData(ByVal pvmodule As IEnumerable(Of Data.PVModul)) As Data.IGeneratoreinheit
	Sub NachEinlesenAufrufen(ByVal pvmodule As IEnumerable(Of PVModul))
End Interface
End Namespace

Namespace Data
''' <summary>
''' Inheriting IXmlSerializable makes implementers write their own GetSchema, ReadXml and WriteXml.
''' </summary>
Public Interface IGeneratoreinheit
	Inherits System.Xml.Serialization.IXmlSerializable

	Function getControl(ByVal pvmodule As IEnumerable(Of Controls.PVModul)) As Controls.IGeneratorEinheit

	ReadOnly Property ID As Integer
	Property PV_Module As IList(Of PVModul)
	ReadOnly Property ZusammengehoerigeElemente As IList(Of IList(Of PVModul))
	Sub NachEinlesenAufrufen(ByVal pvmodule As IEnumerable(Of PVModul))
End Interface
End Namespace
