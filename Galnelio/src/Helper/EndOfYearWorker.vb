Namespace Galnelio.Helper

    ''' <summary>
    ''' Day counts up to the end of a year.
    ''' </summary>
    Public NotInheritable Class EndOfYearWorker

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Days that an installation runs in its first year: from the first day of its start month
        ''' (Month, Year) to 31 December, both included. The installation is bound late, as this
        ''' library does not know its class.
        ''' </summary>
        Public Shared Function GetTwelweWithAdditionalDaysDay(ByVal p_Installation As Object) As Integer
            Dim Jahr As Integer = CInt(p_Installation.Year)
            Dim Start As New Date(Jahr, CInt(p_Installation.Month), 1)
            Return CInt((New Date(Jahr, 12, 31) - Start).TotalDays) + 1
        End Function

    End Class

End Namespace
