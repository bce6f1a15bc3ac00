Namespace GSysDatas
Partial Public Class RechteckGSys

    ''' <summary>
    ''' Rechteck aus vier Eckpunkten ohne Dachhaken (Hacken_pro_qm = 0).
    ''' </summary>
    Public Sub New(ByVal p_PunktA As PunktGSys, ByVal p_PunktB As PunktGSys, ByVal p_PunktC As PunktGSys, ByVal p_PunktD As PunktGSys)
        Me.New(p_PunktA, p_PunktB, p_PunktC, p_PunktD, 0)
    End Sub

End Class
End Namespace
