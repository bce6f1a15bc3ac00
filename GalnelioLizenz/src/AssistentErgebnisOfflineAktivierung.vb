''' <summary>
''' Shows the wizard's offline-activation result page: it loads the status text and headline by text
''' key and never allows advancing.
''' </summary>
Public Class AssistentErgebnisOfflineAktivierung

#Region " public-Methoden "
    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)
        Me.tbStatus.Text = p_funcGetText("AktivierungsAssistentErgebnisOfflineAktivierung_Text")
        Me.Headline = p_funcGetText("AktivierungsAssistentErgebnisOfflineAktivierung_Headline")
    End Sub

    Public Overrides Function checkAllowNextStep() As Boolean
        ' Blocks advancing twice, by signalling doNotAllowNextStep and by returning False.
        Call Me.doNotAllowNextStep(Me, New System.EventArgs)
        Return False
    End Function
#End Region

End Class
