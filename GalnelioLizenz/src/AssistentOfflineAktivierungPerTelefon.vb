''' <summary>
''' Wizard page for offline phone activation. On activation it fills the CPU, motherboard and
''' first-disk boxes from the hosting activation wizard form and sets its captions through the
''' supplied text lookup. Each edit of the activation code is passed to the hosting form and then
''' re-checked, which raises the base class's allow or disallow event. This lets the wizard offer
''' the next step only while a code is entered.
''' </summary>
Public Class AssistentOfflineAktivierungPerTelefon
    Inherits AssistentBase

    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        ' When the page is hosted by another form, the hardware boxes are left unchanged.
        If TypeOf ParentForm Is FrmAktivierungsAssistent Then
            tbCPU.Text = CType(ParentForm, FrmAktivierungsAssistent).getCPU
            tbMotherboard.Text = CType(ParentForm, FrmAktivierungsAssistent).getMotherboard
            tbHDD1.Text = CType(ParentForm, FrmAktivierungsAssistent).getHDD1
        End If

        grpPCInfo.Text = p_funcGetText("PC Informationen")
        lapCPU.Text = p_funcGetText("")
        labMotherboard.Text = p_funcGetText("")
        labHDD1.Text = p_funcGetText("")
        labAktivierungscode.Text = p_funcGetText("Nach der Bestätigung, haben Sie Ihren Aktivierungscode und können eine Aktivierung mit dem Lizenzprogramm durchführen.")
        Headline = p_funcGetText("")
    End Sub

    Public Overrides Function checkAllowNextStep() As Boolean
        ' Each call raises one of the two events, even if the state has not changed.
        If Not String.IsNullOrEmpty(tbAktivierungscode.Text) AndAlso tbAktivierungscode.Text.Length > 0 Then
            'next Step is OK.
            doAllowNextStep(Me, New EventArgs)
        Else
            'Do not allow next Step
            doNotAllowNextStep(Me, New EventArgs)
            Return False
        End If
        Return True
    End Function

    Private Sub tbAktivierungscode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAktivierungscode.TextChanged
        If TypeOf ParentForm Is FrmAktivierungsAssistent Then
            ' The hosting form gets the code before the re-check, so it already holds the current
            ' code when the next step is allowed.
            CType(ParentForm, FrmAktivierungsAssistent).initAktivierungscode(tbAktivierungscode.Text)
        End If
        checkAllowNextStep()
    End Sub
End Class
