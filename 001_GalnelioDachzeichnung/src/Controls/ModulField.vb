Namespace Controls
    ''' <summary>
    ''' Field of modules on the roof canvas with the rails that carry it. Its extent after the
    ''' rails were lengthened covers modules and rails [mm].
    ''' </summary>
    Public Class ModulField

        Public Sub New(ByVal p_Module As List(Of PVModul), ByVal p_Schienen As List(Of Rail))
            PvModule = p_Module
            Schienen = p_Schienen
        End Sub

        Public ReadOnly Property PvModule As List(Of PVModul)
        Public ReadOnly Property Schienen As List(Of Rail)

        Private ReadOnly Property Elemente As IEnumerable(Of DachElement)
            Get
                Return PvModule.Cast(Of DachElement).Concat(Schienen)
            End Get
        End Property

        Public ReadOnly Property LeftNachSchienenVerlaengerung_mm As Single
            Get
                Return Elemente.Min(Function(e) e.Left_cm) * 10
            End Get
        End Property

        Public ReadOnly Property RightNachSchienenVerlaengerung_mm As Single
            Get
                Return Elemente.Max(Function(e) e.Right_cm) * 10
            End Get
        End Property

        Public ReadOnly Property TopNachSchienenVerlaengerung_mm As Single
            Get
                Return Elemente.Min(Function(e) e.Top_cm) * 10
            End Get
        End Property

        Public ReadOnly Property BottomNachSchienenVerlaengerung_mm As Single
            Get
                Return Elemente.Max(Function(e) e.Bottom_cm) * 10
            End Get
        End Property

    End Class
End Namespace
