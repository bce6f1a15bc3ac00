Option Strict On

Namespace Data
    ''' <summary>
    ''' Flashing sheet around the modules.
    ''' </summary>
    Public Class Verblechung
        Inherits ItemMitArt(Of ArtDerVerblechung)
    End Class
End Namespace
