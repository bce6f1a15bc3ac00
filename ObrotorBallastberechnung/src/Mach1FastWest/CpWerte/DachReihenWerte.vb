' Builds and caches one ReihenWerte per roof side, each from that side's attic height on the
' assigned Dach, and picks the governing cp value for an area across several sides. Dach must be
' set before any ReihenWerte property is read, because the first read dereferences it; Modul and
' Gestellsystem are only held here. getCpWertAusBereich reads through the four lazy properties, so
' the first query for a side creates its ReihenWerte and later queries reuse it.
Imports Obrotor.Ballastberechnung.Hilfsklasse

Namespace Mach1FastWest.CpWerte

Public Class DachReihenWerte

	Private m_Dach As Dach
	Private m_Modul As Modul
    Private m_Gestellsystem As Gestellsystem
	Private m_ReihenWerteNord As ReihenWerte
	Private m_ReihenWerteSued As ReihenWerte
	Private m_ReihenWerteWest As ReihenWerte
	Private m_ReihenWerteOst As ReihenWerte
	''' <summary>
	''' Leaves Dach, Modul and Gestellsystem as Nothing; Dach must be assigned through its property
	''' before any side values are read.
	''' </summary>
	Sub New()
		Me.New(Nothing, Nothing, Nothing)
	End Sub

    Sub New(p_Dach As Dach, p_Modul As Modul, p_Gestellsystem As Gestellsystem)
		Me.m_Dach = p_Dach
		Me.m_Modul = p_Modul
		Me.m_Gestellsystem = p_Gestellsystem

		Me.m_ReihenWerteNord = Nothing
		Me.m_ReihenWerteSued = Nothing
		Me.m_ReihenWerteWest = Nothing
		Me.m_ReihenWerteOst = Nothing
	End Sub

	Public Property Dach() As Dach
		Get
			Return Me.m_Dach
		End Get
		Set(value As Dach)
			Me.m_Dach = value
		End Set
	End Property

	Public Property Modul() As Modul
		Get
			Return Me.m_Modul
		End Get
		Set(value As Modul)
			Me.m_Modul = value
		End Set
	End Property

    Public Property Gestellsystem() As Gestellsystem
		Get
			Return Me.m_Gestellsystem
		End Get
		Set(value As Gestellsystem)
			Me.m_Gestellsystem = value
		End Set
    End Property

    ''' <summary>
    ''' Created on first read from Dach.HoeheAttikaNord_mm and kept afterwards, so a later change of
    ''' Dach or its attic height does not reach an instance that already exists; the other three
    ''' sides behave the same way.
    ''' </summary>
    Public ReadOnly Property ReihenWerteNord() As ReihenWerte
        Get
            If True Then
                If Me.m_ReihenWerteNord Is Nothing Then
                    Me.m_ReihenWerteNord = New ReihenWerte(Me.Dach.HoeheAttikaNord_mm)
                End If
            End If
            Return Me.m_ReihenWerteNord
        End Get
    End Property

    Public ReadOnly Property ReihenWerteSued() As ReihenWerte
		Get
			If True Then
				If Me.m_ReihenWerteSued Is Nothing Then
                        Me.m_ReihenWerteSued = New ReihenWerte(Me.Dach.HoeheAttikaSued_mm)
                    End If
			End If
			Return Me.m_ReihenWerteSued
        End Get
    End Property

    Public ReadOnly Property ReihenWerteWest() As ReihenWerte
		Get
			If True Then
				If Me.m_ReihenWerteWest Is Nothing Then
                        Me.m_ReihenWerteWest = New ReihenWerte(Me.Dach.HoeheAttikaWest_mm)
                    End If
			End If
			Return Me.m_ReihenWerteWest
		End Get
	End Property

    Public ReadOnly Property ReihenWerteOst() As ReihenWerte
		Get
			If True Then
				If Me.m_ReihenWerteOst Is Nothing Then
                        Me.m_ReihenWerteOst = New ReihenWerte(Me.Dach.HoeheAttikaOst_mm)
                    End If
			End If
			Return Me.m_ReihenWerteOst
		End Get
	End Property

	''' <summary>
	''' Returns the smallest cp value among the requested sides, so the most negative one wins; for
	''' example, sides Nord and West giving -0.46 and -0.61 yield -0.61. Directions other than the
	''' four handled below are skipped, and a duplicated direction does not change the result.
	''' </summary>
	Public Function getCpWertAusBereich(p_bereich As BereichKombiniert, p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double

		Dim tmpListCpWerte As New List(Of Double)

		For Each himmelsrichtung As modEnum.Himmelsrichtung In p_Himmelsrichtungen

			Select Case himmelsrichtung
				Case modEnum.Himmelsrichtung.Nord
					tmpListCpWerte.Add(Me.ReihenWerteNord(p_bereich))
				Case modEnum.Himmelsrichtung.Sued
					tmpListCpWerte.Add(Me.ReihenWerteSued(p_bereich))
				Case modEnum.Himmelsrichtung.West
					tmpListCpWerte.Add(Me.ReihenWerteWest(p_bereich))
				Case modEnum.Himmelsrichtung.Ost
					tmpListCpWerte.Add(Me.ReihenWerteOst(p_bereich))
			End Select

		Next

		Dim tmpCpWert As Double = Double.MaxValue
		For Each anotherCpWert As Double In tmpListCpWerte
			tmpCpWert = Math.Min(tmpCpWert, anotherCpWert)
		Next

		' No value was collected, as with an empty direction list, so 0 is returned instead of the
		' start value.
		If tmpCpWert = Double.MaxValue Then
			Return 0
		End If

		Return tmpCpWert

	End Function

End Class


End Namespace
