Namespace Hilfsklasse
''' <summary>
''' Hier werden alle weiteren Punkte die das Dach selbst betreffen gespeichert.
''' </summary>
Public Class Dach

#Region " Eigenschaften "

    Private m_DachLaenge_mm As Double

    ''' <summary>
    ''' This is the second input of RandZone_mm, where 0 means not entered.
    ''' </summary>
    Public Property DachLaenge_mm() As Double
        Get
            Return m_DachLaenge_mm
        End Get
        Set(value As Double)
            m_DachLaenge_mm = value
        End Set
    End Property

    Private m_DachBreite_mm As Double


    ''' <summary>
    ''' Angabe über die Dachbreite [in mm]
    ''' </summary>
    Public Property DachBreite_mm() As Double
        Get
            Return m_DachBreite_mm
        End Get
        Set(value As Double)
            m_DachBreite_mm = value
        End Set
    End Property

    Private m_Dachhoehe_mm As Double

    ''' <summary>
    ''' Gebäudehöhe gem dem Eingabeformular [in mm]
    ''' </summary>
    Public Property Dachhohe_mm() As Double
        Get
            Return m_Dachhoehe_mm
        End Get
        Set(value As Double)
            m_Dachhoehe_mm = value
        End Set
    End Property

    Private m_Dachneigung_Grad As Double

    ''' <summary>
    ''' Dachwinkel der Anlage in [Grad]
    ''' </summary>
    Public Property Dachneigung_Grad() As Double
        Get
            Return m_Dachneigung_Grad
        End Get
        Set(value As Double)
            m_Dachneigung_Grad = value
        End Set
    End Property

    Private m_GewaehlteReihenEinteilung_mm As Double

#Region "Angaben der Blechabkantung"

    ''' <summary>
    ''' None of the edge distances or parapet heights are checked for sign or range.
    ''' </summary>
    Private m_RandAbstandNord_mm As Double

    ''' <summary>
    ''' Randabstand Nord als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property RandAbstandNord_mm() As Double
        Get
            Return m_RandAbstandNord_mm
        End Get
        Set(value As Double)
            m_RandAbstandNord_mm = value
        End Set
    End Property

    Private m_RandAbstandSued_mm As Double

    ''' <summary>
    ''' Randabstand Süd als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property RandAbstandSued_mm() As Double
        Get
            Return m_RandAbstandSued_mm
        End Get
        Set(value As Double)
            m_RandAbstandSued_mm = value
        End Set
    End Property

    Private m_RandAbstandWest_mm As Double

    ''' <summary>
    ''' Randabstand West als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property RandAbstandWest_mm() As Double
        Get
            Return m_RandAbstandWest_mm
        End Get
        Set(value As Double)
            m_RandAbstandWest_mm = value
        End Set
    End Property

    Private m_RandAbstandOst_mm As Double

    ''' <summary>
    ''' Randabstand Ost als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property RandAbstandOst_mm() As Double
        Get
            Return m_RandAbstandOst_mm
        End Get
        Set(value As Double)
            m_RandAbstandOst_mm = value
        End Set
    End Property

    Private m_HoeheAttikaNord_mm As Double

    ''' <summary>
    ''' Attikahöhe Nord als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property HoeheAttikaNord_mm() As Double
        Get
            Return m_HoeheAttikaNord_mm
        End Get
        Set(value As Double)
            m_HoeheAttikaNord_mm = value
        End Set
    End Property

    Private m_HoeheAttikaSued_mm As Double

    ''' <summary>
    ''' Attikahöhe Süd als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property HoeheAttikaSued_mm() As Double
        Get
            Return m_HoeheAttikaSued_mm
        End Get
        Set(value As Double)
            m_HoeheAttikaSued_mm = value
        End Set
    End Property

    Private m_HoeheAttikaWest_mm As Double

    ''' <summary>
    ''' Attikahöhe West als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property HoeheAttikaWest_mm() As Double
        Get
            Return m_HoeheAttikaWest_mm
        End Get
        Set(value As Double)
            m_HoeheAttikaWest_mm = value
        End Set
    End Property

    Private m_HoeheAttikaOst_mm As Double

    ''' <summary>
    ''' Attikahöhe Ost als Steuergrösse für Reihenabkantung [in mm]
    ''' </summary>
    Public Property HoeheAttikaOst_mm() As Double
        Get
            Return m_HoeheAttikaOst_mm
        End Get
        Set(value As Double)
            m_HoeheAttikaOst_mm = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' True stands for gravel or green roof, and False for the other roof coverings.
    ''' </summary>
    Private m_DacheindeckungKiesOderGruen As Boolean
    ''' <summary>
    ''' Bestimmt den Wert FF für die Reibungskraft des Daches. Der Wert hängt von der Art des Daches ab (Kies/Gründach wird statt Holz/Eternit/Ziegeln gewählt).
    ''' </summary>
    Public Property DacheindeckungKiesOderGruen() As Boolean
        Get
            Return m_DacheindeckungKiesOderGruen
        End Get
        Set(value As Boolean)
            m_DacheindeckungKiesOderGruen = value
        End Set
    End Property

    ''' <summary>
    ''' Liefert die Randzone in Meter
    ''' </summary>
    Public ReadOnly Property RandZone_mm() As Double
        Get

            ' A length of 0 counts as not entered, and the zone then depends on the height alone.
            ' For example, a height of 10000 gives 2000.
            If DachLaenge_mm = 0 Then
                Return 2 * Dachhohe_mm / 10
            Else
                ' Otherwise the smaller of twice the height and the length is divided by 10. For
                ' example, height 10000 and length 30000 give 20000 / 10 = 2000, while length
                ' 15000 gives 15000 / 10 = 1500. When the two are equal, both branches give the
                ' same value. The result has the unit of the inputs, so mm in gives mm out.
                If 2 * Dachhohe_mm < DachLaenge_mm Then
                    Return 2 * Dachhohe_mm / 10
                Else
                    Return m_DachLaenge_mm / 10
                End If
            End If
        End Get
    End Property

