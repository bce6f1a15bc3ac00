Namespace Galnelio.Helper

    ''' <summary>
    ''' Degree and radian conversion. Its name hides System.Math in files that import Galnelio.Helper,
    ''' so it also carries the System.Math members that those files call.
    ''' </summary>
    Public NotInheritable Class Math

        Public Const PI As Double = System.Math.PI

        Private Sub New()
        End Sub

        ''' <summary>Degrees to radians.</summary>
        Public Shared Function rad(ByVal grad As Double) As Double
            Return grad * PI / 180.0
        End Function

        ''' <summary>Radians to degrees.</summary>
        Public Shared Function grad(ByVal rad As Double) As Double
            Return rad * 180.0 / PI
        End Function

        Public Shared Function Abs(ByVal value As Single) As Single
            Return System.Math.Abs(value)
        End Function

        Public Shared Function Abs(ByVal value As Double) As Double
            Return System.Math.Abs(value)
        End Function

        Public Shared Function Abs(ByVal value As Decimal) As Decimal
            Return System.Math.Abs(value)
        End Function

        Public Shared Function Round(ByVal value As Double, ByVal digits As Integer) As Double
            Return System.Math.Round(value, digits)
        End Function

        Public Shared Function Round(ByVal value As Decimal, ByVal digits As Integer) As Decimal
            Return System.Math.Round(value, digits)
        End Function

    End Class

End Namespace
