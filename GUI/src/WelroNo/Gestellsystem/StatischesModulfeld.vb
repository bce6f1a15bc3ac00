Imports Galnelio.Dachzeichnung
Imports Galnelio.Dachzeichnung.Controls

Namespace WelroNo.Gestellsystem

    ''' <summary>
    ''' Module field of a mounting system that the program calculates itself
    ''' (BerechnungsModus.StatischesModulfeld): the modules of a roof canvas with the rails,
    ''' supports and base rails that the system sets for them.
    ''' </summary>
    Public MustInherit Class StatischesModulfeld

        Public Sub New(ByVal p_RoofElemente As RoofElemente, ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem)
            RoofElemente = p_RoofElemente
            Gestellsystem = p_Gestellsystem
            PvModule = p_RoofElemente.PVModule
            DachKonstruktionen = p_RoofElemente.Dachkonstruktionen
        End Sub

        ''' <summary>
        ''' Sets the system's rails, supports and ballast for the modules.
        ''' </summary>
        Public MustOverride Sub setzeGestellsystem()

        Public Property Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem
        Public Property RoofElemente As RoofElemente
        Public Property PvModule As List(Of PVModul)
        Public Property DachKonstruktionen As List(Of Controls.Dachkonstruktion)
        Public Property Schienen As New List(Of Rail)
        Public Property Stuetzen As New List(Of Rail)
        Public Property GrundSchienen As New List(Of Rail)
        Public Property nachLinksVerlaengertePvms As New List(Of PVModul)
        Public Property nachRechtsVerlaengertePvms As New List(Of PVModul)
        Public Property nachObenVerlaengertePvms As New List(Of PVModul)
        Public Property nachUntenVerlaengertePvms As New List(Of PVModul)
        Public Property ModulausrichtungHochkant As Boolean
        Public Property DachKonstruktionenAusrichtungVertikal As Boolean
        Public Property AlternativeBallastierung As Boolean
        Public Property DatenZeichnung As WelroNo.Dachzeichnung.DatenDachzeichnung
        ''' <summary>
        ''' Left and upper edge of the field on the roof [m]
        ''' </summary>
        Public Property Links_m As Decimal
        Public Property Oben_m As Decimal

        Public ReadOnly Property UserRoofComplete As UserRoofComplete
            Get
                Return RoofElemente.parentRoof
            End Get
        End Property

        ''' <summary>
        ''' Pixel je cm of the canvas
        ''' </summary>
        Public ReadOnly Property Skalierungsfaktor As Single
            Get
                Return RoofElemente.ScaleFactor
            End Get
        End Property

        Public ReadOnly Property Skalierung As Single
            Get
                Return Skalierungsfaktor
            End Get
        End Property

        ''' <summary>
        ''' The roof canvas the field lies on, under the names the systems use
        ''' </summary>
        Public ReadOnly Property Dachflaeche As RoofElemente
            Get
                Return RoofElemente
            End Get
        End Property

        Public ReadOnly Property Parent As RoofElemente
            Get
                Return RoofElemente
            End Get
        End Property

        ''' <summary>
        ''' The beam of the kind p_Art nearest to p_Pos_cm outwards (see
        ''' GestellsystemFunktionen.getDachkonstruktionLautPos).
        ''' </summary>
        Protected Function getDachkonstruktionLautPos(ByVal p_Pos_cm As Single, ByVal p_Anfang As Boolean, ByVal p_Vertikal As Boolean, ByVal p_Art As ArtDerRegions) As Controls.Dachkonstruktion
            Return GestellsystemFunktionen.getDachkonstruktionLautPos(DachKonstruktionen.Where(Function(dk) dk.ArtDerDachkonstruktion = p_Art).ToList(), p_Pos_cm, p_Anfang, p_Vertikal, Nothing)
        End Function

        Protected Function getModultraegerUnterModul(ByVal p_Modul As PVModul) As List(Of Rail)
            Return GestellsystemFunktionen.getModultraegerUnterModul(Schienen, p_Modul)
        End Function

        ''' <summary>
        ''' The base rails under the module that run across the beams.
        ''' </summary>
        Protected Function getGrundtraegerUnterModul(ByVal p_Modul As PVModul) As List(Of Rail)
            Dim richtung As Galnelio.Typ.Richtung = If(DachKonstruktionenAusrichtungVertikal, Galnelio.Typ.Richtung.Links, Galnelio.Typ.Richtung.Oben)
            Return GestellsystemFunktionen.getGrundtraegerUnterModul(GrundSchienen, p_Modul, richtung, 1)
        End Function

        ''' <summary>
        ''' Lays a base rail of the two-dimensional rail width along the beam under the modules.
        ''' </summary>
        Protected Sub setzeGrundSchienenParalellZurDk(ByVal p_Dk As Controls.Dachkonstruktion, ByVal p_Module As List(Of PVModul))
            GestellsystemFunktionen.setzeGrundSchienenParalellZurDk(p_Dk, p_Module, GrundSchienen, Gestellsystem.SchienenbreiteZweindimensional_m, DatenZeichnung.BreiteDachkonstruktion_cm / 100, Skalierungsfaktor, RoofElemente, DachKonstruktionenAusrichtungVertikal, 0)
        End Sub

    End Class

End Namespace
