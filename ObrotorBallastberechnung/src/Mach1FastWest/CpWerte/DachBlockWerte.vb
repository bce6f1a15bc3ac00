' Combines per-direction BlockWerte instances into a single cp value for a roof. Dach, Modul and
' Gestellsystem are held as settable references. The parapet height for each compass side is read
' from Dach the first time that side's BlockWerte is requested, and the result is kept.
' getCpWertAusBereich then collects the cp value of one area from each requested side and returns
' the smallest.
Imports Obrotor.Ballastberechnung.Hilfsklasse

Namespace Mach1FastWest.CpWerte

Public Class DachBlockWerte

    Public Sub New()
        ' Leaves Dach as Nothing. Reading any BlockWerte property before assigning Dach throws
        ' NullReferenceException.
        MyClass.New(Nothing, Nothing, Nothing)
    End Sub

    Public Sub New(p_Dach As Dach, p_Modul As Modul, p_Gestellsystem As Gestellsystem)
        m_Dach = p_Dach
        Modul = p_Modul
        m_Gestellsystem = p_Gestellsystem
        m_BlockWerteNord = Nothing
        m_BlockWerteSued = Nothing
        m_BlockWerteWest = Nothing
        m_BlockWerteOst = Nothing
    End Sub

    Private m_Dach As Dach
    ''' <summary>
    ''' Replacing Dach does not clear BlockWerte already created, so they keep the heights of the
    ''' previous roof.
    ''' </summary>
    Public Property Dach As Dach
        Get
            Return m_Dach
        End Get
        Set(p_Dach As Dach)
            m_Dach = p_Dach
        End Set
    End Property

    Private m_Modul As Modul
    Public Property Modul As Modul
        Get
            Return m_Modul
        End Get
        Set(p_Modul As Modul)
            m_Modul = p_Modul
        End Set
    End Property

    Private m_Gestellsystem As Gestellsystem
    Public Property Gestellsystem As Gestellsystem
        Get
            Return m_Gestellsystem
        End Get
        Set(p_Gestellsystem As Gestellsystem)
            m_Gestellsystem = p_Gestellsystem
        End Set
    End Property

    Private m_BlockWerteNord As BlockWerte
    Public ReadOnly Property BlockWerteNord As BlockWerte
        Get

            ' Built lazily from the north parapet height at first access and reused afterwards;
            ' the other three directions follow the same pattern.
            If m_BlockWerteNord Is Nothing Then
                m_BlockWerteNord = New BlockWerte(Dach.HoeheAttikaNord_mm)
            End If

            Return m_BlockWerteNord
        End Get

    End Property
    Private m_BlockWerteSued As BlockWerte
    Public ReadOnly Property BlockWerteSued As BlockWerte
        Get

            If m_BlockWerteSued Is Nothing Then
                m_BlockWerteSued = New BlockWerte(Dach.HoeheAttikaSued_mm)
            End If

            Return m_BlockWerteSued
        End Get

    End Property
    Private m_BlockWerteWest As BlockWerte
    Public ReadOnly Property BlockWerteWest As BlockWerte
        Get

            If m_BlockWerteWest Is Nothing Then
                m_BlockWerteWest = New BlockWerte(Dach.HoeheAttikaWest_mm)
            End If

            Return m_BlockWerteWest
        End Get

    End Property

    Private m_BlockWerteOst As BlockWerte
    Public ReadOnly Property BlockWerteOst As BlockWerte
        Get

            If m_BlockWerteOst Is Nothing Then
                m_BlockWerteOst = New BlockWerte(Dach.HoeheAttikaOst_mm)
            End If

            Return m_BlockWerteOst
        End Get

    End Property


    ''' <summary>
    ''' Only Nord, Sued, West and Ost contribute; other values are skipped, and duplicates add the
    ''' same value twice without changing the result. Example: OM1 for Nord (ATT, -0.14) and Ost
    ''' (non-ATT, -0.17) returns -0.17.
    ''' </summary>
    Public Function getCpWertAusBereich(p_bereich As BereichKombiniert, p_Himmelsrichtungen As List(Of modEnum.Himmelsrichtung)) As Double
        Dim result As Double
        Dim ListeCpWerte As New List(Of Double)

        For Each Himmelsrichtung In p_Himmelsrichtungen
            Select Case Himmelsrichtung
                Case modEnum.Himmelsrichtung.Nord
                    ListeCpWerte.Add(BlockWerteNord.cp_Wert(p_bereich))
                Case modEnum.Himmelsrichtung.Sued
                    ListeCpWerte.Add(BlockWerteSued.cp_Wert(p_bereich))
                Case modEnum.Himmelsrichtung.West
                    ListeCpWerte.Add(BlockWerteWest.cp_Wert(p_bereich))
                Case modEnum.Himmelsrichtung.Ost
                    ListeCpWerte.Add(BlockWerteOst.cp_Wert(p_bereich))
            End Select
        Next

        ' Starting at Double.MaxValue lets the loop pick the minimum without treating the first
        ' entry specially.
        result = Double.MaxValue
        For Each cpWert In ListeCpWerte
            result = Math.Min(result, cpWert)
        Next

        ' Still MaxValue only when no direction contributed, such as an empty list; 0 is returned
        ' then.
        If result = Double.MaxValue Then result = 0

        Return result
    End Function


End Class
End Namespace
