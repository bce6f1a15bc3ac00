Option Strict On
Imports System.Drawing

Namespace Hilfsklasse
''' <summary>
''' Hilfsklasse zum Abspeichern von C und Cp Werten. Sie wird eingesetzt um die Werte aus Tabellen nach Excel-Exporten 
''' einzulesen
''' </summary>
''' <remarks>Die Klasse wird lediglich als Hilfsklasse beim Einlesen der Cp und C Werte aus der Tabelle
''' in die Datenbank benötigt, ich glaube nicht dass sie an irgendeinem anderen Ort noch eingesetzt wird </remarks>
''' <history>
'''     17/02/2008 - Klasse CPWert hinzugefügt
'''     11/03/2008 - -> Nun auch Spalte als Eigenschaft zulässig
''' </history>
Public Class CpWert

#Region " Eigenschaften "

    Private m_Name As String
    ''' <summary>
    ''' Wird gebraucht um zu Sehen um welchen Spalte Cp-Wert es sich handelt. Der Name ist kein Cp Wert sondern eine Information über den Bereich
    ''' des Cp-Wertes zum Beispiel Cpos1 oder Cpos_eink
    ''' </summary>
    ''' <remarks>Wird nur als zusätzliche Information gebraucht, wird intern auch nicht benötigt falls die Spalteneigenschaft ausgefüllt wurde</remarks>
    ''' <history>
    ''' 	18.02.2008	Created
    ''' </history>
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property

    Private m_Spalte As Integer
    ''' <summary>
    ''' Speichert die Spalte des Cp-Wertes ab zur Angabe um welchen Cp-Wert es sich genau handelt
    ''' </summary>
    ''' <remarks>Hat im Moment für die Lösung keine Bedeutung wird nur als Zusatzinformation zur Visualisierung benötigt</remarks>
    Public Property Spalte() As Integer
        Get
            Return m_Spalte
        End Get
        Set(value As Integer)
            m_Spalte = value
        End Set
    End Property

    Private m_Wert As Double
    ''' <summary>
    ''' Hier wird der Wert des CP-Wertes gespeichert
    ''' </summary>
    ''' <remarks>Der Wert wird mit Vorzeichen abgespeichert das heisst ein Wert von 1.5 ist anders als -1.5 und wird unterschiedlich behandelt.
    ''' Sie erscheinen daher auch in unterschiedlichen Farben</remarks>
    Public Property Wert() As Double
        Get
            Return m_Wert
        End Get
        Set(value As Double)
            m_Wert = value
        End Set
    End Property

    Private m_Farbe As Color
    ''' <summary>
    ''' Visualisiert die Farbin denen die Definitons-/Randzone angezeigt wird
    ''' </summary>
    ''' <remarks> Die Farbeigenschaft wird primär für die Ausgabe der Datei verwendet um die Daten zu visualisieren</remarks>
    Public Property Farbe() As Color
        Get
            Return m_Farbe
        End Get
        Set(value As Color)
            m_Farbe = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Erstellt ein CpWert Objekt indem alle notwendigen Eigenschaften abgefüllt werden. Es wird die Definitive Form verlangt das heisst ein
    ''' vollständig ausgefülltes CpWert Objekt
    ''' </summary>
    ''' <param name="p_Name">Name des Cp Wertes gem Norm etwa Cp1 Cp2 </param>
    ''' <param name="p_Spalte">Spalte aus der der entsprechende Wert stammt bei Beispiel 1/2 der Norm wird bei Eck-Wind die erste Spalte
    ''' benötigt</param>
    ''' <param name="p_Wert">Eigentlicher Wert und muss ein allfälliges Vorzeichen umfassen da &gt; als als zwei Zonen behandelt wird</param>
    ''' <param name="p_Farbe">Farbe in welcher der C_Wert angezeigt werden soll </param>
    ''' <history>
    ''' 	17/02/2008 - Konstruktor der Klasse CpWert hinzugefügt 
    ''' </history>
    Public Sub New(p_Name As String, p_Spalte As Integer, p_Wert As Double, p_Farbe As Color)
        ' Values are taken as given without checks, and the sign of p_Wert is kept.
        m_Name = p_Name
        m_Spalte = p_Spalte
        m_Wert = p_Wert
        m_Farbe = p_Farbe
    End Sub
#Region " Öffentliche Funktionen "

    ''' <summary>
    ''' Ausgabe des Wertes als String
    ''' </summary>
    ''' <returns>Der String beinhaltet alle Eigenschaften des Objektes X Durch Semikola getrennt in der Form: (Name;Spalte;Wert;Farbe)</returns>
    ''' <remarks>Diese Funktion kommt nur beim Speichern der Cp-daten in eine Cp-Datei-Liste zum Einsatz</remarks>
    ''' <history>
    '''     11/03/2008 - Bei Ausgabe auch die Farbe speichern
    ''' </history>
    Public Function getWertAlsString() As String
        ' The order Name;Spalte;Wert;Farbe is the order getKlasseAusString reads back. CStr writes
        ' Wert with the current culture's decimal separator, so the text must be read under the
        ' same culture. A Name containing a semicolon adds a field, and the line is then rejected
        ' on reading. The colour is written as the signed ARGB integer, so opaque colours appear
        ' as negative numbers.
        Return Name & ";" & CStr(m_Spalte) & ";" & CStr(Wert) & ";" & CStr(Farbe.ToArgb())
    End Function

    ''' <summary>
    ''' Erstellt ein CPWert Objekt aus einem Stringabschnitt
    ''' </summary>
    ''' <history>
    ''' 	22/02/2008 - Keine Verwendung in eigentlicher Funktion
    ''' </history>
    Public Shared Function getKlasseAusString(ByVal p_String As String) As CpWert
        Dim p_ZeichenArray() As String
        Dim erg As CpWert = Nothing

        ' A Nothing string throws here. Empty fields are kept, so a line with exactly three
        ' semicolons always gives four parts.
        p_ZeichenArray = p_String.Split(";"c)
        ' Any other field count returns Nothing instead of raising an error, so callers must check
        ' the result.
        If p_ZeichenArray.GetLength(0) = 4 Then
            ' CInt and CDbl throw InvalidCastException on text that is not numeric, and CDbl
            ' parses with the current culture. FromArgb restores exactly the colour written by
            ' ToArgb, alpha included.
            erg = New CpWert(p_ZeichenArray(0), CInt(p_ZeichenArray(1)), CDbl(p_ZeichenArray(2)), Color.FromArgb(CInt(p_ZeichenArray(3))))
        End If
        Return erg
    End Function

#End Region
End Class
End Namespace
