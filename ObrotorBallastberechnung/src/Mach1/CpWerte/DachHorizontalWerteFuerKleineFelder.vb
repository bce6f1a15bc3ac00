' Builds wind pressure coefficient lookups for small fields on a flat roof, one per compass side,
' and picks the governing value for a combined area. Each side's lookup is created on first read
' from that side's edge distance and parapet height, plus the rack system's tilt angle, row
' spacing and the roof's edge zone. getCpWertAusBereich indexes these lookups with a combined area
' for each requested direction and returns the smallest result. Dach, Modul and Gestellsystem must
' be assigned before any lookup is read, because the getters dereference them.
Namespace Mach1.CpWerte
    Public Class DachHorizontalWerteFuerKleineFelder


        ''' <summary>
        ''' Leaves all three inputs Nothing, so the caller must set Dach and Gestellsystem through
        ''' the properties before reading any lookup.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(p_Dach As Hilfsklasse.Dach, p_Modul As Hilfsklasse.Modul, p_Gestellsystem As Hilfsklasse.Gestellsystem)
            m_Dach = p_Dach
            m_Modul = p_Modul
            m_Gestellsystem = p_Gestellsystem
            ' All four caches start empty so each side is built lazily; once built, a cache keeps
            ' the values read at that time even if Dach or Gestellsystem is replaced later.
            m_HorizontalWerteFuerKleineFelderNord = Nothing
            m_HorizontalWerteFuerKleineFelderSued = Nothing
            m_HorizontalWerteFuerKleineFelderWest = Nothing
            m_HorizontalWerteFuerKleineFelderOst = Nothing
        End Sub

#Region "Eigenschaften"

        ''' <summary>
        ''' Source of the per-side edge distances, parapet heights and the edge zone used by the
        ''' four lookups.
        ''' </summary>
        Private m_Dach As Hilfsklasse.Dach

        Public Property Dach() As Hilfsklasse.Dach
            Get
                Return m_Dach
            End Get
            Set(ByVal value As Hilfsklasse.Dach)
                m_Dach = value
            End Set
        End Property

        Private m_Modul As Hilfsklasse.Modul

        Public Property Modul() As Hilfsklasse.Modul
            Get
                Return m_Modul
            End Get
            Set(ByVal value As Hilfsklasse.Modul)
                m_Modul = value
            End Set
        End Property

        ''' <summary>
        ''' Supplies the tilt angle and chosen row spacing shared by all four lookups.
        ''' </summary>
        Private m_Gestellsystem As Hilfsklasse.Gestellsystem

        Public Property Gestellsystem() As Hilfsklasse.Gestellsystem
            Get
                Return m_Gestellsystem
            End Get
            Set(ByVal value As Hilfsklasse.Gestellsystem)
                m_Gestellsystem = value
            End Set
        End Property

#End Region

