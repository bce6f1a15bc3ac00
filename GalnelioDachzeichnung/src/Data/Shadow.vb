Option Strict On

Namespace Data
    ''' <summary>
    ''' Shadow cast onto the roof, held as its outline, drawn in its colour.
    ''' </summary>
    Public Class Shadow
        Inherits Item

        Public Property Farbe As Color
    End Class
End Namespace
