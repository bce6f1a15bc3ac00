' Supplies cp values for a roof by keeping one ReihenWerte set for each side (north, south, west
' and east). Each set is built the first time it is read, from the roof's edge distance and
' parapet height on that side plus the mounting angle, row layout and edge zone.
' getCpWertAusBereich picks the sides that apply to an area and returns their smallest value. Dach
' and Gestellsystem must be set before any side is read.
Namespace Mach1.CpWerte

    Public Class DachReihenWerte

#Region "Properties"


        Public Property Dach As Hilfsklasse.Dach


        Public Property Modul As Hilfsklasse.Modul

        Public Property Gestellsystem As Hilfsklasse.Gestellsystem

        ''' <summary>
        ''' Filled on the first read of ReihenWerteNord and kept after that. Reassigning Dach or
        ''' Gestellsystem later does not rebuild it. Reading it while either is Nothing throws a
        ''' NullReferenceException.
        ''' </summary>
        Private m_ReihenWerteNord As ReihenWerte
        Public ReadOnly Property ReihenWerteNord As ReihenWerte
            Get
                If m_ReihenWerteNord Is Nothing Then
                    m_ReihenWerteNord = New ReihenWerte(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandNord_mm, Dach.HoeheAttikaNord_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_ReihenWerteNord
            End Get
        End Property


        ''' <summary>
        ''' Follows the same lazy pattern as the north side, using the south edge distance and
        ''' parapet height. The west and east caches below work the same way.
        ''' </summary>
        Private m_ReihenWerteSued As ReihenWerte
        Public ReadOnly Property ReihenWerteSued As ReihenWerte
            Get
                If m_ReihenWerteSued Is Nothing Then
                    m_ReihenWerteSued = New ReihenWerte(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandSued_mm, Dach.HoeheAttikaSued_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_ReihenWerteSued
            End Get
        End Property


        Private m_ReihenWerteWest As ReihenWerte
        Public ReadOnly Property ReihenWerteWest As ReihenWerte
            Get
                If m_ReihenWerteWest Is Nothing Then
                    m_ReihenWerteWest = New ReihenWerte(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandWest_mm, Dach.HoeheAttikaWest_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_ReihenWerteWest
            End Get
        End Property


        Private m_ReihenWerteOst As ReihenWerte
        Public ReadOnly Property ReihenWerteOst As ReihenWerte
            Get
                If m_ReihenWerteOst Is Nothing Then
                    m_ReihenWerteOst = New ReihenWerte(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandOst_mm, Dach.HoeheAttikaOst_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_ReihenWerteOst
            End Get
        End Property

#End Region

#Region "Konstruktor"

        ''' <summary>
        ''' Leaves Dach, Modul and Gestellsystem as Nothing, so the caller must assign Dach and
        ''' Gestellsystem before reading any ReihenWerte property.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing, Nothing, Nothing)
        End Sub


        Public Sub New(ByVal p_Dach As Hilfsklasse.Dach, ByVal p_Modul As Hilfsklasse.Modul, ByVal p_Gestellsystem As Hilfsklasse.Gestellsystem)
            Me.Dach = p_Dach
            Me.Modul = p_Modul
            Me.Gestellsystem = p_Gestellsystem
        End Sub

#End Region

#Region "Methoden"

        ''' <summary>
        ''' Takes one value per listed direction that applies to the area and returns the lowest
        ''' one. A repeated direction adds the same value again, which leaves the minimum unchanged.
        ''' </summary>
        Public Function getCpWertAusBereich(ByVal p_bereich As BereichKombiniert, ByVal p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double
            Dim list As New List(Of Double)
            For Each himmelsrichtung In p_Himmelsrichtungen
                Select Case himmelsrichtung
                    Case modEnum.Himmelsrichtung.Nord
                        Select Case p_bereich
                            ' North only counts for N and M areas, so an S area asked for with
                            ' only Nord adds nothing.
                            Case BereichKombiniert.N1, BereichKombiniert.N2, BereichKombiniert.N3, BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3
                                list.Add(ReihenWerteNord(p_bereich))
                        End Select
                    Case modEnum.Himmelsrichtung.Sued
                        Select Case p_bereich
                            Case BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3, BereichKombiniert.S1, BereichKombiniert.S2, BereichKombiniert.S3
                                list.Add(ReihenWerteSued(p_bereich))
                        End Select
                    ' West and east count for every area, with no filter.
                    Case modEnum.Himmelsrichtung.West
                        list.Add(ReihenWerteWest(p_bereich))
                    Case modEnum.Himmelsrichtung.Ost
                        list.Add(ReihenWerteOst(p_bereich))
                End Select
            Next

            ' Double.MaxValue is the starting point, so the first real value always replaces it.
            ' For example, Nord -0.8 and West -1.2 give -1.2.
            Dim cpWert As Double = Double.MaxValue
            For Each cp In list
                cpWert = Math.Min(cpWert, cp)
            Next

            ' The value stays at MaxValue when no direction applied or the list was empty, and the
            ' result is then 0.
            If cpWert = Double.MaxValue Then Return 0

            Return cpWert

        End Function

#End Region

    End Class

End Namespace
