Option Strict On

Namespace Data
    ''' <summary>
    ''' Object on the roof that modules must leave free (dormer, chimney, window, ...).
    ''' </summary>
    Public Class Dachobjekt
        Inherits ItemMitArt(Of enumDisturbObjektType)

        ''' <summary>
        ''' Höhe über dem Dach [m], die einen Schatten wirft; Nothing für ein Objekt in der Dachfläche
        ''' </summary>
        Public Property Hoehe_m As Decimal?
    End Class
End Namespace
