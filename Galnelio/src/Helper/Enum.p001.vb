Namespace Galnelio.Helper

    ''' <summary>
    ''' Enum values stored by member name.
    ''' </summary>
    Public Module [Enum]

        Public Function getEnumFromName(ByVal p_Typ As Type, ByVal p_Name As String) As Object
            Return System.Enum.Parse(p_Typ, p_Name)
        End Function

        Public Function getEnumName(ByVal p_Typ As Type, ByVal p_Wert As Object) As String
            Return System.Enum.GetName(p_Typ, p_Wert)
        End Function

    End Module

End Namespace
