Imports System.Collections.Generic
Imports System.IO
Imports Galnelio.Wirtschaftlichkeit

''' <summary>
''' The program's settings for the economics part: the feed-in tariff file that ships beside the
''' program, the text lookup and the text prefixes. The program creates it once at its start
''' (New WirtschaftlichkeitInit()); InitKlasse.Init then holds it.
''' </summary>
Public Class WirtschaftlichkeitInit
    Inherits InitKlasse

    Public Overrides Function GetPfadEinspeiseverguetungsdatei() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Einspeiseverguetungsdaten.xml")
    End Function

    Public Overrides Function GetText() As delegateGetText
        Return AddressOf Galnelio.Sprache.Sprache.getText
    End Function

    Public Overrides Function GetPrefix() As List(Of String)
        Return New List(Of String)()
    End Function

End Class
