Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>
    ''' The rules of the input masks: which text a mask lets through while it is typed, and how a
    ''' number is shown under it.
    ''' </summary>
    Friend Module Maskierung

        ''' <summary>The decimal places of a number mask; -1 for the masks that hold text.</summary>
        Friend Function Nachkommastellen(ByVal p_Maske As Maske) As Integer
            Select Case p_Maske
                Case Maske.ZahlNachStellen1, Maske.ZahlNachStellen1MitTausendertrennzeichen : Return 1
                Case Maske.ZahlNachStellen2, Maske.ZahlNachStellen2MitTausendertrennzeichen : Return 2
                Case Maske.ZahlNachStellen3, Maske.ZahlNachStellen3MitTausendertrennzeichen : Return 3
                Case Maske.ZahlNachStellen4 : Return 4
                Case Maske.ZahlNachStellen6, Maske.ZahlNachStellen6MitTausendertrennzeichen : Return 6
                Case Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt : Return 8
                Case Maske.ZahlOhneNachkommaStellen, Maske.ZahlOhneNachkommaStellenMitTausendertrennzeichen : Return 0
                Case Else : Return -1
            End Select
        End Function

        Friend Function MitTausendertrennzeichen(ByVal p_Maske As Maske) As Boolean
            Return p_Maske.ToString().EndsWith("MitTausendertrennzeichen")
        End Function

        ''' <summary>
        ''' True when p_Text, as typed so far, fits the mask: a number mask takes digits, a minus in
        ''' front, one decimal separator with no more places than the mask has, and, where the mask
        ''' has them, thousands separators.
        ''' </summary>
        Friend Function Erlaubt(ByVal p_Text As String, ByVal p_Maske As Maske, ByVal p_Kultur As CultureInfo) As Boolean
            Dim stellen As Integer = Nachkommastellen(p_Maske)
            Dim zahlen As NumberFormatInfo = p_Kultur.NumberFormat
            Dim muster As String
            If stellen >= 0 Then
                Dim ziffern As String = If(MitTausendertrennzeichen(p_Maske), "[\d" & Regex.Escape(zahlen.NumberGroupSeparator) & "]*", "\d*")
                muster = "-?" & ziffern
                If stellen > 0 Then muster &= "(" & Regex.Escape(zahlen.NumberDecimalSeparator) & "\d{0," & stellen & "})?"
            Else
                Select Case p_Maske
                    Case Maske.TextMitFuehrenderNull : muster = "\d*"
                    Case Maske.KommunikationsNummer : muster = "[\d +\-/()]*"
                    Case Maske.Postleitzahl : muster = "[\p{L}\d \-]*"
                    Case Maske.EmailAdresse : muster = "[^\s@]*@?[^\s@]*"
                    Case Else : Return True
                End Select
            End If
            Return Regex.IsMatch(p_Text, "^" & muster & "$")
        End Function

        ''' <summary>p_Wert as the mask shows a number, or as p_Format says where one is given.</summary>
        Friend Function Formatiere(ByVal p_Wert As Decimal, ByVal p_Maske As Maske, ByVal p_Kultur As CultureInfo, Optional ByVal p_Format As String = Nothing) As String
            If Not String.IsNullOrEmpty(p_Format) Then Return p_Wert.ToString(p_Format, p_Kultur)
            Dim stellen As Integer = Nachkommastellen(p_Maske)
            If p_Maske = Maske.ZahlMitNoetigenAberMaximal8NachStellenGetrimmt Then Return p_Wert.ToString("0.########", p_Kultur)
            If stellen < 0 Then Return p_Wert.ToString(p_Kultur)
            Return p_Wert.ToString(If(MitTausendertrennzeichen(p_Maske), "N", "F") & stellen, p_Kultur)
        End Function

        ''' <summary>Reads the number in p_Text; Nothing where it holds none.</summary>
        Friend Function LiesZahl(ByVal p_Text As String, ByVal p_Kultur As CultureInfo) As Decimal?
            Dim wert As Decimal
            If Decimal.TryParse(p_Text, NumberStyles.Number, p_Kultur, wert) Then Return wert
            Return Nothing
        End Function

    End Module

End Namespace
