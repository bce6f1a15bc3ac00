Namespace Galnelio.Typ

    ''' <summary>
    ''' Kind of roof structure that the modules are fixed to, as a typed value.
    ''' </summary>
    Public Class Dachkonstruktion
        Inherits Base
    End Class

End Namespace
