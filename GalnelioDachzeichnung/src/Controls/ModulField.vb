Namespace Controls
    ''' <summary>
    ''' Field of modules on the roof canvas with the rails that carry it. Its extent after the
    ''' rails were lengthened starts as that of modules and rails and is moved on by the rail
    ''' corrections that lengthen them [mm].
    ''' </summary>
    Public Class ModulField

        Public Sub New(ByVal p_Module As List(Of PVModul), ByVal p_Schienen As List(Of Rail))
            PvModule = p_Module
            Schienen = p_Schienen
            Dim elemente As List(Of DachElement) = p_Module.Cast(Of DachElement).Concat(p_Schienen).ToList()
            LeftNachSchienenVerlaengerung_mm = elemente.Min(Function(e) e.Left_cm) * 10
            RightNachSchienenVerlaengerung_mm = elemente.Max(Function(e) e.Right_cm) * 10
            TopNachSchienenVerlaengerung_mm = elemente.Min(Function(e) e.Top_cm) * 10
            BottomNachSchienenVerlaengerung_mm = elemente.Max(Function(e) e.Bottom_cm) * 10
        End Sub

        Public ReadOnly Property PvModule As List(Of PVModul)
        Public ReadOnly Property Schienen As List(Of Rail)

        Public Property LeftNachSchienenVerlaengerung_mm As Single
        Public Property RightNachSchienenVerlaengerung_mm As Single
        Public Property TopNachSchienenVerlaengerung_mm As Single
        Public Property BottomNachSchienenVerlaengerung_mm As Single

    End Class
End Namespace
