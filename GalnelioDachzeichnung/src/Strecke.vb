''' <summary>
''' Interval on one axis, e.g. the stretch a rail covers along its row or column. Anfang is the
''' smaller end, whatever the order in which the ends are given.
''' </summary>
Public Class Strecke

    Public ReadOnly Property Anfang As Double
    Public ReadOnly Property Ende As Double

    Public Sub New(ByVal p_Punkt1 As Double, ByVal p_Punkt2 As Double)
        Anfang = Math.Min(p_Punkt1, p_Punkt2)
        Ende = Math.Max(p_Punkt1, p_Punkt2)
    End Sub

    Public ReadOnly Property Start As Double
        Get
            Return Anfang
        End Get
    End Property

    Public ReadOnly Property Laenge As Double
        Get
            Return Ende - Anfang
        End Get
    End Property

    ''' <summary>
    ''' Merges overlapping and touching intervals: 0–5, 3–8 and 8–10 give 0–10; 12–14 stays apart.
    ''' The result is ordered by Anfang; the given list is left as it is.
    ''' </summary>
    Public Shared Function bildeStrecken(ByVal p_Strecken As List(Of Strecke)) As List(Of Strecke)
        Dim ergebnis As New List(Of Strecke)
        For Each strecke As Strecke In p_Strecken.OrderBy(Function(s) s.Anfang)
            If ergebnis.Count > 0 AndAlso strecke.Anfang <= ergebnis(ergebnis.Count - 1).Ende Then
                Dim letzte As Strecke = ergebnis(ergebnis.Count - 1)
                ergebnis(ergebnis.Count - 1) = New Strecke(letzte.Anfang, Math.Max(letzte.Ende, strecke.Ende))
            Else
                ergebnis.Add(strecke)
            End If
        Next
        Return ergebnis
    End Function

End Class
