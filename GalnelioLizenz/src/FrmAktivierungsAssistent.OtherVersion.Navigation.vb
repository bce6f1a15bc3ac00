' Moves the activation wizard to another assistant page and updates the form around it. First the
' permission check picks a control mode. Forward steps are then initialized and recorded in a
' history list, which drives the back button. Finally the page is shown and the info label, trial
' button and shop link are set by the type of the current assistant.
Imports System.Windows.Forms

Imports Galnelio.Web

Partial Public Class FrmAktivierungsAssistent
    Inherits System.Windows.Forms.Form

    ' Assistent base list for navigation

    ' Property if demo mode is needed


#Region "Boss"

    Sub Navigation(ByVal p_NextAssistent As AssistentBase, ByVal p_vorwaerts As Boolean, Optional ByVal p_NextAssistentHeadline As String = "", Optional ByVal p_NextAssistentHeadlineStatus As AssistentBase.enumHeadlineStatus = AssistentBase.enumHeadlineStatus.Neutral)

        ' Check if the assisten is allowed to be opend
        If PermissionToIniAssisten(p_NextAssistent) Then
            FrontendControl()
        Else
            ' No: Break in control
            BackendControl()
        End If

        ' The permission check and its control call have already run when a missing assistant ends
        ' the method here.
        If p_NextAssistent Is Nothing Then
            Exit Sub
        End If

        If m_verlaufAssistentBase Is Nothing Then
            m_verlaufAssistentBase = New List(Of AssistentBase)
        End If

        ' Backward steps only show the page again: they skip IniAssistent and add nothing to the
        ' history.
        If p_vorwaerts Then
            IniAssistent(p_NextAssistent)

            ' Add the navigationpoint for backwards navigation
            m_verlaufAssistentBase.Add(p_NextAssistent)
        End If

        ' The back button is enabled only when the history holds at least two pages.
        btnZurueck.Enabled = (m_verlaufAssistentBase.Count > 1)

        AssistentAnzeigen(p_NextAssistent)
        AktuellerAssistent.IniHeadline(p_NextAssistentHeadline, p_NextAssistentHeadlineStatus, New ModFrmAktivierungsAssistent.delegateGetText(AddressOf ModFrmAktivierungsAssistent.getText))

        ' The shop link stays visible only for the trial-period page outside never-ending demo
        ' mode.
        If TypeOf AktuellerAssistent Is AssistentLizenzGueltig Then
            If m_isNeverEndingDemo Then
                lblInfo.Text = "" & m_funcGetText("") & "" & m_funcGetText("") & LizenzGueltigBis.ToShortDateString()
            Else
                lblInfo.Text = "" & m_funcGetText("") & "" & m_funcGetText("") & m_InstallationsDatum.ToShortDateString() & LizenzGueltigBis.ToShortDateString()
            End If

            btnTestzeitraum.Visible = False
            lnkShop.Visible = False

        ElseIf TypeOf AktuellerAssistent Is AssistentTestzeitraum Then
            If m_isNeverEndingDemo Then
                lblInfo.Text = "" & m_funcGetText("") & "" & m_funcGetText("")
            Else
                lblInfo.Text = "" & m_funcGetText("") & "" & m_funcGetText("") & "" & m_funcGetText("") & m_InstallationsDatum.ToShortDateString()
            End If

            btnTestzeitraum.Visible = Not m_isNeverEndingDemo
            lnkShop.Visible = Not m_isNeverEndingDemo

        Else
            lblInfo.Text = "" & m_funcGetText("") & "" & m_funcGetText("") & "" & m_funcGetText("")

            btnTestzeitraum.Visible = False
            lnkShop.Visible = False
        End If

        ' The shop button follows the link's text, not its visibility, so a hidden link with text
        ' still enables it.
        If lnkShop.Text <> "" Then
            ucNavigation.btnShop.Enabled = True
        Else
            ucNavigation.btnShop.Enabled = False
        End If

    End Sub

#End Region

End Class
