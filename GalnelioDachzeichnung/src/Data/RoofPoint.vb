Option Strict On

Namespace Data
    ''' <summary>
    ''' Corner of the roof outline, held as a single corner point in metres.
    ''' </summary>
    Public Class RoofPoint
        Inherits Item

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal p_ID As Integer, ByVal p_X_m As Single, ByVal p_Y_m As Single)
            MyBase.New(p_ID, String.Empty, New List(Of PointF) From {New PointF(p_X_m, p_Y_m)})
        End Sub

    End Class
End Namespace
