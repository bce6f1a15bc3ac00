Namespace RALLATIX.Artikel

    ''' <summary>
    ''' Adds no members; the distinct type alone sets RALLATIX rails apart.
    ''' </summary>
    Public Class Schiene
        Inherits Galnelio.Artikel.Schiene
    End Class

End Namespace
