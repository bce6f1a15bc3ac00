Namespace WelroNo.Gestellsystem.Zenlalio

    ''' <summary>
    ''' The ballasted flat-roof systems of Zenlalio (TRICF box and duo), with the largest ballast
    ''' per zone that a field needed.
    ''' </summary>
    Public Class BasisGestellZenlalio
        Inherits WelroNo.Dachzeichnung.BaseGestellsystem

        ''' <summary>
        ''' Roof zone of a module: the wind load is highest in the corners and at the edges, and
        ''' raised beside disturbances.
        ''' </summary>
        Public Enum Bereich
            Normal
            Eck
            Rand
            Stoer
        End Enum

        ''' <summary>
        ''' Place of a module in its field, 1-based.
        ''' </summary>
        Public Class Modulfelddaten
            Public AnzahlModuleSenkrecht As Integer
            Public AnzahlModuleWaagrecht As Integer
            Public IndexReihe As Integer
            Public IndexSpalte As Integer
        End Class

        ''' <summary>
        ''' Lift coefficient of the module by zone: chosen values, not a source (the first commit holds
        ''' none), rising from the normal zone to the corner.
        ''' </summary>
        Private Shared ReadOnly s_Kraftbeiwerte As New Dictionary(Of Bereich, Double) From {{Bereich.Normal, 0.3}, {Bereich.Stoer, 0.45}, {Bereich.Rand, 0.6}, {Bereich.Eck, 0.9}}

        Public Property MaxBallastNormal As Double
        Public Property MaxBallastEck As Double
        Public Property MaxBallastRand As Double
        Public Property MaxBallastStoer As Double
        Public Property MaxBallastNormalAlternativ As Double
        Public Property MaxBallastEckAlternativ As Double
        Public Property MaxBallastRandAlternativ As Double
        Public Property MaxBallastStoerAlternativ As Double

        ''' <summary>
        ''' Ballast of a module [kg] against lifting, with the lift coefficient of its zone, at the
        ''' building's height in the wind zone. The alternative ballast lies on the supports instead
        ''' of the modules: the ballast of the p_AnzahlModule modules shared among the
        ''' p_AnzahlStuetzen supports. Snow zone and terrain category do not enter it (a choice: snow
        ''' holds no module down, and the velocity pressure is taken without the terrain category).
        ''' </summary>
        Public Function berechneBallast(ByVal p_Bereich As Bereich, ByVal p_Alternativ As Boolean, ByVal p_Hoehe_m As Double, ByVal p_Windlastzone As Integer, ByVal p_Schneelastzone As Integer, ByVal p_Gelaendekategorie As Integer, ByVal p_AnzahlStuetzen As Integer, ByVal p_AnzahlModule As Integer) As Double
            Dim ballast As Double = BallastGegenAbheben_kg(s_Kraftbeiwerte(p_Bereich), p_Windlastzone, p_Hoehe_m)
            If p_Alternativ Then Return ballast * p_AnzahlModule / p_AnzahlStuetzen
            Return ballast
        End Function

    End Class

End Namespace
