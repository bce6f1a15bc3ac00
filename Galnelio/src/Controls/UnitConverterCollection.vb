Namespace Galnelio.Controls

    ''' <summary>The kinds of unit that a value field converts, each with the unit it shows.</summary>
    Public Class UnitConverterCollection

        Public Enum UnitConverterEnum
            Laengeneinheiten
            Unbekannt
        End Enum

        ''' <summary>The unit shown for a kind: millimetres for lengths, none for an unknown kind.</summary>
        Public Shared Function getEinheit(ByVal p_Art As UnitConverterEnum) As String
            If p_Art = UnitConverterEnum.Laengeneinheiten Then Return "mm"
            Return ""
        End Function

    End Class

End Namespace
