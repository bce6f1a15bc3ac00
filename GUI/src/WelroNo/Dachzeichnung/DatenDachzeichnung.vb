' Extends the partial data class with a shared helper that writes a Decimal into Rahmenhoehe_mm of
' a module passed as Object.
Imports System.Runtime.CompilerServices
Imports Galnelio
Imports Galnelio.Serialisation
Imports Galnelio.Wirtschaftlichkeit

Namespace WelroNo.Dachzeichnung
Partial Public Class DatenDachzeichnung
    Inherits Galnelio.Dachzeichnung.Data.Dachzeichnung

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub SetzeRahmenhoehe(modul As Object, wert As Decimal)
        ' The cast throws InvalidCastException for any object that is not a PVModul; Nothing fails
        ' at the assignment.
        DirectCast(modul, Galnelio.Statik.PVModul).Rahmenhoehe_mm = wert
    End Sub

End Class
End Namespace
