Namespace Controls
    ''' <summary>
    ''' Fastening point on the roof canvas, where a rail is fixed to the roof structure.
    ''' </summary>
    Public Class RafterPoint
        Inherits DachElement

        Public Sub New(ByVal p_PositionInCM As PointF, ByVal p_ScaleFactor As Single, ByVal p_Groesse_cm As SizeF)
            MyBase.New(p_PositionInCM, p_ScaleFactor, p_Groesse_cm)
        End Sub

        Protected Overrides ReadOnly Property Farbe As Color
            Get
                Return Color.DarkRed
            End Get
        End Property

    End Class
End Namespace
