Namespace WelroNo.Artikel

    ''' <summary>
    ''' Adds no members, so everything comes from Galnelio.Artikel.Artikel.
    ''' </summary>
    Public Class Wechselrichter
        Inherits Galnelio.Artikel.Artikel
    End Class

End Namespace
