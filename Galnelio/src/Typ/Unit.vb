Namespace Galnelio.Typ

    ''' <summary>
    ''' Unit that an article is counted or measured in.
    ''' </summary>
    Public Class Unit
        Inherits Base

        Public Shared ReadOnly STUECK As New Unit("Typ.Unit.Stueck")
        Public Shared ReadOnly METER_DREI_NKST As New Unit("Typ.Unit.MeterDreiNachkommastellen")

        Public Sub New()
        End Sub

        Public Sub New(ByVal p_TextKey As String)
            MyBase.New(p_TextKey)
        End Sub

    End Class

End Namespace
