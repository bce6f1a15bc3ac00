Imports Obrotor.Ballastberechnung.Hilfsklasse


Namespace Mach1FastWest.CpWerte
    ''' <summary>
    ''' Holds wind pressure coefficients for one roof, with one EinzelWerte per compass direction,
    ''' each built from the parapet height on that side.
    ''' </summary>
    Public Class DachEinzelWerte
        Private m_Dach As Dach
        Private m_Modul As Modul
        Private m_Gestellsystem As Gestellsystem

#Region "Referenced"
        Private m_EinzelWerteNord As EinzelWerte
        Private m_EinzelWerteSued As EinzelWerte
        Private m_EinzelWerteWest As EinzelWerte
        Private m_EinzelWerteOst As EinzelWerte
#End Region 'Referenced

#Region "Constructor"
        Public Sub New()
            ' Leaves Dach unset. Dach must be assigned before any direction property is read, or
            ' the first read fails on the null roof.
            Me.New(Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(p_Dach As Dach, p_Modul As Modul, p_Gestellsystem As Gestellsystem)
            m_Dach = p_Dach
            m_Modul = p_Modul
            m_Gestellsystem = p_Gestellsystem
            m_EinzelWerteNord = Nothing
            m_EinzelWerteSued = Nothing
            m_EinzelWerteWest = Nothing
            m_EinzelWerteOst = Nothing
        End Sub
#End Region 'Constructor


#Region "Properties"
        Public Property Dach As Dach
            Get
                Return m_Dach
            End Get
            Set(value As Dach)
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
        ''' Gibt die Einzelwerte für die Nord-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property EinzelWerteNord As EinzelWerte
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_EinzelWerteNord Is Nothing Then
                    ' Built only on the first read and then kept, so later changes to Dach or its
                    ' parapet heights do not rebuild it.
                    m_EinzelWerteNord = New EinzelWerte(Me.Dach.HoeheAttikaNord_mm)
                End If

                ' liefere Einzelwerte zurück:
                Return m_EinzelWerteNord
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Einzelwerte für die Süd-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property EinzelWerteSued As EinzelWerte
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_EinzelWerteSued Is Nothing Then
                    m_EinzelWerteSued = New EinzelWerte(Me.Dach.HoeheAttikaSued_mm)
                End If

                ' liefere Einzelwerte zurück:
                Return m_EinzelWerteSued
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Einzelwerte für die West-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property EinzelWerteWest As EinzelWerte
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_EinzelWerteWest Is Nothing Then
                    m_EinzelWerteWest = New EinzelWerte(Me.Dach.HoeheAttikaWest_mm)
                End If

                ' liefere Einzelwerte zurück:
                Return m_EinzelWerteWest
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Einzelwerte für die Ost-Richtung zurück.
        ''' </summary>
        Public ReadOnly Property EinzelWerteOst As EinzelWerte
            Get
                ' Wert noch nicht berechnet? dann holen!
                If m_EinzelWerteOst Is Nothing Then
                    m_EinzelWerteOst = New EinzelWerte(Me.Dach.HoeheAttikaOst_mm)
                End If

                ' liefere Einzelwerte zurück:
                Return m_EinzelWerteOst
            End Get
        End Property
#End Region 'Properties

#Region "Functions"

        ''' <summary>
        ''' Returns the lowest coefficient of the zone over the given directions, e.g. Nord -1.2 and
        ''' West -0.8 give -1.2. An empty list, or one with none of the four directions, gives 0.0.
        ''' Repeated directions do not change the result.
        ''' </summary>
        Public Function getCpWertAusBereich(p_bereich As BereichKombiniert, p_Himmelsrichtungen As List(Of Himmelsrichtung)) As Double
            ' Liste für den minimalen Cp-Wert erstellen:
            Dim lst_Werte As New List(Of Double)

            ' Only the directions named here have their values built.
            For Each itm_Himmelsrichtung As Himmelsrichtung In p_Himmelsrichtungen
                Select Case itm_Himmelsrichtung
                    Case Himmelsrichtung.Nord
                        ' The argument goes to the default indexed property of EinzelWerte, which
                        ' selects the value for this zone.
                        lst_Werte.Add(Me.EinzelWerteNord(p_bereich))
                    Case Himmelsrichtung.Sued
                        lst_Werte.Add(Me.EinzelWerteSued(p_bereich))
                    Case Himmelsrichtung.West
                        lst_Werte.Add(Me.EinzelWerteWest(p_bereich))
                    Case Himmelsrichtung.Ost
                        lst_Werte.Add(Me.EinzelWerteOst(p_bereich))
                    ' Any other direction adds nothing to the minimum.
                    Case Else
                        ' nix tun!
                End Select
            Next

            ' minimalen Wert bestimmen:
            Dim min_wert = Double.MaxValue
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
