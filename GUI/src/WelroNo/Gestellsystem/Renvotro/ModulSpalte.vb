Namespace WelroNo.Gestellsystem.Renvotro

    ''' <summary>
    ''' A module in a column of a Renvotro field, its edges in mm.
    ''' </summary>
    Public Class ModulSpalte
        Public Property X_Links_mm As Double
        Public Property X_Rechts_mm As Double
        Public Property Y_Oben_mm As Double
        Public Property Y_Unten_mm As Double
    End Class

    ''' <summary>
    ''' A module in a row of a Renvotro field, its edges in mm.
    ''' </summary>
    Public Class ModulReihe
        Inherits ModulSpalte
    End Class

End Namespace
