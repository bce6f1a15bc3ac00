' Collects single values for each side of a roof and picks one coefficient for a combined area.
' The roof, module and rack system are held in fields. For each compass direction, one EinzelWerte
' object is built on first read from the rack's tilt angle and row spacing and the roof's edge
' distance, parapet height and edge zone for that side. getCpWertAusBereich reads these objects
' for the requested directions and returns the smallest value. Dach and Gestellsystem must be set
' before any direction value is read.
Namespace Mach1.CpWerte
    Public Class DachEinzelWerte


#Region "Fields"
        Private m_Dach As Obrotor.Ballastberechnung.Hilfsklasse.Dach
        Private m_Modul As Obrotor.Ballastberechnung.Hilfsklasse.Modul
        Private m_Gestellsystem As Obrotor.Ballastberechnung.Hilfsklasse.Gestellsystem
        ''' <summary>
        ''' Caches for the four directions. Nothing means not yet built, and each getter fills its
        ''' own field on first access.
        ''' </summary>
        Private m_EinzelWerteNord As EinzelWerte
        Private m_EinzelWerteSued As EinzelWerte
        Private m_EinzelWerteWest As EinzelWerte
        Private m_EinzelWerteOst As EinzelWerte
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Leaves Dach, Modul and Gestellsystem as Nothing, so they must be assigned before a
        ''' direction property is read, or its getter throws a NullReferenceException.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(ByVal p_Dach As Obrotor.Ballastberechnung.Hilfsklasse.Dach, _
                       ByVal p_Modul As Obrotor.Ballastberechnung.Hilfsklasse.Modul, _
                       ByVal p_Gestellsystem As Obrotor.Ballastberechnung.Hilfsklasse.Gestellsystem)
            Me.m_Dach = p_Dach
            Me.m_Modul = p_Modul
            Me.m_Gestellsystem = p_Gestellsystem
            Me.m_EinzelWerteNord = Nothing
            Me.m_EinzelWerteSued = Nothing
            Me.m_EinzelWerteWest = Nothing
            Me.m_EinzelWerteOst = Nothing
        End Sub
#End Region

#Region "Properties"
        ''' <summary>
        ''' Assigning Dach or Gestellsystem after a direction value has been read does not rebuild
        ''' that cached value, which keeps the inputs from its first access.
        ''' </summary>
        Public Property Dach() As Hilfsklasse.Dach
            Get
                Return Me.m_Dach
            End Get
            Set(ByVal value As Hilfsklasse.Dach)
                Me.m_Dach = value
            End Set
        End Property
        Public Property Modul() As Hilfsklasse.Modul
            Get
                Return Me.m_Modul
            End Get
            Set(ByVal value As Hilfsklasse.Modul)
                Me.m_Modul = value
            End Set
        End Property
        Public Property Gestellsystem() As Hilfsklasse.Gestellsystem
            Get
                Return Me.m_Gestellsystem
            End Get
            Set(ByVal value As Hilfsklasse.Gestellsystem)
                Me.m_Gestellsystem = value
            End Set
        End Property

        Public ReadOnly Property EinzelWerteNord() As EinzelWerte
            Get
                ' Built only once. The north side uses its own edge distance and parapet height,
                ' while tilt angle, row spacing and edge zone are shared by all four directions.
                If (Me.m_EinzelWerteNord Is Nothing) Then
                    Me.m_EinzelWerteNord = New EinzelWerte(Me.Gestellsystem.AufstaenderungsWinkel, _
                                                           Me.Dach.RandAbstandNord_mm, _
                                                           Me.Dach.HoeheAttikaNord_mm, _
                                                           Me.Gestellsystem.GewaehlteReihenEinteilung_mm, _
                                                           Me.Dach.RandZone_mm)
                End If
                Return Me.m_EinzelWerteNord
            End Get
        End Property
        Public ReadOnly Property EinzelWerteSued() As EinzelWerte
            Get
                If (Me.m_EinzelWerteSued Is Nothing) Then
                    Me.m_EinzelWerteSued = New EinzelWerte(Me.Gestellsystem.AufstaenderungsWinkel, _
                                                           Me.Dach.RandAbstandSued_mm, _
                                                           Me.Dach.HoeheAttikaSued_mm, _
                                                           Me.Gestellsystem.GewaehlteReihenEinteilung_mm, _
                                                           Me.Dach.RandZone_mm)
                End If
                Return Me.m_EinzelWerteSued
            End Get
        End Property
        Public ReadOnly Property EinzelWerteWest() As EinzelWerte
            Get
                If Me.m_EinzelWerteWest Is Nothing Then
                    Me.m_EinzelWerteWest = New EinzelWerte(Me.Gestellsystem.AufstaenderungsWinkel, _
                                                           Me.Dach.RandAbstandWest_mm, _
                                                           Me.Dach.HoeheAttikaWest_mm, _
                                                           Me.Gestellsystem.GewaehlteReihenEinteilung_mm, _
                                                           Me.Dach.RandZone_mm)
                End If
                Return Me.m_EinzelWerteWest
            End Get
        End Property
        Public ReadOnly Property EinzelWerteOst() As EinzelWerte
            Get
                If Me.m_EinzelWerteOst Is Nothing Then
                    Me.m_EinzelWerteOst = New EinzelWerte(Me.Gestellsystem.AufstaenderungsWinkel, _
                                                          Me.Dach.RandAbstandOst_mm, _
                                                          Me.Dach.HoeheAttikaOst_mm, _
                                                          Me.Gestellsystem.GewaehlteReihenEinteilung_mm, _
                                                          Me.Dach.RandZone_mm)
                End If
                Return Me.m_EinzelWerteOst
            End Get
        End Property
#End Region

#Region "Methods"
        ''' <summary>
        ''' Returns the lowest value among the requested directions that apply to the area, reading
        ''' each by indexing that direction's EinzelWerte with the area. North contributes only for
        ''' N1–N3 and M1–M3, south only for M1–M3 and S1–S3, and west and east for any area.
        ''' Example: Nord and Sued with S2 skips north and returns the south value, while Nord alone
        ''' with S1 collects nothing and returns 0.0.
        ''' </summary>
        Public Function getCpWertAusBereich(ByVal p_bereich As BereichKombiniert, _
                                            ByVal p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double

            Dim Werte As New List(Of Double)

            ' A repeated direction adds the same value again, which leaves the minimum unchanged.
            ' A list that is Nothing throws.
            For Each Richtung As modEnum.Himmelsrichtung In p_Himmelsrichtungen
                Select Case Richtung
                    Case modEnum.Himmelsrichtung.Nord
                        Select Case p_bereich
                            Case BereichKombiniert.N1, BereichKombiniert.N2, BereichKombiniert.N3, BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3
                                Werte.Add(Me.EinzelWerteNord(p_bereich))
                        End Select
                    Case modEnum.Himmelsrichtung.Sued
                        Select Case p_bereich
                            Case BereichKombiniert.M1, BereichKombiniert.M2, BereichKombiniert.M3, BereichKombiniert.S1, BereichKombiniert.S2, BereichKombiniert.S3
                                Werte.Add(Me.EinzelWerteSued(p_bereich))
                        End Select
                    Case modEnum.Himmelsrichtung.West
                        Werte.Add(Me.EinzelWerteWest(p_bereich))
                    Case modEnum.Himmelsrichtung.Ost
                        Werte.Add(Me.EinzelWerteOst(p_bereich))
                End Select
            Next

            ' Starts at Double.MaxValue so the first collected value replaces it. If it is still
            ' MaxValue afterwards, no direction applied and 0.0 is returned.
            Dim minWert As Double = Double.MaxValue
            For Each wert As Double In Werte
                minWert = Math.Min(minWert, wert)
            Next

            If minWert = Double.MaxValue Then
                Return 0.0
            Else
                Return minWert
            End If

        End Function

#End Region

    End Class
End Namespace
