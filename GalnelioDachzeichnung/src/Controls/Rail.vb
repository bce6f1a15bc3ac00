Namespace Controls
    ''' <summary>
    ''' Mounting rail on the roof canvas.
    ''' </summary>
    Public Class Rail
        Inherits DachElement

        Public Sub New(ByVal p_PositionInCM As PointF, ByVal p_ScaleFactor As Single, ByVal p_RoofElemente As RoofElemente, ByVal p_Groesse_cm As SizeF, ByVal p_ModulfeldIDList As List(Of Integer), ByVal p_ArtDerSchiene As enumArtDerSchiene)
            MyBase.New(p_PositionInCM, p_ScaleFactor, p_Groesse_cm, p_RoofElemente)
            ModulfeldIDList = p_ModulfeldIDList
            ArtDerSchiene = p_ArtDerSchiene
        End Sub

        Public Property ModulfeldIDList As List(Of Integer)
        Public Property ArtDerSchiene As enumArtDerSchiene

        ''' <summary>
        ''' Size in cm
        ''' </summary>
        Public Property RailSize As SizeF
            Get
                Return Groesse_cm
            End Get
            Set(value As SizeF)
                Groesse_cm = value
            End Set
        End Property

        ''' <summary>
        ''' True when the centre of the fastening point lies on the rail, the rail widened by
        ''' p_Toleranz_cm on every side.
        ''' </summary>
        Public Function schiene_an_position(ByVal p_RafterPoint As RafterPoint, ByVal p_Toleranz_cm As Single) As Boolean
            Dim x As Single = (p_RafterPoint.Left_cm + p_RafterPoint.Right_cm) / 2
            Dim y As Single = (p_RafterPoint.Top_cm + p_RafterPoint.Bottom_cm) / 2
            Return x >= Left_cm - p_Toleranz_cm AndAlso x <= Right_cm + p_Toleranz_cm AndAlso y >= Top_cm - p_Toleranz_cm AndAlso y <= Bottom_cm + p_Toleranz_cm
        End Function

        Protected Overrides ReadOnly Property Farbe As Color
            Get
                Return If(ArtDerSchiene = enumArtDerSchiene.Stuetze, Color.DimGray, Color.Silver)
            End Get
        End Property

    End Class
End Namespace
