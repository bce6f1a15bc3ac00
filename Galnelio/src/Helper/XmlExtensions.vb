Imports System.Globalization
Imports System.Runtime.CompilerServices

Namespace Galnelio.Helper

    ''' <summary>
    ''' Values of XML attributes and elements: invariant culture, and the given default where the
    ''' text is missing or not a number.
    ''' </summary>
    Public Module XmlExtensions

        <Extension()>
        Public Function XMLStringToInt32(ByVal p_Text As String, ByVal p_Default As Integer) As Integer
            Dim result As Integer
            If Integer.TryParse(p_Text, NumberStyles.Integer, CultureInfo.InvariantCulture, result) Then Return result
            Return p_Default
        End Function

        <Extension()>
        Public Function XMLStringToDouble(ByVal p_Text As String, ByVal p_Default As Double) As Double
            Dim result As Double
            If Double.TryParse(p_Text, NumberStyles.Float, CultureInfo.InvariantCulture, result) Then Return result
            Return p_Default
        End Function

        <Extension()>
        Public Function XMLStringToBoolean(ByVal p_Text As String, ByVal p_Default As Boolean) As Boolean
            If p_Text Is Nothing Then Return p_Default
            Select Case p_Text.Trim().ToLowerInvariant()
                Case "true", "1"
                    Return True
                Case "false", "0"
                    Return False
            End Select
            Return p_Default
        End Function

    End Module

End Namespace
