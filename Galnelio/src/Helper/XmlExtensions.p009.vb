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

    ''' <summary>
    ''' Enum values by name.
    ''' </summary>
    Public NotInheritable Class [Enum]

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The value of the given enum type with the given name (case ignored); the type's zero
        ''' value where the name is missing.
        ''' </summary>
        Public Shared Function getEnumFromName(ByVal p_Type As Type, ByVal p_Name As String) As Object
            If String.IsNullOrEmpty(p_Name) Then Return System.Enum.ToObject(p_Type, 0)
            Return System.Enum.Parse(p_Type, p_Name, True)
        End Function

    End Class

    ''' <summary>
    ''' Days of the first twelve months of operation of a plant, from the first of its month of
    ''' commissioning (the plant's Year and Month) on.
    ''' </summary>
    Public NotInheritable Class EndOfYearWorker

        Private Sub New()
        End Sub

        Public Shared Function GetTwelweWithAdditionalDaysDay(ByVal p_Installation As Object) As Integer
            Dim start As New Date(CInt(p_Installation.Year), CInt(p_Installation.Month), 1)
            Return CInt((start.AddMonths(12) - start).TotalDays)
        End Function

    End Class

End Namespace
