Namespace Galnelio.Typ

    ''' <summary>
    ''' Kind of mounting system, as a typed value.
    ''' </summary>
    Public Class GestellsystemArt
        Inherits Base
    End Class

End Namespace
