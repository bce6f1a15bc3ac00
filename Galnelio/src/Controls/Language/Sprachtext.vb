Namespace Galnelio.Controls

    ''' <summary>
    ''' What the language controls share: the text of a key from the program's text table, and
    ''' the tooltip that shows a control's ToolTipText.
    ''' </summary>
    Friend Module Sprachtext

        Private ReadOnly s_ToolTip As New ToolTip()

        ''' <summary>The text of p_TextKey; p_DefaultText where there is no key or the table has no text for it.</summary>
        Friend Function Uebersetze(ByVal p_TextKey As String, ByVal p_DefaultText As String) As String
            If String.IsNullOrEmpty(p_TextKey) Then Return p_DefaultText
            Dim text As String = Galnelio.Sprache.Sprache.getText(p_TextKey)
            If String.IsNullOrEmpty(text) OrElse text = p_TextKey Then Return p_DefaultText
            Return text
        End Function

        Friend Sub SetzeToolTip(ByVal p_Control As Control, ByVal p_Text As String)
            s_ToolTip.SetToolTip(p_Control, p_Text)
        End Sub

        Friend Function HoleToolTip(ByVal p_Control As Control) As String
            Return s_ToolTip.GetToolTip(p_Control)
        End Function

    End Module

End Namespace
