''' <summary>
''' Ballast laid on a module of an elevated mounting system, with how it is shown on the roof.
''' </summary>
Public Class Ballastierung
    Public Property Gewicht As Double
    ''' <summary>
    ''' The same value as Gewicht, in kg.
    ''' </summary>
    Public Property Gewicht_kg As Double
        Get
            Return Gewicht
        End Get
        Set(value As Double)
            Gewicht = value
        End Set
    End Property
    Public Property Zuordnung As String
    Public Property Beschriftung As String
    Public Property Farbe As Color
End Class
