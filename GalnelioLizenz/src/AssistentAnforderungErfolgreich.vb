''' <summary>
''' Sets up a wizard page after base activation, filling the email status box from the "EmailStatus"
''' text and replacing the headline with the "ButtonTextClose" text; checkAllowNextStep always
''' notifies the base and returns False, so the wizard cannot advance.
''' </summary>
Public Class AssistentAnforderungErfolgreich
    ''' <summary>
    ''' Texte konfigurieren
    ''' </summary>
    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)
        Me.tbEmailStatus.Text = p_funcGetText("EmailStatus")

        Me.Headline = p_funcGetText("ButtonTextClose")
    End Sub

    Public Overrides Function checkAllowNextStep() As Boolean
        MyBase.doNotAllowNextStep(Me, New System.EventArgs)
        Return False
    End Function

End Class
