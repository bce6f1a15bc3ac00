' Holds a module's length, width and thickness in millimetres and its weight in kilograms, set
' through the constructor or the properties. The weight is the only derived value. While its
' stored field is zero, the getter computes the weight from length and width, so changing the
' dimensions later also changes the reported weight.
Namespace Hilfsklasse
    Public Class Modul
        Private m_Modulaenge_mm As Double
        Private m_Modulbreite_mm As Double
        Private m_Moduldicke_mm As Double
        Private m_ModulGewicht_kg As Double

        Public Property Modullaenge_mm As Double
            Get
                Return m_Modulaenge_mm
            End Get
            Set(value As Double)
                m_Modulaenge_mm = value
            End Set
        End Property

        Public Property Modulbreite_mm As Double
            Get
                Return m_Modulbreite_mm
            End Get
            Set(value As Double)
                m_Modulbreite_mm = value
            End Set
        End Property

        Public Property Moduldicke_mm As Double
            Get
                Return m_Moduldicke_mm
            End Get
            Set(value As Double)
                m_Moduldicke_mm = value
            End Set
        End Property


        Public Property ModulGewicht_kg As Double
            Get
                ' Zero means "no weight given", so an explicitly set weight of 0 is also replaced
                ' by the derived value.
                If m_ModulGewicht_kg = 0 Then
                    ' Area in square metres times 12.5, rounded to one decimal; e.g. 1650 × 992 mm
                    ' gives 1.65 × 0.992 × 12.5 = 20.46, returned as 20.5. Thickness plays no
                    ' part.
                    Return Math.Round((m_Modulaenge_mm / 1000) * Modulbreite_mm / 1000 * 12.5, 1)
                Else
                    Return m_ModulGewicht_kg
                End If
            End Get
            Set(value As Double)
                m_ModulGewicht_kg = value
            End Set
        End Property

        Public Sub New()
            ' All values start at zero, so ModulGewicht_kg reads 0 until length and width are set.
            Me.New(0, 0, 0, 0)
        End Sub

        Public Sub New(ByVal p_Modulaenge_mm As Double,
                       ByVal p_Modulbreite_mm As Double,
                       ByVal p_Moduldicke_mm As Double,
                       ByVal p_ModulGewicht_kg As Double)
            m_Modulaenge_mm = p_Modulaenge_mm
            m_Modulbreite_mm = p_Modulbreite_mm
            m_Moduldicke_mm = p_Moduldicke_mm
            m_ModulGewicht_kg = p_ModulGewicht_kg
        End Sub

    End Class
End Namespace
