Imports Galnelio.Auslegung

Namespace GUI.PVSpeicher
Partial Public Class UserPVSpeicherErgebnis
    Inherits Galnelio.UserControl
    Implements Galnelio.Navigation.IControlUserMainFrame, Galnelio.Controls.IReloadable

''' <summary>
''' Handlers receive a schreibeWerte callback to invoke themselves; since it takes the result list
''' ByRef, the callback can replace the caller's list reference.
''' </summary>
Public Delegate Sub schreibeProjektWerteAufDieGuiEventHandler(ByVal sender As Object, ByVal func As UserPVSpeicherErgebnis.schreibeWerte)
''' <summary>
''' f&#252;r die beiden Berichtsknoefe angepasste CallBack
''' </summary>
''' <param name="obj">Ergebnis Objekt</param>
''' <param name="p_AktuelleKombination">Kombination welche aktuell angezeigt wird</param>
''' <remarks></remarks>
Public Delegate Sub schreibeWerte(ByRef obj As Kombination.DataList, ByVal p_AktuelleKombination As Kombination.Data)

End Class
End Namespace
