Namespace Galnelio.Helper

    Public NotInheritable Class EndOfYearWorker

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Days of the first twelve months of operation of a plant, from the first of its month of
        ''' commissioning (the plant's Year and Month) on: 365, or 366 where they hold a 29 February.
        ''' The plant is bound late, as this library does not know its class.
        ''' </summary>
        Public Shared Function GetTwelweWithAdditionalDaysDay(ByVal p_Installation As Object) As Integer
            Dim Start As New Date(CInt(p_Installation.Year), CInt(p_Installation.Month), 1)
            Return CInt((Start.AddMonths(12) - Start).TotalDays)
        End Function

    End Class

End Namespace
