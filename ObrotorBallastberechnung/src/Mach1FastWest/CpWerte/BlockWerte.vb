' Supplies the cp value for one block, keyed by combined roof area (BereichKombiniert). Each
' lookup goes through the default property, which dispatches to a private getter for the requested
' area. Each getter asks Kalkulation to classify the stored parapet height, using the
' SystemWahlAttika property. It then returns one of two fixed negative constants, depending on
' whether that classification is ATT. The height is set only in the constructor, so one instance
' answers consistently for a single roof edge.
Imports Galnelio.Typ.Extensions

Namespace Mach1FastWest.CpWerte
Public Class BlockWerte


    ''' <summary>
    ''' Chains to a height of 0, so the system choice becomes whatever getSystemWahlAttika yields
    ''' for 0.
    ''' </summary>
    Public Sub New()
        MyClass.New(0)
    End Sub

    ''' <summary>
    ''' The height is only ever assigned here, so all lookups on this instance share one
    ''' classification input.
    ''' </summary>
    Public Sub New(p_HoeheAttika_mm As Double)
        m_HoeheAttika_mm = p_HoeheAttika_mm
    End Sub

    Private m_Modulneigung_Grad As Integer
    Private m_HoeheAttika_mm As Double
    Private m_GewaehlteReihenEinteilung_mm As Double

    ''' <summary>
    ''' Recomputed on every read instead of cached, so each cp lookup calls Kalkulation again.
    ''' </summary>
    Private ReadOnly Property SystemWahlAttika As modEnum.SystemWahlAttika
        Get
            Return Kalkulation.getSystemWahlAttika(m_HoeheAttika_mm)
        End Get
    End Property


    ''' <summary>
    ''' Declared Default so callers can write instance(bereich). For example, OM1 yields -0.14 when
    ''' the system is ATT and -0.17 otherwise.
    ''' </summary>
    Default Public ReadOnly Property cp_Wert(p_Bereich As BereichKombiniert) As Double
        Get
            Dim result As Double

            Select Case p_Bereich
                Case BereichKombiniert.O3
                    result = getO3()
                Case BereichKombiniert.O2
                    result = getO2()
                Case BereichKombiniert.M2
                    result = getM2()
                Case BereichKombiniert.O1
                    result = getO1()
                Case BereichKombiniert.OM2
                    result = getOM2()
                Case BereichKombiniert.OM1
                    result = getOM1()
                Case BereichKombiniert.M1
                    result = getM1()
                Case BereichKombiniert.OM3
                    result = getOM3()
                Case BereichKombiniert.M3
                    result = getM3()
                ' Areas without a getter yield 0 instead of raising an error.
                Case Else
                    result = 0
            End Select

            Return result
        End Get


    End Property

#Region "Ost"
    Private Function getO1() As Double
        Dim result As Double
        ' Only ATT counts as parapet here; every other SystemWahlAttika value takes the non-ATT
        ' branch.
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

        If IstAttika Then
            result = -0.15
        Else
            result = -0.18
        End If

        Return result
    End Function

    Private Function getO2() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT

        If IstAttika Then
            result = -0.15
        Else
            result = -0.18
        End If

        Return result
    End Function

    Private Function getO3() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT
        ' Both branches return -0.13, so O3 does not depend on the system choice.
        If Not IstAttika Then
            result = -0.13
        Else
            result = -0.13
        End If
        Return result
    End Function

    Private Function getOM1() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT
        If Not IstAttika Then
            result = -0.17
        Else
            result = -0.14
        End If
        Return result
    End Function

    Private Function getOM2() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT
        If Not IstAttika Then
            result = -0.13
        Else
            result = -0.1
        End If
        Return result
    End Function

    Private Function getOM3() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT
        If Not IstAttika Then
            result = -0.13
        Else
            result = -0.1
        End If
        Return result
    End Function

#End Region

#Region "Mitte"
    ''' <summary>
    ''' M2 and M3 below likewise return the same value in both branches, so only M1 differs by
    ''' system.
    ''' </summary>
    Private Function getM1() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT
        If Not IstAttika Then
            result = -0.14
        Else
            result = -0.12
        End If
        Return result
    End Function

    Private Function getM2() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT
        If Not IstAttika Then
            result = -0.1
        Else
            result = -0.1
        End If
        Return result
    End Function

    Private Function getM3() As Double
        Dim result As Double
        Dim IstAttika As Boolean = SystemWahlAttika = modEnum.SystemWahlAttika.ATT
        If Not IstAttika Then
            result = -0.1
        Else
            result = -0.1
        End If
        Return result
    End Function

#End Region


End Class
End Namespace
