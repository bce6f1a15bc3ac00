''' <summary>
''' What a mounting-system panel shows: the system written to it with the roof covering given, and
''' the panel's sun angle. A system made from the panel is the one it shows; without the panel's
''' data it is a new system with its defaults.
''' </summary>
Public Class GestellsystemAnzeige

    Public Property Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem
    Public Property Anstellwinkel As Integer
    Public Property Dacheindeckung As Galnelio.Typ.Dacheindeckung

    Public Sub Schreibe(ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung)
        Gestellsystem = p_Gestellsystem
        Dacheindeckung = p_VorGewaehlteDacheineckung
    End Sub

    Public Function Erstelle(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As WelroNo.Dachzeichnung.BaseGestellsystem
        If Not p_DatenVonOberflaecheUbernehmen OrElse Gestellsystem Is Nothing Then Return New WelroNo.Dachzeichnung.BaseGestellsystem()
        Return Gestellsystem
    End Function

End Class
