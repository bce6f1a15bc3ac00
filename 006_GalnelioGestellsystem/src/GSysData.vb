Imports Galnelio.Gestellsystem.GSysDatas

''' <summary>
''' Die Daten einer Gestellsystem-Berechnung: das Dach, die Module, das gewählte Gestellsystem und
''' die Ergebnisse (Schienen, Befestigungspunkte, Modulfelder und fehlerhafte Module). Sie wird
''' jeder Berechnung ByRef übergeben.
''' </summary>
Public Class GSysData
    Private m_Dachdaten As New DachdatenGSys
    Private m_GewaehltesGestellsystem As New BasisDatenGestellsystem
    Private m_Befestigungsmittel As New BefestigungsmittelGSys
    Private m_ListeAllerPVmodule As New List(Of PVmodulGSys)
    Private m_ListeSchienen As New List(Of GesamtSchieneGSys)
    Private m_ListeBefestigungsMittel As New List(Of Galnelio.Dachzeichnung.Data.RafterPoint)
    Private m_listeModulfelderGSys As New List(Of Modulfeld)
    Private m_ListeModuleFehlerhafterKragarm As New List(Of PVmodulGSys)
    Private m_ListePVmoduleMitFehlerhafterStatik As New List(Of PVmodulGSys)
    Private m_aufJedeDachkonstruktionBelegen As Boolean = False

    Public Property Dachdaten() As DachdatenGSys
        Get
            Return m_Dachdaten
        End Get
        Set(ByVal value As DachdatenGSys)
            m_Dachdaten = value
        End Set
    End Property

    Public Property GewaehltesGestellsystem() As BasisDatenGestellsystem
        Get
            Return m_GewaehltesGestellsystem
        End Get
        Set(ByVal value As BasisDatenGestellsystem)
            m_GewaehltesGestellsystem = value
        End Set
    End Property

    Public Property Befestigungsmittel() As BefestigungsmittelGSys
        Get
            Return m_Befestigungsmittel
        End Get
        Set(ByVal value As BefestigungsmittelGSys)
            m_Befestigungsmittel = value
        End Set
    End Property

    Public Property ListeAllerPVmodule() As List(Of PVmodulGSys)
        Get
            Return m_ListeAllerPVmodule
        End Get
        Set(ByVal value As List(Of PVmodulGSys))
            m_ListeAllerPVmodule = value
        End Set
    End Property

    Public Property ListeSchienen() As List(Of GesamtSchieneGSys)
        Get
            Return m_ListeSchienen
        End Get
        Set(ByVal value As List(Of GesamtSchieneGSys))
            m_ListeSchienen = value
        End Set
    End Property

    ''' <summary>
    ''' Die Befestigungspunkte (Dachhaken), Koordinaten in m.
    ''' </summary>
    Public Property ListeBefestigungsMittel() As List(Of Galnelio.Dachzeichnung.Data.RafterPoint)
        Get
            Return m_ListeBefestigungsMittel
        End Get
        Set(ByVal value As List(Of Galnelio.Dachzeichnung.Data.RafterPoint))
            m_ListeBefestigungsMittel = value
        End Set
    End Property

    ''' <summary>
    ''' Die zuletzt bestimmten Modulfelder; leer, solange sie neu bestimmt werden sollen.
    ''' </summary>
    Public Property listeModulfelderGSys() As List(Of Modulfeld)
        Get
            Return m_listeModulfelderGSys
        End Get
        Set(ByVal value As List(Of Modulfeld))
            m_listeModulfelderGSys = value
        End Set
    End Property

    Public Property ListeModuleFehlerhafterKragarm() As List(Of PVmodulGSys)
        Get
            Return m_ListeModuleFehlerhafterKragarm
        End Get
        Set(ByVal value As List(Of PVmodulGSys))
            m_ListeModuleFehlerhafterKragarm = value
        End Set
    End Property

    Public Property ListePVmoduleMitFehlerhafterStatik() As List(Of PVmodulGSys)
        Get
            Return m_ListePVmoduleMitFehlerhafterStatik
        End Get
        Set(ByVal value As List(Of PVmodulGSys))
            m_ListePVmoduleMitFehlerhafterStatik = value
        End Set
    End Property

    ''' <summary>
    ''' True (z.B. bei einer Halle), wenn auf jedes Teil der Dachkonstruktion eine Schiene kommt.
    ''' </summary>
    Public Property aufJedeDachkonstruktionBelegen() As Boolean
        Get
            Return m_aufJedeDachkonstruktionBelegen
        End Get
        Set(ByVal value As Boolean)
            m_aufJedeDachkonstruktionBelegen = value
        End Set
    End Property

    ''' <summary>
    ''' Abstand zweier Module in einer Reihe (der Klemmabstand des Gestellsystems) in mm.
    ''' </summary>
    Public Function getHorizontalenAbstandZwischenDenModulen_mm() As Decimal
        Return m_GewaehltesGestellsystem.Klemmabstand_mm
    End Function

    ''' <summary>
    ''' Abstand zweier Modulreihen in mm.
    ''' </summary>
    Public Function getVertikalenAbstandZwischenDenModulen_mm() As Decimal
        Return m_GewaehltesGestellsystem.AbstandZwischenModulreihen_mm
    End Function

End Class
