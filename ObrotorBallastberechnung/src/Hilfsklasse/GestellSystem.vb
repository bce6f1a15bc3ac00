' Holds the options chosen for one rack system: tilt angle, row spacing, protection mat,
' grounding, cable clamps, screwed row connectors, a continuous back wall and the number of
' bending tools. Each value is a plain field behind a read/write property, and only the row
' spacing is changed on the way out, being rounded when read. The parameterless constructor hands
' zeros and False to the full constructor, so a default instance has every option switched off.
Namespace Hilfsklasse
''' <summary>
''' Alle Panelspezifischen Eigenschaften(Form Panel in Arbeitsblatt)
''' </summary>
Public Class Gestellsystem

#Region " Eigenschaften "

    ''' <summary>
    ''' Whole degrees only; a fractional angle cannot be stored here.
    ''' </summary>
    Private m_AufstaenderungsWinkel_Grad As Integer

    Public Property AufstaenderungsWinkel() As Integer
        Get
            Return m_AufstaenderungsWinkel_Grad
        End Get
        Set(ByVal Value As Integer)
            m_AufstaenderungsWinkel_Grad = Value
        End Set
    End Property

    Private m_GewaehlteReihenEinteilung_mm As Double

    Public Property GewaehlteReihenEinteilung_mm() As Double
        Get
            ' The field keeps the unrounded value and only the getter rounds to whole millimetres,
            ' e.g. 1234.6 reads as 1235. Math.Round rounds halves to even, so 1234.5 reads as 1234
            ' and 1235.5 as 1236.
            Return Math.Round(m_GewaehlteReihenEinteilung_mm, 0)
        End Get
        Set(ByVal Value As Double)
            m_GewaehlteReihenEinteilung_mm = Value
        End Set
    End Property

    ''' <summary>
    ''' This flag and BautenschutzMatteAlu are stored separately; the class sets no relation between
    ''' them.
    ''' </summary>
    Private m_KeineBautenschutzmatte As Boolean
    Public Property KeineBautenschutzmatte() As Boolean
        Get
            Return m_KeineBautenschutzmatte
        End Get
        Set(ByVal Value As Boolean)
            m_KeineBautenschutzmatte = Value
        End Set
    End Property

    Private m_BautenschutzMatteAlu As Boolean
    Public Property BautenschutzMatteAlu() As Boolean
        Get
            Return m_BautenschutzMatteAlu
        End Get
        Set(ByVal Value As Boolean)
            m_BautenschutzMatteAlu = Value
        End Set
    End Property

    Private m_Erdung As Boolean

    Public Property Erdung() As Boolean
        Get
            Return m_Erdung
        End Get
        Set(ByVal Value As Boolean)
            m_Erdung = Value
        End Set
    End Property

    Private m_GeschraubteReihenverbinder As Boolean
    Public Property GeschraubteReihenverbinder() As Boolean
        Get
            Return m_GeschraubteReihenverbinder
        End Get
        Set(ByVal Value As Boolean)
            m_GeschraubteReihenverbinder = Value
        End Set
    End Property
    Private m_Kabelklemmen As Boolean

    Public Property Kabelklemmen() As Boolean
        Get
            Return m_Kabelklemmen
        End Get
        Set(ByVal Value As Boolean)
            m_Kabelklemmen = Value
        End Set
    End Property

    Private m_RueckWandDurchgehend As Boolean

    Public Property RueckWandDruchgehend() As Boolean
        Get
            Return m_RueckWandDurchgehend
        End Get
        Set(ByVal Value As Boolean)
            m_RueckWandDurchgehend = Value
        End Set
    End Property

    Private m_AnzahlBiegeWerkzeug As Integer
    Public Property AnzahlBiegeWerkzeug() As Integer
        Get
            Return m_AnzahlBiegeWerkzeug
        End Get
        Set(ByVal value As Integer)
            m_AnzahlBiegeWerkzeug = value
        End Set
    End Property
#End Region
#Region "Konstruktor"

    ''' <summary>
    ''' Callers must pass the Alu mat flag before the no-mat flag, which is the reverse of the
    ''' property order above. Both are Booleans, so swapping them is not caught by the compiler.
    ''' </summary>
    Public Sub New(p_AufstaenderungsWinkel_Grad As Integer, p_GewaehlteReihenEinteilung_mm As Double, p_BautenschutzMatteAlu As Boolean, p_KeineBautenschutzmatte As Boolean, p_Erdung As Boolean, p_Kabelklemmen As Boolean, p_GeschraubteReihenverbinder As Boolean, p_RueckWandBlechDruchgaengig As Boolean, p_AnzahlBiegeWerkzeuge As Integer)
        m_AufstaenderungsWinkel_Grad = p_AufstaenderungsWinkel_Grad
        m_GewaehlteReihenEinteilung_mm = p_GewaehlteReihenEinteilung_mm
        m_BautenschutzMatteAlu = p_BautenschutzMatteAlu
        m_Erdung = p_Erdung
        m_Kabelklemmen = p_Kabelklemmen
        m_GeschraubteReihenverbinder = p_GeschraubteReihenverbinder
        m_RueckWandDurchgehend = p_RueckWandBlechDruchgaengig
        m_AnzahlBiegeWerkzeug = p_AnzahlBiegeWerkzeuge
        m_KeineBautenschutzmatte = p_KeineBautenschutzmatte
    End Sub

    ''' <summary>
    ''' Passes 0 for the angle, the row spacing and the tool count, and False for all six flags.
    ''' </summary>
    Public Sub New()
        Me.New(0, 0, False, False, False, False, False, _
       False, 0)
    End Sub
#End Region
End Class
End Namespace
