Namespace Galnelio.[Interface].Gestellsystem

    ''' <summary>
    ''' A module field of a mounting system; the root IModulFeld adds what the systems do with it.
    ''' </summary>
    Public Interface IModulfeld
    End Interface

End Namespace
