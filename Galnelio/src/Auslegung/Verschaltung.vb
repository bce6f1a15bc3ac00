Namespace Galnelio.Auslegung

    ''' <summary>The wiring of a project's PV modules to its inverters, as the main window holds it.</summary>
    Public Class Verschaltung
    End Class

End Namespace
