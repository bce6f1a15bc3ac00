Imports Galnelio.Navigation

''' <summary>
''' The navigation of the main window: its main frame lists the program's pages, and the page
''' chosen there shows in the work area beside it. A page that is left gets setDeaktiv, the page
''' that is shown setAktiv; a page whose allowToNavigate answers False keeps the work area.
''' </summary>
Partial Public Class FrmMain

    Private ReadOnly m_SeitenTitel As New List(Of String)
    Private ReadOnly m_SeitenBauen As New List(Of Func(Of Control))
    Private ReadOnly m_Seiten As New Dictionary(Of Integer, Control)
    Private WithEvents m_Navigation As New ListBox() With {.Name = "lstNavigation", .Dock = DockStyle.Fill, .IntegralHeight = False, .BorderStyle = BorderStyle.None}
    Private m_AktuelleSeite As Control

    Private Sub Seite(ByVal p_Titel As String, ByVal p_Bauen As Func(Of Control))
        m_SeitenTitel.Add(p_Titel)
        m_SeitenBauen.Add(p_Bauen)
    End Sub

    Private Sub initNavigation()
        m_Navigation.Items.AddRange(m_SeitenTitel.ToArray())
        NavMainFrame.Controls.Add(m_Navigation)
    End Sub

    ''' <summary>The page that the work area shows, Nothing before the first is chosen.</summary>
    Friend ReadOnly Property AktuelleSeite As Control
        Get
            Return m_AktuelleSeite
        End Get
    End Property

    Private Sub m_Navigation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles m_Navigation.SelectedIndexChanged
        Dim index As Integer = m_Navigation.SelectedIndex
        If index < 0 Then Return
        Dim seiteNeu As Control = Nothing
        If Not m_Seiten.TryGetValue(index, seiteNeu) Then
            seiteNeu = m_SeitenBauen(index)()
            m_Seiten(index) = seiteNeu
        End If
        If Not zeigeSeite(seiteNeu) AndAlso m_AktuelleSeite IsNot Nothing Then
            m_Navigation.SelectedIndex = m_Seiten.First(Function(s) s.Value Is m_AktuelleSeite).Key
        End If
    End Sub

    ''' <summary>Shows p_Seite in the work area; False where the page shown now keeps it.</summary>
    Private Function zeigeSeite(ByVal p_Seite As Control) As Boolean
        If p_Seite Is m_AktuelleSeite Then Return True
        Dim seiteAlt As IControlUserMainFrame = TryCast(m_AktuelleSeite, IControlUserMainFrame)
        If seiteAlt IsNot Nothing Then
            If Not seiteAlt.allowToNavigate() Then Return False
            seiteAlt.setDeaktiv()
        End If
        If m_AktuelleSeite IsNot Nothing Then m_AktuelleSeite.Visible = False
        If p_Seite.Parent Is Nothing Then
            p_Seite.Dock = DockStyle.Fill
            PanelBegrüßung.Controls.Add(p_Seite)
        End If
        p_Seite.Visible = True
        p_Seite.BringToFront()
        m_AktuelleSeite = p_Seite
        Dim seiteNeu As IControlUserMainFrame = TryCast(p_Seite, IControlUserMainFrame)
        If seiteNeu IsNot Nothing Then seiteNeu.setAktiv()
        Return True
    End Function

End Class
