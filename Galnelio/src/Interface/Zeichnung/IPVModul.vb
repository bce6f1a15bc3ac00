Namespace Galnelio.[Interface].Zeichnung

    ''' <summary>
    ''' The PV module type that a roof drawing is laid out with.
    ''' </summary>
    Public Interface IPVModul
        ''' <summary>Length of the module [mm]: its long side.</summary>
        ReadOnly Property Laenge_mm As Decimal
        ''' <summary>Width of the module [mm]: its short side.</summary>
        ReadOnly Property Breite_mm As Decimal
    End Interface

End Namespace
