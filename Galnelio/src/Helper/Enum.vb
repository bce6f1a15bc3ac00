Namespace Galnelio.Helper

    ''' <summary>
    ''' Enum values stored by member name. An unknown name throws, like [Enum].Parse.
    ''' </summary>
    Public NotInheritable Class [Enum]

        Private Sub New()
        End Sub

        Public Shared Function getEnumFromName(ByVal p_Typ As Type, ByVal p_Name As String) As Object
            Return System.Enum.Parse(p_Typ, p_Name)
        End Function

        Public Shared Function getEnumName(ByVal p_Typ As Type, ByVal p_Wert As Object) As String
            Return System.Enum.GetName(p_Typ, p_Wert)
        End Function

    End Class

End Namespace
