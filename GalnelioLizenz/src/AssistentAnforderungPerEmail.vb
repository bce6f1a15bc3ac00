' A wizard page that, when activated, fills its checkbox caption, hint label and headline with
' texts looked up through the supplied delegate, after the base activation runs.
Imports Galnelio.Web

Public Class AssistentAnforderungPerEmail : Inherits AssistentBase


    Public Overrides Sub activate(ByVal p_Headline As String, ByVal p_HeadlineStatus As AssistentBase.enumHeadlineStatus, ByVal p_funcGetText As Galnelio.Lizenz.ModFrmAktivierungsAssistent.delegateGetText)
        MyBase.activate(p_Headline, p_HeadlineStatus, p_funcGetText)
        Me.cbEmailVorlageAnzeigen.Text = p_funcGetText("EMAIL-VORLAGE-ANZEIGEN")

        ' Each of the three hints is separated by a line holding a single space, which gives the
        ' blank-looking gaps between paragraphs.
        Me.labEmailHinweise.Text = String.Concat(p_funcGetText("hinweise001"), eol, _
                                                 " ", eol, _
                                                 p_funcGetText("hinweise002"), eol, _
                                                 " ", eol, _
                                                 p_funcGetText("hinweise003"))


        ' Headline is set after the base call, so this looked-up text is what Headline holds when
        ' activate returns.
        Me.Headline = p_funcGetText("MSGUEBERSCHRIFT-EMAIL-ANFORDERN")
    End Sub


End Class
