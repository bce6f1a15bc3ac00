''' <summary>
''' What a mounting-system panel shows: the system written to it with the sun angle and the roof
''' covering given, and the dialog that hosts it. A system made from the panel is the one it shows,
''' with the panel's angle; without the panel's data it is a new system with its defaults.
''' </summary>
Public Class GestellsystemAnzeige

    Public Property Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem
    Public Property Anstellwinkel As Integer
    Public Property Dacheindeckung As Galnelio.Typ.Dacheindeckung
    Public Property Parent As FrmGestellsystem

    Public Sub Schreibe(ByVal p_Gestellsystem As WelroNo.Dachzeichnung.BaseGestellsystem, ByVal p_SonnenEinfallwinkelGrad As Integer, ByVal p_VorGewaehlteDacheineckung As Galnelio.Typ.Dacheindeckung)
        Gestellsystem = p_Gestellsystem
        Anstellwinkel = p_SonnenEinfallwinkelGrad
        Dacheindeckung = p_VorGewaehlteDacheineckung
    End Sub

    Public Function Erstelle(ByVal p_DatenVonOberflaecheUbernehmen As Boolean) As WelroNo.Dachzeichnung.BaseGestellsystem
        If Not p_DatenVonOberflaecheUbernehmen OrElse Gestellsystem Is Nothing Then Return New WelroNo.Dachzeichnung.BaseGestellsystem()
        Return Gestellsystem
    End Function

End Class
