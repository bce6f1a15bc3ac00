Namespace GSysDatas

    ''' <summary>
    ''' Rahmen eines PV-Moduls, bekannt an seinem TextKey.
    ''' </summary>
    Public Class PVModulrahmen
        Inherits Global.Galnelio.Typ.Base

        Public Shared ReadOnly UNBEKANNT As New PVModulrahmen("com.PVModulrahmen.Unbekannt")

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal p_TextKey As String)
            MyBase.New(p_TextKey)
        End Sub

    End Class

End Namespace
