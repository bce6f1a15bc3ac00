''' <summary>
''' Wizard page for an already valid license, where the user must pick one of two radio options
''' before moving on. After base activation, activate fills every visible text from the supplied
''' text-lookup delegate. Each change to either radio button reruns checkAllowNextStep, which both
''' returns its verdict and reports it to the base through doAllowNextStep or doNotAllowNextStep.
''' </summary>
Public Class AssistentLizenzGueltig
    Inherits AssistentBase

#Region "public Methods"

    ''' <summary>
    ''' Zeigt den Informations-Text für Gsys zu Vollversion an
    ''' </summary>
    Public Sub showGsysToVollInfo()

        Me.labGsysToVollversionInfo.Visible = True
    End Sub

    ''' <summary>
    ''' Versteckt den Informations-Text für Gsys zu Vollversion
    ''' </summary>
    Public Sub HideGsysToVollInfo()

        Me.labGsysToVollversionInfo.Visible = False
    End Sub

#End Region

#Region "Overrides"

    ''' <summary>
    ''' Aktiviert mit den übergebenen Parametern das Formular
    ''' </summary>
    Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)
        ' The base activation runs first, so the Headline set below is applied after it.
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)

        Me.radioLizenzPruefen.Text = p_funcGetText("AssistentLizenzGueltig_RadiobuttonLizenzPruefen")
        Me.radioLizenzWeiterNutzen.Text = p_funcGetText("AssistentLizenzAktivieren_RadiobuttonLizenzWeiternutzen")
        MyBase.Headline = p_funcGetText("AssistentLizenzAktivieren_Headline")
        Me.labGsysToVollversionInfo.Text = p_funcGetText("AssistentLizenzGueltig_labGsysToVollversionInfo")

    End Sub

    Overrides Function checkAllowNextStep() As Boolean
        ' With neither option checked, for example on first display, the next step stays blocked.
        ' Checking either option unblocks it.
        If Not Me.radioLizenzWeiterNutzen.Checked AndAlso Not Me.radioLizenzPruefen.Checked Then
            doNotAllowNextStep(Me, New System.EventArgs)
            Return False
        Else
            doAllowNextStep(Me, New System.EventArgs)
            Return True
        End If

    End Function
#End Region

#Region "Events"

    ''' <summary>
    ''' A switch between the two radio buttons raises CheckedChanged on both of them, so the check
    ''' runs twice and reaches the same result.
    ''' </summary>
    Private Sub radioLizenzWeiterNutzen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioLizenzWeiterNutzen.CheckedChanged
        Me.checkAllowNextStep()
    End Sub

    Private Sub radioLizenzPruefen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioLizenzPruefen.CheckedChanged
        Me.checkAllowNextStep()
    End Sub

    Private Sub radioLizenzDeaktivieren_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.checkAllowNextStep()
    End Sub
#End Region

End Class
