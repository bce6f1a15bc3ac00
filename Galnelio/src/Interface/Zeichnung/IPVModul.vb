Namespace Galnelio.[Interface].Zeichnung

    ''' <summary>
    ''' The PV module type that a roof drawing is laid out with.
    ''' </summary>
    Public Interface IPVModul
    End Interface

End Namespace
