Namespace Galnelio.Typ

    ''' <summary>
    ''' System of units that values are shown in, as a typed value.
    ''' </summary>
    Public Class Einheitensystem
        Inherits Base
    End Class

End Namespace
