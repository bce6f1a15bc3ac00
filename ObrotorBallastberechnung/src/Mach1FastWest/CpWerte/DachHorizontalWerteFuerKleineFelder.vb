' Keeps one HorizontalWerteFuerKleineFelder table for each of the four directions of a roof, each
' built from that direction's parapet height in millimetres taken from Dach. getCpWertAusBereich
' reads the tables for the requested directions at one combined zone and returns the smallest
' value, or 0.0 if it collected none. Dach must be set before any direction property or
' getCpWertAusBereich is used, because the tables are created from it on first access. Modul and
' Gestellsystem are only stored and returned here.
Imports Obrotor.Ballastberechnung.Hilfsklasse


Namespace Mach1FastWest.CpWerte
    Public Class DachHorizontalWerteFuerKleineFelder
        Private m_Dach As Dach
        Private m_Modul As Modul
        Private m_Gestellsystem As Gestellsystem

#Region "Referenced"
        ''' <summary>
        ''' Each of these stays Nothing until its direction property is first read, and from then on
        ''' holds the same table for the lifetime of the object.
        ''' </summary>
        Private m_HorizontalWerteFuerKleineFelderNord As HorizontalWerteFuerKleineFelder
        Private m_HorizontalWerteFuerKleineFelderSued As HorizontalWerteFuerKleineFelder
        Private m_HorizontalWerteFuerKleineFelderWest As HorizontalWerteFuerKleineFelder
        Private m_HorizontalWerteFuerKleineFelderOst As HorizontalWerteFuerKleineFelder
#End Region 'Referenced

#Region "Constructor"
        ''' <summary>
        ''' With this constructor Dach is Nothing, so reading any direction property before
        ''' assigning Dach raises a NullReferenceException.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(p_Dach As Dach, p_Modul As Modul, p_Gestellsystem As Gestellsystem)
            m_Dach = p_Dach
            m_Modul = p_Modul
            m_Gestellsystem = p_Gestellsystem
            m_HorizontalWerteFuerKleineFelderNord = Nothing
            m_HorizontalWerteFuerKleineFelderSued = Nothing
            m_HorizontalWerteFuerKleineFelderWest = Nothing
            m_HorizontalWerteFuerKleineFelderOst = Nothing
        End Sub
#End Region 'Constructor


#Region "Properties"
        Public Property Dach As Dach
            Get
                Return m_Dach
            End Get
            Set(value As Dach)
                ' Assigning a new Dach does not clear tables already created, so they keep the
                ' values built from the earlier roof's parapet heights.
                m_Dach = value
            End Set
        End Property

        Public Property Modul As Modul
            Get
                Return m_Modul
            End Get
            Set(value As Modul)
                m_Modul = value
            End Set
        End Property

        Public Property Gestellsystem As Gestellsystem
            Get
                Return m_Gestellsystem
            End Get
            Set(value As Gestellsystem)
                m_Gestellsystem = value
            End Set
        End Property


        ''' <summary>
        ''' Gibt die Horizontalwerte für die Nord-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property HorizontalWerteFuerKleineFelderNord As HorizontalWerteFuerKleineFelder
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_HorizontalWerteFuerKleineFelderNord Is Nothing Then
                    ' Created only on the first read and reused afterwards, so the parapet height
                    ' is read once per direction.
                    m_HorizontalWerteFuerKleineFelderNord = New HorizontalWerteFuerKleineFelder(Me.Dach.HoeheAttikaNord_mm)
                End If

                ' liefere Horizontalwerte zurück:
                Return m_HorizontalWerteFuerKleineFelderNord
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Horizontalwerte für die Süd-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property HorizontalWerteFuerKleineFelderSued As HorizontalWerteFuerKleineFelder
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_HorizontalWerteFuerKleineFelderSued Is Nothing Then
                    m_HorizontalWerteFuerKleineFelderSued = New HorizontalWerteFuerKleineFelder(Me.Dach.HoeheAttikaSued_mm)
                End If

                ' liefere Horizontalwerte zurück:
                Return m_HorizontalWerteFuerKleineFelderSued
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Horizontalwerte für die West-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property HorizontalWerteFuerKleineFelderWest As HorizontalWerteFuerKleineFelder
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_HorizontalWerteFuerKleineFelderWest Is Nothing Then
                    m_HorizontalWerteFuerKleineFelderWest = New HorizontalWerteFuerKleineFelder(Me.Dach.HoeheAttikaWest_mm)
                End If

                ' liefere Horizontalwerte zurück:
                Return m_HorizontalWerteFuerKleineFelderWest
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Horizontalwerte für die Ost-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property HorizontalWerteFuerKleineFelderOst As HorizontalWerteFuerKleineFelder
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_HorizontalWerteFuerKleineFelderOst Is Nothing Then
                    m_HorizontalWerteFuerKleineFelderOst = New HorizontalWerteFuerKleineFelder(Me.Dach.HoeheAttikaOst_mm)
                End If

                ' liefere Horizontalwerte zurück:
                Return m_HorizontalWerteFuerKleineFelderOst
            End Get
        End Property
#End Region 'Properties

#Region "Functions"

        ''' <summary>
        ''' Looks up the zone in the default indexer of each listed direction's table and returns
        ''' the smallest value found. For example, a list of Nord and West, where Nord gives -1.2
        ''' and West gives -0.8, returns -1.2. Listing a direction twice adds the same value twice,
        ''' which leaves the minimum unchanged.
        ''' </summary>
        Public Function getCpWertAusBereich(p_bereich As BereichKombiniert, p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double
            ' Liste für den minimalen Cp-Wert erstellen:
            Dim lst_Werte As New List(Of Double)

            ' Each listed direction builds its table on demand, so only the requested directions
            ' ever read their parapet height.
            For Each itm_Himmelsrichtung As Himmelsrichtung In p_Himmelsrichtungen
                Select Case itm_Himmelsrichtung
                    Case Himmelsrichtung.Nord
                        lst_Werte.Add(Me.HorizontalWerteFuerKleineFelderNord(p_bereich))
                    Case Himmelsrichtung.Sued
                        lst_Werte.Add(Me.HorizontalWerteFuerKleineFelderSued(p_bereich))
                    Case Himmelsrichtung.West
                        lst_Werte.Add(Me.HorizontalWerteFuerKleineFelderWest(p_bereich))
                    Case Himmelsrichtung.Ost
                        lst_Werte.Add(Me.HorizontalWerteFuerKleineFelderOst(p_bereich))
                    ' Any other Himmelsrichtung value adds nothing, so a list made only of such
                    ' values gives the same result as an empty list.
                    Case Else
                        ' nix tun!
                End Select
            Next

            ' minimalen Wert bestimmen:
            Dim min_wert = Double.MaxValue
            ' The minimum starts at Double.MaxValue, so the first collected value always replaces
            ' it. If the list is empty it stays at Double.MaxValue, and the check below then
            ' returns 0.0.
            For Each itm_wert As Double In lst_Werte
                min_wert = Math.Min(min_wert, itm_wert)
            Next

            ' wert zurückgeben:
            If min_wert = Double.MaxValue Then
                ' Wert wurde nicht überschrieben => dann keine Cp-Werte!
                Return 0.0
            Else
                ' Cp-Wert zurückgeben
                Return min_wert
            End If
        End Function

#End Region 'Functions
    End Class
End Namespace