#Region "Eigenschaften"




        Public ReadOnly Property HorizontalWerteFuerKleineFelderNord() As HorizontalWerteFuerKleineFelder
            Get
                If m_HorizontalWerteFuerKleineFelderNord Is Nothing Then
                    ' Only the side-specific arguments differ between the four getters: north uses
                    ' the north edge distance and north parapet height.
                    m_HorizontalWerteFuerKleineFelderNord = New HorizontalWerteFuerKleineFelder(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandNord_mm, Dach.HoeheAttikaNord_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_HorizontalWerteFuerKleineFelderNord
            End Get
        End Property


        Private m_HorizontalWerteFuerKleineFelderNord As HorizontalWerteFuerKleineFelder

        Public ReadOnly Property HorizontalWerteFuerKleineFelderSued() As HorizontalWerteFuerKleineFelder
            Get
                If m_HorizontalWerteFuerKleineFelderSued Is Nothing Then
                    m_HorizontalWerteFuerKleineFelderSued = New HorizontalWerteFuerKleineFelder(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandSued_mm, Dach.HoeheAttikaSued_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_HorizontalWerteFuerKleineFelderSued
            End Get
        End Property
        Private m_HorizontalWerteFuerKleineFelderSued As HorizontalWerteFuerKleineFelder

        Public ReadOnly Property HorizontalWerteFuerKleineFelderWest() As HorizontalWerteFuerKleineFelder
            Get
                If m_HorizontalWerteFuerKleineFelderWest Is Nothing Then
                    m_HorizontalWerteFuerKleineFelderWest = New HorizontalWerteFuerKleineFelder(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandWest_mm, Dach.HoeheAttikaWest_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_HorizontalWerteFuerKleineFelderWest
            End Get
        End Property

        Private m_HorizontalWerteFuerKleineFelderWest As HorizontalWerteFuerKleineFelder

        Public ReadOnly Property HorizontalWerteFuerKleineFelderOst() As HorizontalWerteFuerKleineFelder
            Get
                If m_HorizontalWerteFuerKleineFelderOst Is Nothing Then
                    m_HorizontalWerteFuerKleineFelderOst = New HorizontalWerteFuerKleineFelder(Gestellsystem.AufstaenderungsWinkel, Dach.RandAbstandOst_mm, Dach.HoeheAttikaOst_mm, Gestellsystem.GewaehlteReihenEinteilung_mm, Dach.RandZone_mm)
                End If
                Return m_HorizontalWerteFuerKleineFelderOst
            End Get
        End Property
        Private m_HorizontalWerteFuerKleineFelderOst As HorizontalWerteFuerKleineFelder

#End Region

        ''' <summary>
        ''' Bestimmung des CpWertes für einen Bereich der Kombinierten Bereiche. Falls sich mehrere mögliche Bereiche ergeben, so wird der kleinste Wert zurückgegeben.
        ''' </summary>
        Public Function getCpWertAusBereich(p_bereich As BereichKombiniert, p_Himmelsrichtungen As Generic.List(Of modEnum.Himmelsrichtung)) As Double
            ' Collects one candidate value per direction that applies to the area; duplicate
            ' directions add the same value twice, which does not change the minimum.
            Dim tmp As New Generic.List(Of Double)
            For Each himmelsrichtung In p_Himmelsrichtungen
                Select Case himmelsrichtung
                    Case modEnum.Himmelsrichtung.Nord
                        Select Case p_bereich
                            ' North contributes only for N and M areas, so for an S area a north
                            ' entry in the list adds nothing.
                            Case BereichKombiniert.N1, BereichKombiniert.N2, BereichKombiniert.N3, BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3
                                tmp.Add(HorizontalWerteFuerKleineFelderNord(p_bereich))
                        End Select
                    Case modEnum.Himmelsrichtung.Sued
                        Select Case p_bereich
                            ' South mirrors north and contributes only for M and S areas.
                            Case BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3, BereichKombiniert.S1, BereichKombiniert.S2, BereichKombiniert.S3
                                tmp.Add(HorizontalWerteFuerKleineFelderSued(p_bereich))
                        End Select
                    Case modEnum.Himmelsrichtung.West
                        ' West and east are consulted for every area through the lookup's indexer.
                        tmp.Add(HorizontalWerteFuerKleineFelderWest(p_bereich))
                    Case modEnum.Himmelsrichtung.Ost
                        tmp.Add(HorizontalWerteFuerKleineFelderOst(p_bereich))
                End Select
            Next
            ' Example: directions Nord and Ost with area M1, lookups returning -0.6 and -0.9,
            ' gives min = -0.9; with only Nord and area S1 the list stays empty.
            Dim min As Double = Double.MaxValue
            For Each tmpWert In tmp
                min = Math.Min(min, tmpWert)
            Next
            ' An empty candidate list, from no directions or none applying, leaves min at its
            ' start value and the function returns 0 instead of Double.MaxValue.
            If min = Double.MaxValue Then
                Return 0
            End If
            Return min
        End Function

    End Class
End Namespace
