Namespace Galnelio.Controls

    ''' <summary>
    ''' What the controls share: the text of a key from the program's text table, the tooltip that
    ''' shows a control's ToolTipText, the border drawn in a colour, and a colour for a state.
    ''' </summary>
    Friend Module Sprachtext

        Private ReadOnly s_ToolTip As New ToolTip()

        ''' <summary>
        ''' The text of p_TextKey; p_DefaultText where there is no key, the table has no text for it
        ''' or the text is not to be looked up (p_Uebersetzen off).
        ''' </summary>
        Friend Function Uebersetze(ByVal p_TextKey As String, ByVal p_DefaultText As String, Optional ByVal p_Uebersetzen As Boolean = True) As String
            If Not p_Uebersetzen OrElse String.IsNullOrEmpty(p_TextKey) Then Return p_DefaultText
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

        ''' <summary>Draws a line in p_Farbe along the edge of p_Control; Color.Empty draws none.</summary>
        Friend Sub ZeichneRahmen(ByVal p_Graphics As Graphics, ByVal p_Control As Control, ByVal p_Farbe As Color)
            If p_Farbe.IsEmpty Then Return
            Using stift As New Pen(p_Farbe)
                p_Graphics.DrawRectangle(stift, 0, 0, p_Control.Width - 1, p_Control.Height - 1)
            End Using
        End Sub

        ''' <summary>
        ''' While p_Zustand holds, p_Control's text takes p_Farbe (where it is one) and its own
        ''' ForeColor is kept in p_Eigene; once it no longer holds, the kept colour comes back.
        ''' </summary>
        Friend Sub Umfaerben(ByVal p_Control As Control, ByRef p_Eigene As Color, ByVal p_Farbe As Color, ByVal p_Zustand As Boolean)
            If p_Zustand AndAlso Not p_Farbe.IsEmpty Then
                If p_Eigene.IsEmpty Then p_Eigene = p_Control.ForeColor
                p_Control.ForeColor = p_Farbe
            ElseIf Not p_Eigene.IsEmpty Then
                p_Control.ForeColor = p_Eigene
                p_Eigene = Color.Empty
            End If
        End Sub

    End Module

End Namespace
