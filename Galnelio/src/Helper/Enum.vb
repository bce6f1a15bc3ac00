Namespace Galnelio.Helper

    ''' <summary>
    ''' Enum values stored by member name.
    ''' </summary>
    Public NotInheritable Class [Enum]

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The value of the given enum type with the given name (case ignored); the type's zero
        ''' value where the name is missing. An unknown name throws, like [Enum].Parse.
        ''' </summary>
        Public Shared Function getEnumFromName(ByVal p_Typ As Type, ByVal p_Name As String) As Object
            If String.IsNullOrEmpty(p_Name) Then Return System.Enum.ToObject(p_Typ, 0)
            Return System.Enum.Parse(p_Typ, p_Name, True)
        End Function

        Public Shared Function getEnumName(ByVal p_Typ As Type, ByVal p_Wert As Object) As String
            Return System.Enum.GetName(p_Typ, p_Wert)
        End Function

    End Class

End Namespace
