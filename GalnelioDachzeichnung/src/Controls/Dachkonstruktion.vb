Namespace Controls
    ''' <summary>
    ''' Beam of the roof structure (rafter, purlin, batten) on the roof canvas.
    ''' </summary>
    Public Class Dachkonstruktion
        Inherits DachElement

        Public Sub New(ByVal p_PositionInCM As PointF, ByVal p_ScaleFactor As Single, ByVal p_Groesse_cm As SizeF, ByVal p_Art As ArtDerRegions)
            MyBase.New(p_PositionInCM, p_ScaleFactor, p_Groesse_cm)
            ArtDerDachkonstruktion = p_Art
        End Sub

        Public Property ArtDerDachkonstruktion As ArtDerRegions

        ''' <summary>
        ''' Upper edge of the beam, or with p_Aussenkante False its centre line [cm]
        ''' </summary>
        Public Overloads ReadOnly Property Top_cm(ByVal p_Aussenkante As Boolean) As Single
            Get
                Return If(p_Aussenkante, MyBase.Top_cm, (MyBase.Top_cm + MyBase.Bottom_cm) / 2)
            End Get
        End Property

        ''' <summary>
        ''' Lower edge of the beam, or with p_Aussenkante False its centre line [cm]
        ''' </summary>
        Public Overloads ReadOnly Property Bottom_cm(ByVal p_Aussenkante As Boolean) As Single
            Get
                Return If(p_Aussenkante, MyBase.Bottom_cm, (MyBase.Top_cm + MyBase.Bottom_cm) / 2)
            End Get
        End Property

        Protected Overrides ReadOnly Property Farbe As Color
            Get
                Return Color.BurlyWood
            End Get
        End Property

    End Class
End Namespace
