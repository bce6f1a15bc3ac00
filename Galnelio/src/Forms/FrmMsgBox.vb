Imports System.Windows.Forms

Namespace Galnelio.Forms

    ''' <summary>
    ''' Message box without time limit: FrmMsgBoxTimer with no closing time.
    ''' </summary>
    Public NotInheritable Class FrmMsgBox

        Private Sub New()
        End Sub

        Public Shared Function showMsgBox(ByVal p_parentForm As Form, ByVal p_prompt As String, ByVal p_msgBoxStyle As MsgBoxStyle, ByVal p_title As String) As MsgBoxResult
            Return FrmMsgBoxTimer.showMsgBox(p_parentForm, p_prompt, p_msgBoxStyle, p_title, 0)
        End Function

    End Class

End Namespace
