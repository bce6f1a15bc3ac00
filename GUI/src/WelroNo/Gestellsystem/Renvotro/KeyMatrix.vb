Namespace WelroNo.Gestellsystem.Renvotro

    ''' <summary>
    ''' Ballast class of a module: its zone, row and place in the row.
    ''' </summary>
    Public Structure KeyMatrix
        Public Zone As Global.Renvotro.Gestellsystem.Ballastberechnung.Zone
        Public Reihe As Global.Renvotro.Gestellsystem.Ballastberechnung.Reihe
        Public Modul As Global.Renvotro.Gestellsystem.Ballastberechnung.Modul
    End Structure

End Namespace
