Partial Public Class UserStoerobjekt

    ''' <summary>The program's one roof drawing, on which "Übernehmen" puts the obstacle.</summary>
    Public Property Dach As Galnelio.Dachzeichnung.UserRoofComplete

End Class
