' Supplies fixed cp values for each combined roof area, looked up by BereichKombiniert through the
' default property. Each area has two values, chosen by the attic system that
' Kalkulation.getSystemWahlAttika derives from the attic height given at construction. The ATT
' value is less negative than the other value for every area.
Namespace Mach1FastWest.CpWerte

Public Class EinzelWerte

	Private m_Modulneigung_Grad As Integer
	Private m_HoeheAttika_mm As Double
	Private m_GewaehlteReihenEinteilung_mm As Double

    ''' <summary>
    ''' Uses an attic height of 0, so the system choice is whatever getSystemWahlAttika yields for
    ''' 0.
    ''' </summary>
    Sub New()
		Me.New(0)
	End Sub

	Sub New(p_HoeheAttika_mm As Double)

		Me.m_HoeheAttika_mm = p_HoeheAttika_mm

	End Sub

	''' <summary>
	''' Recomputed on each access rather than stored, so every cp lookup calls getSystemWahlAttika
	''' again with the same height.
	''' </summary>
	Private ReadOnly Property SystemWahlAttika() As modEnum.SystemWahlAttika
		Get
			Return Kalkulation.getSystemWahlAttika(Me.m_HoeheAttika_mm)
		End Get
	End Property

	''' <summary>
	''' Maps each area to its lookup function; an area not listed here yields 0 rather than an
	''' error. For example, O1 gives -0.46 under ATT and -0.61 under any other system.
	''' </summary>
	Default Public ReadOnly Property cp_Wert(p_Bereich As BereichKombiniert) As Double
		Get
			Select Case p_Bereich

				Case BereichKombiniert.M2
					Return Me.getM2
				Case BereichKombiniert.OM3
					Return Me.getOM3
				Case BereichKombiniert.O1
					Return Me.getO1
				Case BereichKombiniert.O3
					Return Me.getO3

				Case BereichKombiniert.M3
					Return Me.getM3
				Case BereichKombiniert.M1
					Return Me.getM1
				Case BereichKombiniert.OM2
					Return Me.getOM2
				Case BereichKombiniert.O2
					Return Me.getO2
				Case BereichKombiniert.OM1
					Return Me.getOM1
				Case Else
					Return 0
			End Select

		End Get

	End Property

	''' <summary>
	''' Every getter below follows this pattern: one value for ATT and one shared value for all
	''' other attic systems.
	''' </summary>
	Private Function getO1() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.46
            Case Else
                Return -0.61
        End Select
    End Function

	Private Function getO2() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.41
            Case Else
                Return -0.47
        End Select
    End Function

	Private Function getO3() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.38
            Case Else
                Return -0.43
        End Select
    End Function

	Private Function getOM1() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.38
            Case Else
                Return -0.48
        End Select
    End Function

	Private Function getOM2() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.29
            Case Else
                Return -0.35
        End Select
    End Function

    Private Function getOM3() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.29
            Case Else
                Return -0.38
        End Select
    End Function

	Private Function getM1() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.3
            Case Else
                Return -0.34
        End Select
    End Function

	''' <summary>
	''' The two values differ least here, -0.31 against -0.32.
	''' </summary>
	Private Function getM2() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.31
            Case Else
                Return -0.32
        End Select
    End Function

	Private Function getM3() As Double
        Select Case Me.SystemWahlAttika
            Case modEnum.SystemWahlAttika.ATT
                Return -0.23
            Case Else
                Return -0.26
        End Select
    End Function

End Class

End Namespace
