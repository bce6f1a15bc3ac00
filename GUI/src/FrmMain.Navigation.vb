Imports Galnelio.Navigation

''' <summary>
''' The navigation of the main window: its main frame lists the program's pages, and the page
''' chosen there fills the work area beside it, at least at its designed size, to which the work
''' area scrolls. A page that is left gets setDeaktiv, the page
''' that is shown setAktiv; a page whose allowToNavigate answers False keeps the work area.
''' </summary>
Partial Public Class FrmMain

    ''' <summary>The program's location: the location page writes into it, and the roof drawing's shading and statics read it.</summary>
    Friend ReadOnly Property Standort As New Galnelio.Standort.Standort()

    Private ReadOnly m_SeitenTitel As New List(Of String)
    Private ReadOnly m_SeitenBauen As New List(Of Func(Of Control))
    Private ReadOnly m_Seiten As New Dictionary(Of Integer, Control)
    Private WithEvents m_Navigation As New ListBox() With {.Name = "lstNavigation", .Dock = DockStyle.Fill, .IntegralHeight = False, .BorderStyle = BorderStyle.None}
    Private m_AktuelleSeite As Control
    ''' <summary>The one economics project that the pages "Wirtschaftlichkeit" and "Eigenverbrauch" share.</summary>
    Private ReadOnly m_Wirtschaftlichkeit As Galnelio.Wirtschaftlichkeit.Konverter.Projekt = GUI.Service.UserWirtschaftlichkeitsFinanzierung.NeuesProjekt()

    ''' <summary>The program's one roof drawing, which the pages of the roof, its drawing, its obstacles and its module share.</summary>
    Friend ReadOnly Dach As New Galnelio.Dachzeichnung.UserRoofComplete() With {.Dachzeichnung = New WelroNo.Dachzeichnung.DatenDachzeichnung()}

    ''' <summary>The mounting-system page ("Gestellsystem ...") that the user chose last: the roof drawing's statics lays the system that it builds, where it is an IUserGestellsystemTyp.</summary>
    Friend Property GewaehltesGestellsystem As Control

    Private Sub Seite(ByVal p_Titel As String, ByVal p_Bauen As Func(Of Control))
        m_SeitenTitel.Add(p_Titel)
        m_SeitenBauen.Add(p_Bauen)
    End Sub

    Private Sub initNavigation()
        Seite("Standort", Function() New UserStandort(Standort))
        Seite("Generator- und Dachdaten", Function() New Galnelio.UserGeneratorDaten() With {.Dach = Dach})
        Seite("Dachzeichnung", Function()
                                   Dim menu As New GUI.PVGenerator.UserMenuDachzeichnung()
                                   Return MitMenu(New GUI.PVGenerator.UserDachZeichnung(Dach, menu), menu)
                               End Function)
        Seite("Störobjekte", Function() New UserStoerobjekt() With {.Dach = Dach})
        Seite("Modulfeld", Function() New UserModulfeld())
        Seite("PV-Modul-Filter", Function() New GUI.PVGenerator.UserFilterPVModule())
        Seite("PV-Modul-Auswahl", Function() New GUI.PVGenerator.UserAuswahlModul() With {.Dach = Dach})
        Seite("Wechselrichter-Filter", Function() New GUI.Auslegung.UserFilterWechselrichter())
        Seite("Auslegung", Function() New GUI.Auslegung.UserAuslegung())
        Seite("Strangverschaltung", Function() MitMenu(New GUI.Auslegung.UserStrangverschaltung(), New GUI.Auslegung.UserMenuStrangverschaltung()))
        Seite("Manuelle Nachverschaltung", Function() New GUI.Auslegung.UserManuelleNachverschaltung())
        Seite("AC-Anschlussplan", Function() New GUI.ACAnschlussplan.UserACAnschlussplan())
        Seite("PV-Speicher-Filter", Function() New GUI.PVSpeicher.UserPVSpeicherFilter())
        Seite("PV-Speicher-Ergebnis", Function() New GUI.PVSpeicher.UserPVSpeicherErgebnis())
        Seite("PV-Speicher-Alternativen", Function() New GUI.PVSpeicher.UserPVSpeicherAlternativen())
        Seite("PV-Speicher-Präsentation", Function() New GUI.PVSpeicher.UserPVSpeicherPraesentation())
        Seite("Verbrauch", Function() New UserVerbrauch())
        Seite("Wirtschaftlichkeit", Function() New GUI.Service.UserWirtschaftlichkeitsFinanzierung() With {.Projekt = m_Wirtschaftlichkeit})
        Seite("Eigenverbrauch", Function() New GUI.Service.UserWirtschaftlichkeitEigenverbrauch() With {.Projekt = m_Wirtschaftlichkeit})
        Seite("Preiskalkulation", Function() New GUI.Warenkorb.UserPreiskalkulation_WelroNo())
        Seite("Präsentation", Function() New GUI.Report.UserPraesentation())
        Seite("Gestellsystem Calnovia", Function() New UserGestellsystemCalnovia())
        Seite("Gestellsystem Calnovia Auslastung", Function() New UserGestellsystemCalnoviaAuslastung())
        Seite("Gestellsystem IXRATEC", Function() New UserGestellsystemIXRATEC())
        Seite("Gestellsystem LANDANEX", Function() New LANDANEX.GUI.UserGestellsystem())
        Seite("Gestellsystem Lanvotra", Function() New UserGestellsystemLanvotra())
        Seite("Gestellsystem MiveTro", Function() New UserGestellsystemMiveTro())
        Seite("Gestellsystem Obrotor", Function() New UserGestellsystemObrotor())
        Seite("Gestellsystem RALLATIX", Function() New Galnelio.UserGestellsystemRALLATIX())
        Seite("Gestellsystem Renusol", Function() New UserGestellsystemRenusol())
        Seite("Gestellsystem Renvotro", Function() New Renvotro.GUI.UserGestellsystem())
        Seite("Gestellsystem Schweizer Solrif", Function() New UserGestellsystemSchweizerSolrif())
        Seite("Gestellsystem Velterex", Function() New UserGestellsystemVelterex())
        Seite("Gestellsystem Zenlalio", Function() New Zenlalio.GUI.UserGestellsystem())
        m_Navigation.Items.AddRange(m_SeitenTitel.ToArray())
        NavMainFrame.Controls.Add(m_Navigation)
    End Sub

    ''' <summary>A frame that holds p_Seite under its menu bar p_Menu, wide enough for all the bar's entries.</summary>
    Private Shared Function MitMenu(ByVal p_Seite As Control, ByVal p_Menu As Control) As Control
        p_Seite.Dock = DockStyle.Fill
        p_Menu.Dock = DockStyle.Top
        Dim menuBreite As Integer = p_Menu.Controls.OfType(Of ToolStrip)().Select(Function(t) t.PreferredSize.Width).DefaultIfEmpty(p_Menu.Width).Max()
        Dim rahmen As New Panel() With {.Size = New Size({p_Seite.Width, p_Menu.Width, menuBreite}.Max(), p_Seite.Height + p_Menu.Height)}
        rahmen.Controls.AddRange({p_Seite, p_Menu})
        Return rahmen
    End Function

    ''' <summary>The page that p_Control shows: p_Control itself, or the page in the frame under a menu bar.</summary>
    Private Shared Function SeiteIn(ByVal p_Control As Control) As IControlUserMainFrame
        If TypeOf p_Control Is Panel Then Return TryCast(p_Control.Controls(0), IControlUserMainFrame)
        Return TryCast(p_Control, IControlUserMainFrame)
    End Function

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
        Dim seiteAlt As IControlUserMainFrame = SeiteIn(m_AktuelleSeite)
        If seiteAlt IsNot Nothing Then
            If Not seiteAlt.allowToNavigate() Then Return False
            seiteAlt.setDeaktiv()
        End If
        If m_AktuelleSeite IsNot Nothing Then m_AktuelleSeite.Visible = False
        If p_Seite.Parent Is Nothing Then
            p_Seite.MinimumSize = p_Seite.Size
            p_Seite.Dock = DockStyle.Fill
            PanelBegrüßung.Controls.Add(p_Seite)
        End If
        PanelBegrüßung.AutoScrollMinSize = p_Seite.MinimumSize
        p_Seite.Visible = True
        p_Seite.BringToFront()
        m_AktuelleSeite = p_Seite
        If CStr(m_Navigation.SelectedItem).StartsWith("Gestellsystem ") Then GewaehltesGestellsystem = p_Seite
        Dim seiteNeu As IControlUserMainFrame = SeiteIn(p_Seite)
        If seiteNeu IsNot Nothing Then seiteNeu.setAktiv()
        Return True
    End Function

End Class
