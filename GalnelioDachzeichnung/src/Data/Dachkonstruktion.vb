Option Strict On

Namespace Data
    ''' <summary>
    ''' Beam of the roof structure under the modules (rafter, purlin, batten).
    ''' </summary>
    Public Class Dachkonstruktion
        Inherits ItemMitArt(Of ArtDerRegions)
    End Class
End Namespace
