Option Strict On

Namespace Data
    ''' <summary>
    ''' Shadow cast onto the roof, held as its outline.
    ''' </summary>
    Public Class Shadow
        Inherits Item
    End Class
End Namespace
