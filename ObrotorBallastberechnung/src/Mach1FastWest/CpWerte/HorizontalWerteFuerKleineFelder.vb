' Supplies negative cp values for small fields, one per combined area, looked up through the
' default indexer. Each area has its own getter that picks one of two constants depending on the
' attic system class. That class is derived on every access from the attic height passed to the
' constructor. The height is stored once and not changed afterwards, so repeated lookups on one
' instance give the same results.
Namespace Mach1FastWest.CpWerte


    Public Class HorizontalWerteFuerKleineFelder

        Private m_Modulneigung_Grad As Integer
        Private m_HoeheAttika_mm As Double
        Private m_GewaehlteReihenEinteilung_mm As Double
        '---------------------------------------------
        Public Sub New()
            ' Passing Nothing for a Double gives 0.0, so the parameterless constructor behaves as
            ' an attic height of 0 mm.
            Me.New(Nothing)
            'NIX MEHR
        End Sub

        Public Sub New(ByVal p_HoeheAttika_mm As Double)
            Me.m_HoeheAttika_mm = p_HoeheAttika_mm
        End Sub

        ''' <summary>
        ''' Recomputed from the stored height on each read rather than cached; all nine getters go
        ''' through this property.
        ''' </summary>
        Private ReadOnly Property SystemWahlAttika As modEnum.SystemWahlAttika
            Get
                Return Kalkulation.getSystemWahlAttika(Me.m_HoeheAttika_mm)
            End Get
        End Property
        ''' <summary>
        ''' Maps each of the nine combined areas to its getter; for example,
        ''' cp_Wert(BereichKombiniert.O1) returns -0.34 or -0.29 depending on the attic class.
        ''' </summary>
        Default Public ReadOnly Property cp_Wert(ByVal p_Bereich As BereichKombiniert) As Double
            Get
                'Wichtig : 0! Wird bei allen 0-Winkeln zurückgegeben!
                Select Case p_Bereich
                    Case BereichKombiniert.OM2
                        Return Me.getOM2
                    Case BereichKombiniert.O1
                        Return Me.getO1
                    Case BereichKombiniert.M1
                        Return Me.getM1
                    Case BereichKombiniert.OM1
                        Return Me.getOM1
                    Case BereichKombiniert.O3
                        Return Me.getO3
                    Case BereichKombiniert.M3
                        Return Me.getM3
                    Case BereichKombiniert.O2
                        Return Me.getO2
                    Case BereichKombiniert.M2
                        Return Me.getM2
                    Case BereichKombiniert.OM3
                        Return Me.getOM3
                    Case Else
                        ' Any area not listed above ends here, and Nothing converted to Double
                        ' yields 0.0 rather than an error.
                        Return Nothing
                End Select
            End Get
        End Property


        Private Function getO1() As Double
            ' Select Case False runs the first branch when the comparison is False, that is, when
            ' the system is not ATT. Here a non-ATT roof gets -0.34 and an ATT roof gets -0.29,
            ' and every getter below follows this same pattern.
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.34
                Case Else
                    Return -0.29
            End Select
        End Function
        Private Function getO2() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.27
                Case Else
                    Return -0.28
            End Select
        End Function

        Private Function getO3() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.25
                Case Else
                    Return -0.28
            End Select
        End Function
        '---------------------------------------------
        Private Function getOM1() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.45
                Case Else
                    Return -0.4
            End Select
        End Function
        ''' <summary>
        ''' Non-ATT gives -0.31 and ATT gives -0.28, so here the ATT value is the smaller magnitude.
        ''' </summary>
        Private Function getOM2() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.31
                Case Else
                    Return -0.28
            End Select
        End Function

        Private Function getOM3() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.28
                Case Else
                    Return -0.24
            End Select
        End Function

        Private Function getM1() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.36
                Case Else
                    Return -0.33
            End Select
        End Function

        Private Function getM2() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.38
                Case Else
                    Return -0.31
            End Select
        End Function

        ''' <summary>
        ''' As in every getter, the first constant (-0.28) applies to non-ATT systems and the Case
        ''' Else value (-0.23) applies to ATT.
        ''' </summary>
        Private Function getM3() As Double
            Select Case False
                Case Me.SystemWahlAttika = modEnum.SystemWahlAttika.ATT
                    Return -0.28
                Case Else
                    Return -0.23
            End Select
        End Function
    End Class
End Namespace
