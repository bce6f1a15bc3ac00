Namespace Galnelio.Statik

    ''' <summary>
    ''' Table of the static values of a hook.
    ''' </summary>
    Public Class StatikWerteTabelle
    End Class

    ''' <summary>
    ''' The statics' view of a PV module.
    ''' </summary>
    Public Class PVModul
        Public Property Rahmenhoehe_mm As Decimal
    End Class

End Namespace

Namespace Galnelio

    Public Module Konstanten_Statik
        ''' <summary>
        ''' Length of a PV module as the rail planning counts it [cm]
        ''' </summary>
        Public Const LaengeEinesPVModuls As Single = 170
    End Module

End Namespace
