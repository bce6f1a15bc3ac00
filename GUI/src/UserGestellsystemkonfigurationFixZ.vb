Namespace WelroNo.Gestellsystem.Calnovia

    ''' <summary>The parameters of a Fix-Z mounting system.</summary>
    Public Class FixZParameter

        ''' <summary>The kinds of Fix-Z system.</summary>
        Public Enum System
            FixZ7
        End Enum

    End Class

End Namespace

Namespace Galnelio

    ''' <summary>
    ''' The configuration of a Fix-Z mounting system on the Calnovia panels: the system, its tilt
    ''' angle, the minimum distance and the distance of its supports, for the roof covering given.
    ''' </summary>
    Public Class UserGestellsystemkonfigurationFixZ
        Inherits Galnelio.UserControl

        Public Property FixZSystem As WelroNo.Gestellsystem.Calnovia.FixZParameter.System
        Public Property Anstellwinkel As Double
        Public Property Mindestabstand As Double
        Public Property Stuetzenabstand As Double
        Public Property Dacheindeckung As Galnelio.Typ.Dacheindeckung

    End Class

End Namespace

''' <summary>The Galnelio.UserGestellsystemkonfigurationFixZ under the name that the load page uses.</summary>
Public Class UserGestellsystemkonfigurationFixZ
    Inherits Galnelio.UserGestellsystemkonfigurationFixZ
End Class
