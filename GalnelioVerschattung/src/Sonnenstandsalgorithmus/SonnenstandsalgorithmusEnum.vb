Namespace Sonnenstandsalgorithmus
    ''' <summary>
    ''' Aufzählung alle zur Verfügung stehenden Sonnenstandsalgorithmen
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class SonnenstandsalgorithmusEnum

        ''' <summary>
        ''' Private constructor, because the class only exposes shared properties and is never
        ''' instantiated.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Liefert den Sonnenstandsalgorithmus der SunAE
        ''' </summary>
        Public Shared ReadOnly Property SUNAE() As Sonnenstandsalgorithmus
            Get
                ' Each access returns a new instance, so callers never share one algorithm object.
                Return New SUNAE
            End Get
        End Property

        ''' <summary>
        ''' Liefert den Sonnenstandsalgorithmus DIN5034Teil2
        ''' </summary>
        Public Shared ReadOnly Property DIN5034TEIL2() As Sonnenstandsalgorithmus
            Get
                Return New DIN5034Teil2
            End Get
        End Property
        ''' <summary>
        ''' Liefert den Sonnenstandsalgorithmus SOLPOS
        ''' </summary>
        Public Shared ReadOnly Property SOLPOS() As Sonnenstandsalgorithmus
            Get
                Return New SolPos
            End Get
        End Property
    End Class
End Namespace
