' Looks up a fixed, negative cp value for each combined region in BereichKombiniert. Callers read
' it through the default indexer, which sends each region to its own private getter. Each getter
' chooses between two constants, depending on whether the Attika height given at construction is
' classified as ATT by Kalkulation.getSystemWahlAttika. That height is the only field the lookups
' read, and no member changes it after construction.
Namespace Mach1FastWest.CpWerte
    Public Class ReihenWerte

        ''' <summary>
        ''' With this constructor m_HoeheAttika_mm stays at 0, so every lookup classifies a height
        ''' of 0.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' The height is stored as given; it is not classified here but again on each lookup.
        ''' </summary>
        Public Sub New(ByVal p_HoeheAttika_mm As Double)

            m_HoeheAttika_mm = p_HoeheAttika_mm

        End Sub

        ''' <summary>
        ''' This is not cached, so every getter call asks Kalkulation again for the classification
        ''' of the stored height.
        ''' </summary>
        Private ReadOnly Property SystemWahlAttika As modEnum.SystemWahlAttika
            Get
                Return Kalkulation.getSystemWahlAttika(m_HoeheAttika_mm)
            End Get
        End Property

        Private m_Modulneigung_Grad As Integer
        ''' <summary>
        ''' Holds the only input to the ATT classification that decides which constant each getter
        ''' returns.
        ''' </summary>
        Private m_HoeheAttika_mm As Double

        Private m_GewaehlteReihenEinteilung_mm As Double

        ''' <summary>
        ''' As the default indexer it lets callers write instance(region). A region with no matching
        ''' Case leaves ergebnis at its Double default of 0, and that 0 is returned without any
        ''' error.
        ''' </summary>
        Default Public ReadOnly Property cp_Wert(ByVal p_Bereich As BereichKombiniert) As Double

            Get

                Dim ergebnis As Double

                Select Case p_Bereich

                    Case BereichKombiniert.O1
                        ergebnis = getO1()

                    Case BereichKombiniert.OM1
                        ergebnis = getOM1()

                    Case BereichKombiniert.O3
                        ergebnis = getO3()

                    Case BereichKombiniert.OM2
                        ergebnis = getOM2()

                    Case BereichKombiniert.M3
                        ergebnis = getM3()

                    Case BereichKombiniert.O2
                        ergebnis = getO2()

                    Case BereichKombiniert.M2
                        ergebnis = getM2()

                    Case BereichKombiniert.M1
                        ergebnis = getM1()

                    Case BereichKombiniert.OM3
                        ergebnis = getOM3()

                End Select

                Return ergebnis

            End Get

        End Property

        ''' <summary>
        ''' In every getter the ATT value is never larger in magnitude than the other value. For
        ''' example, O1 gives -0.24 with ATT and -0.26 without.
        ''' </summary>
        Private Function getO1() As Double

            Dim ergebnis As Double

            ' This is true only when the height is classified as ATT; any other classification
            ' takes the Else value.
            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.24
            Else
                ergebnis = -0.26
            End If

            Return ergebnis

        End Function

        ''' <summary>
        ''' Returns the same pair of values as getO1, so regions O1 and O2 always agree.
        ''' </summary>
        Private Function getO2() As Double

            Dim ergebnis As Double

            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.24
            Else
                ergebnis = -0.26
            End If
            Return ergebnis
        End Function

        Private Function getO3() As Double

            Dim ergebnis As Double

            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.18
            Else
                ergebnis = -0.19
            End If

            Return ergebnis

        End Function

        Private Function getOM1() As Double

            Dim ergebnis As Double

            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.16
            Else
                ergebnis = -0.2
            End If

            Return ergebnis

        End Function

        Private Function getOM2() As Double

            Dim ergebnis As Double

            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.13
            Else
                ergebnis = -0.16
            End If

            Return ergebnis

        End Function

        ''' <summary>
        ''' For example, OM3 with an ATT classification yields -0.14, and any other classification
        ''' yields -0.19.
        ''' </summary>
        Private Function getOM3() As Double

            Dim ergebnis As Double

            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.14
            Else
                ergebnis = -0.19
            End If

            Return ergebnis

        End Function

        Private Function getM1() As Double

            Dim ergebnis As Double

            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.15
            Else
                ergebnis = -0.18
            End If

            Return ergebnis

        End Function

        Private Function getM2() As Double

            Dim ergebnis As Double

            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.1
            Else
                ergebnis = -0.13
            End If

            Return ergebnis

        End Function

        Private Function getM3() As Double

            Dim ergebnis As Double

            ' Both branches give -0.1, so the M3 result does not depend on the classification at
            ' all.
            Dim attika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

            If attika Then
                ergebnis = -0.1
            Else
                ergebnis = -0.1
            End If

            Return ergebnis

        End Function

    End Class
End Namespace
