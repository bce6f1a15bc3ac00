Namespace Renvotro.Gestellsystem.Ballastberechnung
Partial Public Class Kraftbeiwerte

    ''' <summary>
    ''' The table once it is kept; getKraftbeiwerteTritonSued builds it anew while it is Nothing.
    ''' </summary>
    Private m_KraftbeiwerteTritonSued As List(Of Kraftbeiwerte)

    Public ReadOnly Property Neigung As Integer
    Public ReadOnly Property AnzahlDachhaken As Integer
    Public ReadOnly Property Dachzone As Zone
    Public ReadOnly Property Modulreihe As Reihe
    Public ReadOnly Property Modulposition As Modul
    ''' <summary>
    ''' The four coefficients of a row in the order of the table. The table does not name them;
    ''' the ballast counts the larger of the third and fourth as the lift coefficient (a choice).
    ''' </summary>
    Public ReadOnly Property Beiwert1 As Double
    Public ReadOnly Property Beiwert2 As Double
    Public ReadOnly Property Beiwert3 As Double
    Public ReadOnly Property Beiwert4 As Double

    Private Sub New()
    End Sub

    Public Sub New(ByVal p_Neigung As Integer, ByVal p_AnzahlDachhaken As Integer, ByVal p_Zone As Zone, ByVal p_Reihe As Reihe, ByVal p_Modul As Modul, ByVal p_Beiwert1 As Double, ByVal p_Beiwert2 As Double, ByVal p_Beiwert3 As Double, ByVal p_Beiwert4 As Double)
        Neigung = p_Neigung
        AnzahlDachhaken = p_AnzahlDachhaken
        Dachzone = p_Zone
        Modulreihe = p_Reihe
        Modulposition = p_Modul
        Beiwert1 = p_Beiwert1
        Beiwert2 = p_Beiwert2
        Beiwert3 = p_Beiwert3
        Beiwert4 = p_Beiwert4
    End Sub

    ''' <summary>
    ''' The row of the Triton Süd table for the tilt and the field of p_AnzahlModule modules: the
    ''' largest hook count of the table that the field reaches (at least the smallest); Nothing for
    ''' a tilt the table lacks. Reading the field's module count as the hook count is a choice: the
    ''' caller hands over no hook count, and the table's coefficients fall as the count grows.
    ''' </summary>
    Public Shared Function getKraftbeiwertTritonSued(ByVal p_Neigung As Integer, ByVal p_AnzahlModule As Integer, ByVal p_Zone As Zone, ByVal p_Reihe As Reihe, ByVal p_Modul As Modul) As Kraftbeiwerte
        Dim tabelle As List(Of Kraftbeiwerte) = New Kraftbeiwerte().getKraftbeiwerteTritonSued()
        Dim haken As Integer = tabelle.Select(Function(k) k.AnzahlDachhaken).Where(Function(a) a <= Math.Max(p_AnzahlModule, 1)).DefaultIfEmpty(1).Max()
        Return tabelle.FirstOrDefault(Function(k) k.Neigung = p_Neigung AndAlso k.AnzahlDachhaken = haken AndAlso k.Dachzone = p_Zone AndAlso k.Modulreihe = p_Reihe AndAlso k.Modulposition = p_Modul)
    End Function

End Class
End Namespace
