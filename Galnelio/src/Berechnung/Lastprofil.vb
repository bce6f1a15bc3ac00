Namespace Galnelio.Berechnung.Elektrik.Lastprofil

    ''' <summary>The load profile of a consumer, as the consumption page holds it.</summary>
    Public Class Lastprofil_Data
    End Class

End Namespace
