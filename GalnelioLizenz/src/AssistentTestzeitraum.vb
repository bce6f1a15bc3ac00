''' <summary>
''' A wizard page with three radio-button choices whose captions and headline come from the supplied
''' text-lookup delegate. Whenever any choice is checked, the page signals that the next step is
''' allowed; with none checked, it signals that it is not. Each radio's CheckedChanged handler
''' re-runs that check, so the signal follows the user's selection.
''' </summary>
Public Class AssistentTestzeitraum

    Public Overrides Sub activate(ByVal p_Headline As String, _
                                  ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, _
                                  ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        Me.radioWeiterTesten.Text = p_funcGetText("AST164")
        Me.radioKaufen.Text = p_funcGetText("AST165")
        Me.radioStartFrmAktivierung.Text = p_funcGetText("AST163")
        ' Joins two looked-up texts with " - ", so "A" and "B" become "A - B".
        Me.Headline = p_funcGetText("AST_HEADLINE_1") & " - " & p_funcGetText("AST_HEADLINE_2")

    End Sub

    ''' <summary>
    ''' All three checked cases behave the same; only an empty selection returns False.
    ''' </summary>
    Public Overrides Function checkAllowNextStep() As Boolean
        If Me.radioStartFrmAktivierung.Checked Then
            Me.doAllowNextStep(Me, New EventArgs)
        ElseIf Me.radioKaufen.Checked Then
            Me.doAllowNextStep(Me, New EventArgs)
        ElseIf Me.radioWeiterTesten.Checked Then
            Me.doAllowNextStep(Me, New EventArgs)
        Else
            Me.doNotAllowNextStep(Me, New EventArgs)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The Boolean result is ignored here; only the allow or disallow signal matters.
    ''' </summary>
    Private Sub radioStartFrmAktivierung_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioStartFrmAktivierung.CheckedChanged
        Me.checkAllowNextStep()
    End Sub

    Private Sub radioKaufen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioKaufen.CheckedChanged
        Me.checkAllowNextStep()
    End Sub

    Private Sub radioWeiterTesten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioWeiterTesten.CheckedChanged
        Me.checkAllowNextStep()
    End Sub
End Class
