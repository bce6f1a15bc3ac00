Namespace Hilfsklasse
Partial Public Class TabellenZeileCpWerte
    ''' <summary>
    ''' Columns are keyed 1 to 5, and WertSpalte1 to WertSpalte5 read exactly these keys.
    ''' </summary>
    Private m_Werte As Generic.SortedList(Of Integer, CpWert)
    Private m_Zeile As Integer
    Private m_Name As String

#Region "Konstruktoren"

    ''' <summary>
    ''' Legt eine zeile an
    ''' </summary>
    ''' <param name="p_Name">Name der Zeile Headline z.B E</param>
    ''' <param name="p_Werte">Liste mit allen Cp Werten der Zeile</param>
    Public Sub New(ByVal p_Name As String, ByVal p_Zeile As Integer, ByVal p_Werte As Generic.SortedList(Of Integer, CpWert))
        ' Keeps the caller's list instance. If it lacks any key from 1 to 5, the matching
        ' WertSpalte property throws KeyNotFoundException.
        m_Name = p_Name
        m_Zeile = p_Zeile
        m_Werte = p_Werte
    End Sub

    ''' <summary>
    ''' Legt eine zeile an
    ''' </summary>
    ''' <param name="p_Name">Name der Zeile Headline z.B E</param>
    Public Sub New(ByVal p_Name As String, ByVal p_Zeile As Integer, ByVal p_WertSpalte1 As CpWert, ByVal p_WertSpalte2 As CpWert, ByVal p_WertSpalte3 As CpWert, ByVal p_WertSpalte4 As CpWert, ByVal p_WertSpalte5 As CpWert)

        ' Keys 1 to 5 are what WertSpalte1 to WertSpalte5 look up, so they must not be renumbered.
        m_Werte = New Generic.SortedList(Of Integer, CpWert)
        m_Werte.Add(1, p_WertSpalte1)
        m_Werte.Add(2, p_WertSpalte2)
        m_Werte.Add(3, p_WertSpalte3)
        m_Werte.Add(4, p_WertSpalte4)
        m_Werte.Add(5, p_WertSpalte5)
        m_Name = p_Name
        m_Zeile = p_Zeile

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Benennung von Headline
    ''' </summary>
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    ''' <summary>
    ''' Zeile in Tabelle
    ''' </summary>
    Public Property Zeile() As Integer
        Get
            Return m_Zeile
        End Get
        Set(ByVal value As Integer)
            m_Zeile = value
        End Set
    End Property

    ''' <summary>
    ''' gesamte Werte list
    ''' </summary>
    Private Property Werte() As Generic.SortedList(Of Integer, CpWert)
        Get
            Return m_Werte
        End Get
        Set(ByVal value As Generic.SortedList(Of Integer, CpWert))
            m_Werte = value
        End Set
    End Property

    ''' <summary>
    ''' Wert spalte 1
    ''' </summary>
    Public ReadOnly Property WertSpalte1() As CpWert
        Get
            ' Throws KeyNotFoundException when column 1 is missing from the list.
            Return m_Werte(1)
        End Get
    End Property

    ''' <summary>
    ''' Wert spalte 2
    ''' </summary>
    Public ReadOnly Property WertSpalte2() As CpWert
        Get
            Return m_Werte(2)
        End Get
    End Property

    ''' <summary>
    ''' Wert spalte 3
    ''' </summary>
    Public ReadOnly Property WertSpalte3() As CpWert
        Get
            Return m_Werte(3)
        End Get
    End Property

    ''' <summary>
    ''' Wert spalte 4
    ''' </summary>
    Public ReadOnly Property WertSpalte4() As CpWert
        Get
            Return m_Werte(4)
        End Get
    End Property

    ''' <summary>
    ''' Wert spalte 5
    ''' </summary>
    Public ReadOnly Property WertSpalte5() As CpWert
        Get
            Return m_Werte(5)
        End Get
    End Property


#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Gibt die Zeile als String zurück
    ''' </summary>
    Public Function getZeileAlsString() As String
        Dim results As String = ""
        ' The format is the name, the row number and the five values, which makes seven parts.
        ' No separator follows the last value.
        Dim trennzeichen As String = "@"

        'Name der Zeile
        results = Me.Name & trennzeichen
        'Nummer der Zeile
        results = results & Me.Zeile & trennzeichen

        'Alle Werte
        results = results & Me.WertSpalte1.getWertAlsString() & trennzeichen
        results = results & Me.WertSpalte2.getWertAlsString() & trennzeichen
        results = results & Me.WertSpalte3.getWertAlsString() & trennzeichen
        results = results & Me.WertSpalte4.getWertAlsString() & trennzeichen
        results = results & Me.WertSpalte5.getWertAlsString()


        Return results
    End Function

#End Region


#Region "Shared"

    ''' <summary>
    '''  erstellt anhand des String-Werts ein CpWert-Klasse
    ''' </summary>
    ''' <returns>Tabellenzeile</returns>
    Public Shared Function getKlasseAusString(ByVal p_String As String) As TabellenZeileCpWerte
        Dim result As TabellenZeileCpWerte
        Dim teile As String()

        'Aufteilen der Strings
        teile = p_String.Split("@"c)


        'konnten die Werte alle umgewandelt werden

        If teile.GetLength(0) = 7 Then
            ' Needs exactly seven parts: the name, the row number and five values. CInt throws
            ' InvalidCastException when part 1 is not a number.
            result = New TabellenZeileCpWerte(teile(0), CInt(teile(1)), CpWert.getKlasseAusString(teile(2)), _
             CpWert.getKlasseAusString(teile(3)), CpWert.getKlasseAusString(teile(4)), CpWert.getKlasseAusString(teile(5)), CpWert.getKlasseAusString(teile(6)))
        Else
            ' Any other part count returns an instance from the parameterless constructor instead
            ' of throwing, so callers cannot tell malformed input from a real row by an exception.
            result = New TabellenZeileCpWerte
        End If

        Return result
    End Function

#End Region

End Class
End Namespace
