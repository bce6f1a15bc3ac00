Option Strict Off

Imports System.Linq.Enumerable
Imports System.Xml.Serialization
Imports Galnelio.Auslegung
Imports Galnelio.Auslegung.Kombination
Imports Galnelio.Typ
Imports Galnelio.Helper
Imports Galnelio.Interface.Elektrik
Imports Galnelio.Interface
Imports Galnelio.Artikel
Imports Galnelio.Auslegung.Anschlussklemme
Imports GalneLio.Auslegung.Verkabelung


Partial Public Class Projekt
    Implements IXmlSerializable

    ''' <summary>
    ''' Beinhaltet die Projektinformationen der aktuellen Kombination.
    ''' </summary>
    Public Property Kombination() As Galnelio.Auslegung.Kombination.DataList

End Class
