Namespace Galnelio.Artikel

    ''' <summary>A PV module of the article catalogue, as the module selection hands it on.</summary>
    Public Class PVModul
    End Class

End Namespace
