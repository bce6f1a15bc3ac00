Partial Public Class FrmMsgBoxTimer

    ''' <summary>
    ''' Adds nothing of its own: all five arguments go unchanged to the base form's constructor.
    ''' </summary>
    Public Sub New(ByVal p_parentForm As Form, ByVal p_prompt As String, ByVal p_msgBoxStyle As MsgBoxStyle, ByVal p_title As String, ByVal p_TimeToClose_sec As Integer)
        MyBase.New(p_parentForm, p_prompt, p_msgBoxStyle, p_title, p_TimeToClose_sec)
    End Sub

End Class
