Namespace Galnelio.Typ

    ''' <summary>
    ''' Roof covering, as a typed value.
    ''' </summary>
    Public Class Dacheindeckung
        Inherits Base
    End Class

End Namespace
