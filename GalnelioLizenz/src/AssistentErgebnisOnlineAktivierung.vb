''' <summary>
''' Shows the wizard's final result page. activate builds a status text from resource fragments with
''' the stored server response inserted, blocks going back, and sets the headline. Call
''' setServerAntwort before activate, because the response is only read while that text is
''' formatted.
''' </summary>
Public Class AssistentErgebnisOnlineAktivierung : Inherits AssistentBase

    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        ' The parts passed through p_funcGetText are localized and the others are inserted as they
        ' are. The whole concatenation acts as the format string, and m_ServerAntwort fills its
        ' placeholder.
        tbStatus.Text = String.Format("" + p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Part1) + My.Resources.UI_Ergebnis_ResultText_Part2 + p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Part3) + vbCrLf + _
                        p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Part4) + My.Resources.UI_Ergebnis_ResultText_Part5 + p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Part6) + vbCrLf + _
                        p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Part7) + My.Resources.UI_Ergebnis_ResultText_Part8 + p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Part9) + vbCrLf + _
                        p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Server_Message), m_ServerAntwort)

        ' Going back is blocked only when the page sits inside FrmAktivierungsAssistent.
        If TypeOf ParentForm Is FrmAktivierungsAssistent Then CType(ParentForm, FrmAktivierungsAssistent).disableNavigationBack()

        ' This part is added after formatting, so any braces in it are not read as placeholders.
        tbStatus.Text &= vbCrLf & p_funcGetText(My.Resources.UI_Ergebnis_ResultText_Part14)

        Headline = p_funcGetText(My.Resources.UI_Ergebnis_Headline)
    End Sub

    Public Overrides Function checkAllowNextStep() As Boolean
        ' Signals that the next step is allowed before confirming.
        doAllowNextStep(Me, New EventArgs())
        Return True
    End Function

    ''' <summary>
    ''' Stays Nothing until setServerAntwort is called.
    ''' </summary>
    Dim m_ServerAntwort As String
    Public Sub setServerAntwort(ByVal p_ServerAntwort As String)
        m_ServerAntwort = p_ServerAntwort
    End Sub


End Class
