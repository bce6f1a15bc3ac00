Imports Galnelio.Gestellsystem.GSysDatas

''' <summary>
''' Die Daten einer Gestellsystem-Berechnung: das Dach, die Module, das gewählte Gestellsystem und
''' die Ergebnisse (Schienen, Befestigungspunkte, Modulfelder und fehlerhafte Module). Sie wird
''' jeder Berechnung ByRef übergeben.
''' </summary>
Public Class GSysData
    Public Property Dachdaten As New DachdatenGSys
    Public Property GewaehltesGestellsystem As New BasisDatenGestellsystem
    Public Property Befestigungsmittel As New BefestigungsmittelGSys
    Public Property ListeAllerPVmodule As New List(Of PVmodulGSys)
    Public Property ListeSchienen As New List(Of GesamtSchieneGSys)

    ''' <summary>
    ''' Die Befestigungspunkte (Dachhaken), Koordinaten in m.
    ''' </summary>
    Public Property ListeBefestigungsMittel As New List(Of Galnelio.Dachzeichnung.Data.RafterPoint)

    ''' <summary>
    ''' Die zuletzt bestimmten Modulfelder; leer, solange sie neu bestimmt werden sollen.
    ''' </summary>
    Public Property listeModulfelderGSys As New List(Of Modulfeld)
    Public Property ListeModuleFehlerhafterKragarm As New List(Of PVmodulGSys)
    Public Property ListePVmoduleMitFehlerhafterStatik As New List(Of PVmodulGSys)

    ''' <summary>
    ''' True (z.B. bei einer Halle), wenn auf jedes Teil der Dachkonstruktion eine Schiene kommt.
    ''' </summary>
    Public Property aufJedeDachkonstruktionBelegen As Boolean

    ''' <summary>
    ''' Abstand zweier Module in einer Reihe (der Klemmabstand des Gestellsystems) in mm.
    ''' </summary>
    Public Function getHorizontalenAbstandZwischenDenModulen_mm() As Decimal
        Return GewaehltesGestellsystem.Klemmabstand_mm
    End Function

    ''' <summary>
    ''' Abstand zweier Modulreihen in mm.
    ''' </summary>
    Public Function getVertikalenAbstandZwischenDenModulen_mm() As Decimal
        Return GewaehltesGestellsystem.AbstandZwischenModulreihen_mm
    End Function

End Class
