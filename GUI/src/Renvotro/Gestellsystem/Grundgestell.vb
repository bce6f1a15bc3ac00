Namespace Renvotro.Gestellsystem

    ''' <summary>
    ''' Base frame of the Renvotro Triton system.
    ''' </summary>
    Public Class Grundgestell
        ''' <summary>
        ''' Tilt of the modules [°]: 10 or 15
        ''' </summary>
        Public Property Aufstellwinkel As Integer = 10
        ''' <summary>
        ''' How far the ground rails reach beyond the modules [m]
        ''' </summary>
        Public Property BodenUeberstand As Decimal
        ''' <summary>
        ''' Gap between modules side by side [m]
        ''' </summary>
        Public Property Modulabstand_m As Decimal
    End Class

End Namespace
