' Keeps the Dach, Modul and Gestellsystem of one roof and builds one BlockWerte per compass
' direction the first time it is read. Each BlockWerte takes the Gestellsystem's
' AufstaenderungsWinkel and GewaehlteReihenEinteilung_mm, the Dach's RandZone_mm, and that side's
' RandAbstand and HoeheAttika. getCpWertAusBereich reads these BlockWerte for one combined area
' and a set of directions, and returns the smallest value found, or 0 when no direction applies.
' Dach and Gestellsystem must be assigned before any BlockWerte is read.
Namespace Mach1.CpWerte

    Public Class DachBlockWerte

        'life time
        Public Sub New()
            ' Leaves all three inputs Nothing, so they must be assigned through the properties
            ' before a BlockWerte property is read; otherwise the lazy construction dereferences
            ' Nothing.
            Me.New(Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(p_Dach As Hilfsklasse.Dach, p_Modul As Hilfsklasse.Modul, p_Gestellsystem As Hilfsklasse.Gestellsystem)
            m_Dach = p_Dach
            m_Modul = p_Modul
            m_Gestellsystem = p_Gestellsystem
            ' With the four caches cleared, each BlockWerte property builds its instance from the
            ' current Dach and Gestellsystem on first read.
            m_BlockWerteNord = Nothing
            m_BlockWerteSued = Nothing
            m_BlockWerteWest = Nothing
            m_BlockWerteOst = Nothing
        End Sub

        'properties
        Private m_Dach As Hilfsklasse.Dach
        Public Property Dach() As Hilfsklasse.Dach
            Get
                Return Me.m_Dach
            End Get
            Set(value As Hilfsklasse.Dach)
                ' Assigning a new Dach does not clear a BlockWerte that has already been built, so
                ' that instance keeps the Dach values it read when it was created.
                Me.m_Dach = value
            End Set
        End Property

        Private m_Modul As Hilfsklasse.Modul
        Public Property Modul() As Hilfsklasse.Modul
            Get
                Return Me.m_Modul
            End Get
            Set(value As Hilfsklasse.Modul)
                Me.m_Modul = value
            End Set
        End Property

        Private m_Gestellsystem As Hilfsklasse.Gestellsystem
        Public Property Gestellsystem() As Hilfsklasse.Gestellsystem
            Get
                Return Me.m_Gestellsystem
            End Get
            Set(value As Hilfsklasse.Gestellsystem)
                ' The same holds for Gestellsystem: a cached BlockWerte keeps the angle and row
                ' division it was built with.
                Me.m_Gestellsystem = value
            End Set
        End Property

        'inhalt
        Private m_BlockWerteNord As BlockWerte
        Public ReadOnly Property BlockWerteNord() As BlockWerte
            Get
                ' Lazy cache: the instance is built once from the north edge distance and the
                ' north attika height, then reused on every later read.
                Dim cacheNeuErzeugen As Boolean = Me.m_BlockWerteNord Is Nothing

                If cacheNeuErzeugen Then
                    'neu
                    m_BlockWerteNord = New CpWerte.BlockWerte(Me.Gestellsystem.AufstaenderungsWinkel, Me.Dach.RandAbstandNord_mm, Me.Dach.HoeheAttikaNord_mm, Me.Gestellsystem.GewaehlteReihenEinteilung_mm, Me.Dach.RandZone_mm)
                End If

                'rückgabe
                Return Me.m_BlockWerteNord
            End Get
        End Property

        Private m_BlockWerteSued As BlockWerte
        Public ReadOnly Property BlockWerteSued() As BlockWerte
            Get
                ' Same lazy pattern as north, using the south edge distance and attika height.
                Dim cacheNeuErzeugen As Boolean = Me.m_BlockWerteSued Is Nothing

                If cacheNeuErzeugen Then
                    'neu
                    m_BlockWerteSued = New CpWerte.BlockWerte(Me.Gestellsystem.AufstaenderungsWinkel, Me.Dach.RandAbstandSued_mm, Me.Dach.HoeheAttikaSued_mm, Me.Gestellsystem.GewaehlteReihenEinteilung_mm, Me.Dach.RandZone_mm)
                End If

                'rückgabe
                Return Me.m_BlockWerteSued
            End Get
        End Property

        Private m_BlockWerteWest As BlockWerte
        Public ReadOnly Property BlockWerteWest() As BlockWerte
            Get
                Dim cacheNeuErzeugen As Boolean = Me.m_BlockWerteWest Is Nothing

                If cacheNeuErzeugen Then
                    'neu
                    m_BlockWerteWest = New CpWerte.BlockWerte(Me.Gestellsystem.AufstaenderungsWinkel, Me.Dach.RandAbstandWest_mm, Me.Dach.HoeheAttikaWest_mm, Me.Gestellsystem.GewaehlteReihenEinteilung_mm, Me.Dach.RandZone_mm)
                End If

                'rückgabe
                Return Me.m_BlockWerteWest
            End Get
        End Property

        Private m_BlockWerteOst As BlockWerte
        Public ReadOnly Property BlockWerteOst() As BlockWerte
            Get
                Dim cacheNeuErzeugen As Boolean = Me.m_BlockWerteOst Is Nothing

                If cacheNeuErzeugen Then
                    'neu
                    m_BlockWerteOst = New CpWerte.BlockWerte(Me.Gestellsystem.AufstaenderungsWinkel, Me.Dach.RandAbstandOst_mm, Me.Dach.HoeheAttikaOst_mm, Me.Gestellsystem.GewaehlteReihenEinteilung_mm, Me.Dach.RandZone_mm)
                End If

                'rückgabe
                Return Me.m_BlockWerteOst
            End Get
        End Property

        'kleinsten wert ermitteln
        Public Function getCpWertAusBereich(p_bereich As BereichKombiniert, p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double
            'werte sammeln
            Dim lst As New List(Of Double)

            ' Each listed direction adds at most one value. A direction that appears twice adds
            ' the same value again, which leaves the minimum unchanged.
            For Each h As Himmelsrichtung In p_Himmelsrichtungen
                Select Case h
                    Case Himmelsrichtung.Nord
                        Select Case p_bereich
                            ' North contributes only for N and M areas, so an S area asked with
                            ' north alone collects nothing.
                            Case BereichKombiniert.N1, BereichKombiniert.N2, BereichKombiniert.N3, BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3
                                lst.Add(Me.BlockWerteNord(p_bereich))
                        End Select

                    Case Himmelsrichtung.Sued
                        Select Case p_bereich
                            ' South contributes only for M and S areas. West and east below add a
                            ' value for every area.
                            Case BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3, BereichKombiniert.S1, BereichKombiniert.S2, BereichKombiniert.S3
                                lst.Add(Me.BlockWerteSued(p_bereich))
                        End Select

                    Case Himmelsrichtung.West
                        lst.Add(Me.BlockWerteWest(p_bereich))

                    Case Himmelsrichtung.Ost
                        lst.Add(Me.BlockWerteOst(p_bereich))
                End Select
            Next

            'kleinsten wert ermitteln
            Dim result As Double = Double.MaxValue
            ' Because the start value is Double.MaxValue, the first collected value always
            ' replaces it.
            For Each d As Double In lst
                result = Math.Min(result, d)
            Next
            ' Example: area S2 with Nord and West skips Nord, so the west value is returned. Area
            ' S2 with only Nord, or an empty direction list, leaves the list empty, and 0 is
            ' returned.
            If result = Double.MaxValue Then      '0-wert, wenn keine werte berechnnet wurden, da bereich nichts mit der eingegebenen fläche, also farbe, gemein hat.
                Return 0
            Else
                Return result
            End If
        End Function

    End Class

End Namespace
