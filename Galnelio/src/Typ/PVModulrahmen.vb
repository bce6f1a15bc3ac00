Namespace Galnelio.Typ

    ''' <summary>
    ''' Frame of a PV module, as a typed value; UNBEKANNT until a frame is known.
    ''' </summary>
    Public Class PVModulrahmen
        Inherits Base

        Public Shared ReadOnly UNBEKANNT As New PVModulrahmen("Typ.PVModulrahmen.Unbekannt")

        Public Sub New()
        End Sub

        Public Sub New(ByVal p_TextKey As String)
            MyBase.New(p_TextKey)
        End Sub

    End Class

End Namespace
