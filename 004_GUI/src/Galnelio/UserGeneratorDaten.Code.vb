Namespace Galnelio

    Partial Public Class UserGeneratorDaten

        ''' <summary>The program's one roof drawing, which "Dach aktualisieren" gives its outline.</summary>
        Public Property Dach As Galnelio.Dachzeichnung.UserRoofComplete

    End Class

End Namespace
