Namespace Controls
    ''' <summary>
    ''' PV module on the roof canvas. Its neighbours are the modules of the same canvas that touch
    ''' one of its edges (gap below 5 cm) and overlap it along that edge.
    ''' </summary>
    Public Class PVModul
        Inherits DachElement

        ''' <summary>
        ''' Largest gap between two modules that still count as neighbours [cm]
        ''' </summary>
        Private Const NachbarAbstand_cm As Single = 5

        Public Sub New(ByVal p_PositionInCM As PointF, ByVal p_ScaleFactor As Single, ByVal p_RoofElemente As RoofElemente, ByVal p_Groesse_cm As SizeF)
            MyBase.New(p_PositionInCM, p_ScaleFactor, p_Groesse_cm, p_RoofElemente)
        End Sub

        Public Property VerlaengernMoeglich As VerlaengerungsMoeglichkeiten
        Public Property Generator As IGeneratorEinheit
        Public Property ModulNummer As Integer
        Public Property Ballastierung As Ballastierung
        ''' <summary>
        ''' Hidden for good (a gap in the field), still counted as a neighbour.
        ''' </summary>
        Public Property BFixAusblenden As Boolean
        ''' <summary>
        ''' Hidden because it lies in shade, still counted as a neighbour.
        ''' </summary>
        Public Property BVerschattungAusblenden As Boolean

        Public ReadOnly Property Position As PointF
            Get
                Return PositionInCM
            End Get
        End Property

        ''' <summary>
        ''' Row of the module on the canvas, counted from 0 at the top: modules with the same Top_cm
        ''' form a row.
        ''' </summary>
        Public ReadOnly Property Reihe As Integer
            Get
                If Dachflaeche Is Nothing Then Return 0
                Return Dachflaeche.PVModule.Select(Function(m) m.Top_cm).Distinct().Count(Function(top) top < Top_cm)
            End Get
        End Property

        ''' <summary>
        ''' Column of the module on the canvas, counted from 0 at the left: modules with the same
        ''' Left_cm form a column.
        ''' </summary>
        Public ReadOnly Property Spalte As Integer
            Get
                If Dachflaeche Is Nothing Then Return 0
                Return Dachflaeche.PVModule.Select(Function(m) m.Left_cm).Distinct().Count(Function(left) left < Left_cm)
            End Get
        End Property

        ''' <summary>
        ''' The same as Spalte: the line of modules that runs up the roof, the horizontal place in the field.
        ''' </summary>
        Public ReadOnly Property ZeilenIndex As Integer
            Get
                Return Spalte
            End Get
        End Property

        ''' <summary>
        ''' The same as Reihe: the row of modules that runs across, the vertical place in the field.
        ''' </summary>
        Public ReadOnly Property ModulReihenIndex As Integer
            Get
                Return Reihe
            End Get
        End Property

        Public ReadOnly Property PosX As Single
            Get
                Return Left_cm
            End Get
        End Property

        Public ReadOnly Property PosY As Single
            Get
                Return Top_cm
            End Get
        End Property

        Public ReadOnly Property LinkeNachbarn As List(Of PVModul)
            Get
                Return sucheNachbarn(Function(m) Math.Abs(Left_cm - m.Right_cm) < NachbarAbstand_cm AndAlso ueberlapptVertikal(m))
            End Get
        End Property

        Public ReadOnly Property RechteNachbarn As List(Of PVModul)
            Get
                Return sucheNachbarn(Function(m) Math.Abs(m.Left_cm - Right_cm) < NachbarAbstand_cm AndAlso ueberlapptVertikal(m))
            End Get
        End Property

        Public ReadOnly Property ObereNachbarn As List(Of PVModul)
            Get
                Return sucheNachbarn(Function(m) Math.Abs(Top_cm - m.Bottom_cm) < NachbarAbstand_cm AndAlso ueberlapptHorizontal(m))
            End Get
        End Property

        Public ReadOnly Property UntereNachbarn As List(Of PVModul)
            Get
                Return sucheNachbarn(Function(m) Math.Abs(m.Top_cm - Bottom_cm) < NachbarAbstand_cm AndAlso ueberlapptHorizontal(m))
            End Get
        End Property

        Public ReadOnly Property hatLinkenNachbar As Boolean
            Get
                Return LinkeNachbarn.Count > 0
            End Get
        End Property

        Public ReadOnly Property hatRechtenNachbar As Boolean
            Get
                Return RechteNachbarn.Count > 0
            End Get
        End Property

        Public ReadOnly Property hatOberenNachbar As Boolean
            Get
                Return ObereNachbarn.Count > 0
            End Get
        End Property

        Public ReadOnly Property hatUnterenNachbar As Boolean
            Get
                Return UntereNachbarn.Count > 0
            End Get
        End Property

        Protected Overrides ReadOnly Property Farbe As Color
            Get
                Return Color.SteelBlue
            End Get
        End Property

        Private Function ueberlapptVertikal(ByVal p_Modul As PVModul) As Boolean
            Return p_Modul.Top_cm < Bottom_cm AndAlso p_Modul.Bottom_cm > Top_cm
        End Function

        Private Function ueberlapptHorizontal(ByVal p_Modul As PVModul) As Boolean
            Return p_Modul.Left_cm < Right_cm AndAlso p_Modul.Right_cm > Left_cm
        End Function

        Private Function sucheNachbarn(ByVal p_Bedingung As Func(Of PVModul, Boolean)) As List(Of PVModul)
            If Dachflaeche Is Nothing Then Return New List(Of PVModul)
            Return Dachflaeche.PVModule.Where(Function(m) m IsNot Me AndAlso p_Bedingung(m)).ToList()
        End Function

    End Class
End Namespace
