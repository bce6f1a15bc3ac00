Namespace Galnelio.Sprache

    ''' <summary>
    ''' The program's text table: the texts of the chosen language by their text key.
    ''' </summary>
    Public NotInheritable Class Sprache

        Private Shared ReadOnly s_Texte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Private Sub New()
        End Sub

        ''' <summary>Enters p_Text as the text of p_TextKey.</summary>
        Public Shared Sub setText(ByVal p_TextKey As String, ByVal p_Text As String)
            s_Texte(p_TextKey.Trim()) = p_Text
        End Sub

        ''' <summary>The text of p_TextKey; the key itself where the table holds none.</summary>
        Public Shared Function getText(ByVal p_TextKey As String) As String
            Dim text As String = Nothing
            If p_TextKey IsNot Nothing AndAlso s_Texte.TryGetValue(p_TextKey.Trim(), text) Then Return text
            Return p_TextKey
        End Function

    End Class

End Namespace
