Namespace Calnovia.[Const]
    Partial Public Class WindDruck
        'Höhenverhältnis der Winddruckverteilung unterteilt durch H - Punkte
        Public Shared Satteldach1()() As Double
        Public Shared Pultdach1()() As Double
        ''' <summary>
        ''' Each inner array is separate, so rows may differ in length; check each row's bound
        ''' before indexing.
        ''' </summary>
        Public Shared Satteldach2()() As Double
        Public Shared Pultdach2()() As Double
        Public Shared Satteldach3()() As Double
        Public Shared Pultdach3()() As Double
        'Gibt den resultierenden Kraftbeiwert ohne Eigenlast(Niederdruck + Hochdruck) in der Form von W=Kraftbeiwert * Qw als Qunit --> Punkt für Punkt
        Public Shared Kraftbeiwert()() As Double
        'Gibt Last der Zonen
        Public Shared ZoneA()() As Double
        ''' <summary>
        ''' These shared fields stay Nothing until assigned, so indexing them earlier throws
        ''' NullReferenceException.
        ''' </summary>
        Public Shared ZoneB()() As Double
        Public Shared ZoneC()() As Double

    End Class
End Namespace
