' Wizard page where the user chooses how to request activation: by email, fax or phone, each
' offered as a radio button. activate runs the base setup and then localizes the option labels
' through the supplied text delegate. Each option's CheckedChanged handler reruns
' checkAllowNextStep, which tells the base wizard through doAllowNextStep or doNotAllowNextStep
' whether the next step is allowed.
Imports Galnelio.Serialisation
Imports Galnelio.Web
Imports Galnelio.Forms


Partial Public Class AssistentAuswahlAnforderungsMethode
    Inherits AssistentBase




    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)
        Me.radioAnforderungPerEmail.Text = p_funcGetText("aktivierung.button.email")
        Me.radioAnforderungPerFax.Text = p_funcGetText("aktivierung.button.fax")
        Me.radioAnforderungPerTelefon.Text = p_funcGetText("aktivierung.button.phone")
        Me.Headline = p_funcGetText("")
    End Sub

    ''' <summary>
    ''' If any of the three options is checked, the next step is allowed and True is returned. If
    ''' none is checked, for example before the user has picked one, the base is told to block the
    ''' step and False is returned.
    ''' </summary>
    Public Overrides Function checkAllowNextStep() As Boolean
        If Me.radioAnforderungPerEmail.Checked Then
            doAllowNextStep(Me, New EventArgs)
            Return True
        ElseIf Me.radioAnforderungPerFax.Checked OrElse Me.radioAnforderungPerTelefon.Checked Then
            doAllowNextStep(Me, New EventArgs)
            Return True
        Else
            doNotAllowNextStep(Me, New EventArgs)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Every change to an option's checked state reruns the check, so selecting or clearing an
    ''' option updates at once whether the wizard may move on.
    ''' </summary>
    Private Sub radioOnlineAktivierung_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioAnforderungPerEmail.CheckedChanged
        Me.checkAllowNextStep()
    End Sub

    Private Sub radioAktivierungscodeAnfordern_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioAnforderungPerFax.CheckedChanged
        Me.checkAllowNextStep()
    End Sub

    Private Sub radioAktivierungscodeEintragen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioAnforderungPerTelefon.CheckedChanged
        Me.checkAllowNextStep()
    End Sub

    Private Sub radioKeineSeriennummer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.checkAllowNextStep()
    End Sub


End Class
