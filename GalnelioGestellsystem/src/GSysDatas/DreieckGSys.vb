Namespace GSysDatas
''' <summary>
''' Dreieck aus den Punkten A, B und C (PunktD bleibt leer), mit der Anzahl Dachhaken je qm.
''' Koordinaten in mm.
''' </summary>
Public Class DreieckGSys
    Inherits GrafikElementGSys

    Public Sub New()
        PunktA = New PunktGSys
        PunktB = New PunktGSys
        PunktC = New PunktGSys
        Hacken_pro_qm = 0
    End Sub

    Public Sub New(ByVal p_PunktA As PunktGSys, ByVal p_PunktB As PunktGSys, ByVal p_PunktC As PunktGSys, ByVal p_Hacken_pro_qm As Decimal)
        PunktA = p_PunktA
        PunktB = p_PunktB
        PunktC = p_PunktC
        Hacken_pro_qm = p_Hacken_pro_qm
    End Sub

    Public Overrides Function getAnzahlEcken() As Integer
        Return 3
    End Function

    ' Kreuzprodukt (B-A)x(C-A): positiv gegen, negativ im Uhrzeigersinn
    Private Shared Function kreuzprodukt(ByVal p_A As PunktGSys, ByVal p_B As PunktGSys, ByVal p_C As PunktGSys) As Decimal
        Return (p_B.X - p_A.X) * (p_C.Y - p_A.Y) - (p_B.Y - p_A.Y) * (p_C.X - p_A.X)
    End Function

    ' überprüft, ob der Punkt im Dreieck oder auf seinem Rand liegt
    Public Overrides Function enthaeltPunkt(ByVal p_Punkt As PunktGSys) As Boolean
        Dim myAB As Decimal = kreuzprodukt(PunktA, PunktB, p_Punkt)
        Dim myBC As Decimal = kreuzprodukt(PunktB, PunktC, p_Punkt)
        Dim myCA As Decimal = kreuzprodukt(PunktC, PunktA, p_Punkt)

        If myAB >= 0 AndAlso myBC >= 0 AndAlso myCA >= 0 Then Return True
        If myAB <= 0 AndAlso myBC <= 0 AndAlso myCA <= 0 Then Return True
        Return False
    End Function

    ' berechnet die Fläche des Dreiecks in qm (Koordinaten in mm)
    Public Overrides Function getFlaeche_qm() As Decimal
        Return Math.Abs(kreuzprodukt(PunktA, PunktB, PunktC)) / 2D / 1000000D
    End Function

    ''' <summary>
    ''' Ordnet die Punkte im Uhrzeigersinn: A ist der Punkt mit der kleinsten X-Koordinate (bei
    ''' Gleichstand der kleinsten Y-Koordinate), B und C folgen im Uhrzeigersinn.
    ''' </summary>
    Public Sub sortPoints()
        Dim myPunktListe As New List(Of PunktGSys) From {PunktA, PunktB, PunktC}
        Dim myStart As PunktGSys = PunktA
        For Each myPunkt As PunktGSys In myPunktListe
            If myPunkt.X < myStart.X OrElse (myPunkt.X = myStart.X AndAlso myPunkt.Y < myStart.Y) Then myStart = myPunkt
        Next
        myPunktListe.Remove(myStart)

        PunktA = myStart
        If kreuzprodukt(myStart, myPunktListe(0), myPunktListe(1)) > 0 Then
            PunktB = myPunktListe(1)
            PunktC = myPunktListe(0)
        Else
            PunktB = myPunktListe(0)
            PunktC = myPunktListe(1)
        End If
    End Sub

    ''' <summary>
    ''' Gleich, wenn die Punkte A, B und C und die Dachhaken je qm übereinstimmen.
    ''' </summary>
    Public Overloads Function Equals(ByVal p_Dreieck As DreieckGSys) As Boolean
        If p_Dreieck Is Nothing Then Return False
        If PunktA <> p_Dreieck.PunktA Then Return False
        If PunktB <> p_Dreieck.PunktB Then Return False
        If PunktC <> p_Dreieck.PunktC Then Return False
        Return Hacken_pro_qm = p_Dreieck.Hacken_pro_qm
    End Function

End Class
End Namespace
