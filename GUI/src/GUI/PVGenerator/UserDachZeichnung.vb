' Declares the delegate types nested in the UserDachZeichnung control, which derives from
' Galnelio.UserControl and implements the main-frame and reloadable interfaces. Each delegate
' fixes a callback signature. Several pass ByRef arguments, so a handler can replace the caller's
' variable, and one takes another delegate as its callback.
Imports Galnelio
Imports Galnelio.Dachzeichnung
Imports GUI.PVGenerator
Imports GUI.PVGenerator.Control.Komponente
Imports Galnelio.Dachzeichnung.Controls
Imports Galnelio.Dachzeichnung.Data
Imports Galnelio.Interface
Imports Galnelio.Typ
Imports GUI.PVGenerator.Control

Namespace GUI.PVGenerator
 Partial Public Class UserDachZeichnung
        Inherits Galnelio.UserControl
        Implements Galnelio.Navigation.IControlUserMainFrame, Galnelio.Controls.IReloadable

        Public Delegate Sub eventDachobjektAnzahlChangedEventHandler(ByVal p_AnzahlDachobjekte As Integer)
        Public Delegate Sub eventIShadyAnzahlChangedEventHandler(ByVal p_AnzahlIShady As Integer)
        Public Delegate Sub eventWaitingStatusChangedEventHandler(ByVal waiting As Boolean)
        Public Delegate Sub eventDachdatenSpeichernEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal p_DatenDachzeichnung As Galnelio.Dachzeichnung.Data.Dachzeichnung)
        ''' <summary>
        ''' userDach is ByRef, so a handler can swap the control the caller holds; func is a
        ''' schreibeWerte delegate the handler can invoke with a Projekt.
        ''' </summary>
        Public Delegate Sub eventGeneratorDatenHolenEventHandler(ByVal sender As Object, ByRef userDach As UserDachZeichnung, ByVal func As schreibeWerte)
        Public Delegate Sub eventGeneratorDatenSchreibenEventHandler(ByVal sender As Object, ByRef userDach As UserDachZeichnung)
        ''' <summary>
        ''' Carries the module count together with the roofID it belongs to, and neuBerechnen passes
        ''' the caller's flag on unchanged.
        ''' </summary>
        Public Delegate Sub eventModulAnzahlChangedEventHandler(ByVal p_anzModule As Integer, ByVal roofID As Integer, ByVal neuBerechnen As Boolean)
        Public Delegate Sub eventUserDachzeichnungVerlaufHatSichGeaendertEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal p_vor As Boolean, ByVal p_zurueck As Boolean)
        Public Delegate Sub zeigeStoerObjektEigenschaftenAnEventHandler(ByVal sender As Object, ByVal p_obj As Dachobjekt)
        ''' <summary>
        ''' Unlike most handlers here, sender is typed as Dachobjekt and passed ByRef, so the
        ''' handler can reassign the selected object.
        ''' </summary>
        Public Delegate Sub eventSelectedPVDisturbObjectChangedEventHandler(ByRef sender As Dachobjekt, ByVal p_RoofElemente As RoofElemente)
        Public Delegate Sub WartungsgangChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByRef r_wartungsang As Wartungsgang)
    Public Delegate Sub ShowHideSubNavUserRoofPointPosition_UserDachEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal p_show As Boolean)
        Public Delegate Sub SelectedModulChangedEventHandler(ByRef sender As Galnelio.Dachzeichnung.Controls.PVModul, ByVal p_AnzahlSelectedPVModule As Integer, ByVal p_RoofElemente As RoofElemente)
        ''' <summary>
        ''' Not event-shaped: Projekt goes by value, but roof and modulfeld go by reference, so the
        ''' target may replace either one.
        ''' </summary>
        Public Delegate Sub Statikberechnen(ByVal projekt As Projekt, ByRef roof As UserRoofComplete, ByRef modulfeld As Galnelio.Dachzeichnung.Controls.ModulField)
        Public Delegate Sub addModuleVollEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Delegate Sub addModuleNichtVollEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ''' <summary>
        ''' Takes no arguments, so handlers receive no sender or event data.
        ''' </summary>
        Public Delegate Sub verschiebenNichtMoeglichEventHandler()
        Public Delegate Sub schreibeWerte(ByVal sender As Object, ByVal obj As Projekt)
    End Class
End Namespace
