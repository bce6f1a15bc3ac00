' The start step of the activation wizard offers four activation routes as radio buttons and lets
' the wizard advance only while one of them is selected. activate sets the captions and headline
' through the supplied text-lookup delegate and preselects online activation depending on whether
' an internet connection is detected. Every radio button's CheckedChanged handler reruns
' checkAllowNextStep, which tells the base wizard whether advancing is allowed.
Partial Public Class AssistentStart

    ''' <summary>
    ''' Any checked option raises the allow signal and returns True; with none checked it raises the
    ''' disallow signal and returns False.
    ''' </summary>
    Public Overrides Function checkAllowNextStep() As Boolean

        If radioOnlineAktivierung.Checked Then
            doAllowNextStep(Me, New EventArgs)
        ElseIf radioAktivierungscodeAnfordern.Checked Then
            doAllowNextStep(Me, New EventArgs)
        ElseIf radioAktivierungscodeEintragen.Checked Then
            doAllowNextStep(Me, New EventArgs)
        ElseIf radioKeineSeriennummer.Checked Then
            doAllowNextStep(Me, New EventArgs)
        Else
            doNotAllowNextStep(Me, New EventArgs)
            Return False
        End If

        Return True

    End Function

    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)

        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        Me.radioOnlineAktivierung.Text = p_funcGetText("Assistent_Start_Option_Online")
        ' Setting Checked to True fires CheckedChanged, so the next-step state is recomputed right
        ' away.
        Me.radioOnlineAktivierung.Checked = ModLizenz.InternetConnectionAvailableOverWinApi()
        Me.radioAktivierungscodeAnfordern.Text = p_funcGetText("Assistent_Start_Option_Anfordern")
        Me.radioAktivierungscodeEintragen.Text = p_funcGetText("Assistent_Start_Option_Manuell")
        Me.radioKeineSeriennummer.Text = p_funcGetText("Assistent_Start_Option_Keine_SN")

        ' Assigned after the base call, so this headline replaces any headline set there.
        Me.Headline = p_funcGetText("Überschrift_Aktivierung")

    End Sub

    ''' <summary>
    ''' Switching options fires two CheckedChanged events, one per radio button, and the later check
    ''' decides the final state.
    ''' </summary>
    Private Sub radioOnlineAktivierung_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioOnlineAktivierung.CheckedChanged
        checkAllowNextStep()
    End Sub
    Private Sub radioAktivierungscodeAnfordern_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioAktivierungscodeAnfordern.CheckedChanged
        checkAllowNextStep()
    End Sub
    Private Sub radioAktivierungscodeEintragen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioAktivierungscodeEintragen.CheckedChanged
        checkAllowNextStep()
    End Sub
    Private Sub radioKeineSeriennummer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioKeineSeriennummer.CheckedChanged
        checkAllowNextStep()
    End Sub
End Class
