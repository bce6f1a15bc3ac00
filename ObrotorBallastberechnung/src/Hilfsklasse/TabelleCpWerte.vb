Namespace Hilfsklasse
Partial Public Class TabelleCpWerte


    ''' <summary>
    ''' Rows are keyed by row number, so the list keeps them in ascending row order whatever order
    ''' they were added in.
    ''' </summary>
    Private m_Zeilen As Generic.SortedList(Of Integer, TabellenZeileCpWerte)
    Private m_Name As String


#Region "Konstruktoren"
    ''' <summary>
    ''' Keeps the caller's list instance, so later changes to that list also change this table.
    ''' </summary>
    Public Sub New(ByVal p_Name As String, ByVal p_Zeilen As Generic.SortedList(Of Integer, TabellenZeileCpWerte))
        m_Zeilen = p_Zeilen
        m_Name = p_Name
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Name der Tabelle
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
    ''' Liste aller Zeilen mit seinen Zeilen
    ''' </summary>
    Public Property Zeilen() As Generic.SortedList(Of Integer, TabellenZeileCpWerte)
        Get
            Return m_Zeilen
        End Get
        Set(ByVal value As Generic.SortedList(Of Integer, TabellenZeileCpWerte))
            m_Zeilen = value
        End Set
    End Property

#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Gibt die Zeile als String zurück
    ''' </summary>
    Public Function getZeilenAlsString() As String
        Dim results As String = ""
        ' The format is the name, then the row count, then each row, joined by the separator
        ' that getKlasseAusString splits on.
        Dim trennzeichen As String = "\"
        'Name der Zeile
        results = Me.Name & trennzeichen
        'Anzahl der Zeilen
        results = results & Me.Zeilen.Count

        ' Rows come out in ascending row-number order because of the SortedList key.
        For Each zeile As TabellenZeileCpWerte In Me.Zeilen.Values
            results = results & trennzeichen & zeile.getZeileAlsString
        Next

        Return results
    End Function


#End Region


#Region "Shared"

    ''' <summary>
    '''  erstellt anhand des String-Werts ein CpWert-Klasse
    ''' </summary>
    ''' <returns>Tabellenzeile</returns>
    Public Shared Function getKlasseAusString(ByVal p_String As String) As TabelleCpWerte
        ' Only inputs that split into exactly 5 or 7 parts are read. Part 1 (the row count) is
        ' never read. Five parts give three rows and seven parts give five. Any other count
        ' returns the new instance without setting a name or adding rows.
        Dim result As TabelleCpWerte
        Dim teile As String()

        result = New TabelleCpWerte

        'Aufteilen der Strings
        teile = p_String.Split("\"c)

        'konnten die Werte alle umgewandelt werden

        If teile.GetLength(0) = 5 Then

            'Name der Zeile
            result.Name = teile(0)

            Dim zeileTemp As TabellenZeileCpWerte

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(2))
            ' Add throws ArgumentException if two rows carry the same row number.
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(3))
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(4))
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

            Return result
        End If

        'konnten die Werte alle umgewandelt werden
        If teile.GetLength(0) = 7 Then
            'Name der Zeile
            result.Name = teile(0)

            Dim zeileTemp As TabellenZeileCpWerte

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(2))
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(3))
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(4))
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(5))
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

            zeileTemp = TabellenZeileCpWerte.getKlasseAusString(teile(6))
            result.Zeilen.Add(zeileTemp.Zeile, zeileTemp)

        End If


        Return result
    End Function

#End Region


End Class
End Namespace