#End Region

#Region " Konstrukor "

    ''' <summary>
    ''' All dimensions are 0 and the covering is not gravel, so RandZone_mm returns 0 until a height
    ''' is set.
    ''' </summary>
    Public Sub New()
        Me.New(0, 0, 0, 0, 0, 0, _
           0, 0, 0, 0, 0, 0, _
           0, False)
    End Sub

    ''' <summary>
    ''' All thirteen numbers are Double, so the compiler cannot catch two swapped arguments. Callers
    ''' must keep the order: length, width, height, slope, row division, edge distances N/S/W/O,
    ''' then parapet heights N/S/W/O.
    ''' </summary>
    Public Sub New(ByVal p_DachLaenge_mm As Double, ByVal p_DachBreite_mm As Double, ByVal p_Dachhoehe_mm As Double, ByVal p_Dachneigung_Grad As Double, ByVal p_GewaehlteReihenEinteilung_mm As Double, ByVal p_RandAbstandNord_mm As Double, ByVal p_RandAbstandSued_mm As Double, ByVal p_RandAbstandWest_mm As Double, ByVal p_RandAbstandOst_mm As Double, _
  ByVal p_HoeheAttikaNord_mm As Double, ByVal p_HoeheAttikaSued_mm As Double, ByVal p_HoeheAttikaWest_mm As Double, ByVal p_HoeheAttikaOst_mm As Double, ByVal p_DacheindeckungKiesOderGruen As Boolean)
        MyBase.New()
        ' Dach A
        m_DachLaenge_mm = p_DachLaenge_mm
        m_DachBreite_mm = p_DachBreite_mm
        m_Dachhoehe_mm = p_Dachhoehe_mm
        m_Dachneigung_Grad = p_Dachneigung_Grad
        m_GewaehlteReihenEinteilung_mm = p_GewaehlteReihenEinteilung_mm

        ' Dach B
        m_RandAbstandNord_mm = p_RandAbstandNord_mm
        m_RandAbstandSued_mm = p_RandAbstandSued_mm
        m_RandAbstandWest_mm = p_RandAbstandWest_mm
        m_RandAbstandOst_mm = p_RandAbstandOst_mm
        m_HoeheAttikaNord_mm = p_HoeheAttikaNord_mm
        m_HoeheAttikaSued_mm = p_HoeheAttikaSued_mm
        m_HoeheAttikaWest_mm = p_HoeheAttikaWest_mm
        m_HoeheAttikaOst_mm = p_HoeheAttikaOst_mm

        ' Dacheindeckung
        m_DacheindeckungKiesOderGruen = p_DacheindeckungKiesOderGruen
    End Sub

#End Region

End Class
End Namespace
