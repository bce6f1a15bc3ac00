' Pairs an article number with a quantity, both fixed at construction and exposed only through
' read-only properties.
Namespace Hilfsklasse

    Public Class StuecklisteAusgabeElement
        Private m_Artikelnummer As String
        Private m_Anzahl As Double

        Public ReadOnly Property Artikelnummer As String
            Get
                Return m_Artikelnummer
            End Get
        End Property

        Public ReadOnly Property Anzahl As Double
            Get
                Return m_Anzahl
            End Get
        End Property

        Public Sub New()
            Me.New("", 0.0)
        End Sub

        ''' <summary>
        ''' Values are stored as given, with no checks for null, empty or negative input.
        ''' </summary>
        Public Sub New(ByVal p_Artikelnummer As String,
                           ByVal p_Anzahl As Double)
            m_Artikelnummer = p_Artikelnummer
            m_Anzahl = p_Anzahl
        End Sub

    End Class

End Namespace
