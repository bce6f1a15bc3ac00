''' <summary>
''' Wizard step that fills its status box and headline with texts fetched by key through the
''' supplied delegate, blocks back navigation in its host wizard form, and always lets the wizard
''' advance.
''' </summary>
Public Class AssistentErgebnisOnlineDeaktivierung
    Inherits Galnelio.Lizenz.AssistentBase

    Dim m_ServerAntwort As String

    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As Galnelio.Lizenz.AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)

        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        ' The reply stored by setServerAntwort fills the {0} slot, so it must be set before
        ' activate runs.
        Me.tbStatus.Text = String.Format("" _
        & p_funcGetText.Invoke("47798") & vbCrLf _
        & p_funcGetText.Invoke("47774") & vbCrLf _
        & p_funcGetText.Invoke("47776") & vbCrLf _
        & p_funcGetText.Invoke("47784") & ": '{0}'" & vbCrLf _
        & p_funcGetText.Invoke("47782") & vbCrLf _
        & p_funcGetText.Invoke("47800"), m_ServerAntwort)

        ' The type check keeps the cast from throwing when another form, or none, hosts this step.
        If TypeOf Me.ParentForm() Is FrmAktivierungsAssistent Then
            CType(Me.ParentForm(), Galnelio.Lizenz.FrmAktivierungsAssistent).disableNavigationBack()
        End If

        Me.tbStatus.Text = p_funcGetText.Invoke("47780")

        Me.Headline = p_funcGetText.Invoke("47778")

    End Sub

    Public Overrides Function checkAllowNextStep() As Boolean

        ' Signals permission itself, so the next step is never blocked.
        Me.doAllowNextStep(Me, New System.EventArgs)
        Return True

    End Function

    Public Sub setServerAntwort(p_ServerAntwort As String)

        m_ServerAntwort = p_ServerAntwort

    End Sub


End Class
