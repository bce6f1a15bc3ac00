Option Strict On

Namespace Data
    ''' <summary>
    ''' Object on the roof that modules must leave free (dormer, chimney, window, ...).
    ''' </summary>
    Public Class Dachobjekt
        Inherits ItemMitArt(Of enumDisturbObjektType)
    End Class
End Namespace
