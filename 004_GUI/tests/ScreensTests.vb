Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ScreensTests

    ''' <summary>Clicks the menu entry p_Name of a shown main window and gives the type name of the dialog that it opens, closing it.</summary>
    Private Shared Function OeffnetDialog(ByVal p_Main As FrmMain, ByVal p_Name As String) As String
        Dim eintrag As ToolStripMenuItem = FindeEintrag(p_Main.MainMenuStrip.Items, p_Name)
        Dim geoeffnet As String = Nothing
        Using uhr As New Timer() With {.Interval = 50}
            AddHandler uhr.Tick, Sub()
                                     For Each frm As Form In Application.OpenForms
                                         If frm IsNot p_Main AndAlso frm.Modal Then
                                             geoeffnet = frm.GetType().FullName
                                             frm.Close()
                                             Return
                                         End If
                                     Next
                                 End Sub
            uhr.Start()
            eintrag.PerformClick()
        End Using
        Return geoeffnet
    End Function

    Private Shared Function FindeEintrag(ByVal p_Items As ToolStripItemCollection, ByVal p_Name As String) As ToolStripMenuItem
        For Each item As ToolStripMenuItem In p_Items.OfType(Of ToolStripMenuItem)()
            If item.Name = p_Name Then Return item
            Dim darin As ToolStripMenuItem = FindeEintrag(item.DropDownItems, p_Name)
            If darin IsNot Nothing Then Return darin
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub EachMenuEntryOpensItsScreen()
        Using frm As New FrmMain()
            frm.Show()
            Assert.Equal("FrmPVModule", OeffnetDialog(frm, "mIBearbeitenDatenbankenPVModule"))
            Assert.Equal("Galnelio.FrmPVSpeicher", OeffnetDialog(frm, "mIBearbeitenDatenbankenPVSpeicher"))
            Assert.Equal("Galnelio.FrmWechselrichter", OeffnetDialog(frm, "mIBearbeitenDatenbankenWechselrichter"))
            Assert.Equal("Galnelio.Controls.FrmKundendaten", OeffnetDialog(frm, "mIBearbeitenDatenbankenKundendaten"))
            Assert.Equal("FrmAnsprechpartner", OeffnetDialog(frm, "mIBearbeitenDatenbankenAnsprechpartner"))
            Assert.Equal("FrmModulverteiler", OeffnetDialog(frm, "mIBearbeitenDatenbankenModulverteiler"))
            Assert.Equal("FrmAngebotdaten", OeffnetDialog(frm, "mIBearbeitenDatenbankenAngebotsdaten"))
            Assert.Equal("Galnelio.FrmProgrammSetting", OeffnetDialog(frm, "mIEinstellungenProgramm"))
            Assert.Equal("Galnelio.Forms.FrmAnwenderdaten", OeffnetDialog(frm, "mIEinstellungenAnwenderdaten"))
            Assert.Equal("FrmInternetUpdate", OeffnetDialog(frm, "mIHilfeInternetUpdate"))
            Assert.Equal("Bearbeiten", FindeEintrag(frm.MainMenuStrip.Items, "mIBearbeiten").Text)
        End Using
    End Sub

    Private Shared Function FindeControl(ByVal p_In As Control, ByVal p_Name As String) As Control
        For Each kind As Control In p_In.Controls
            If kind.Name = p_Name Then Return kind
            Dim darin As Control = FindeControl(kind, p_Name)
            If darin IsNot Nothing Then Return darin
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub NavigationShowsEachPageInTheMainFrame()
        Using frm As New FrmMain()
            frm.Show()
            Dim navigation As ListBox = DirectCast(FindeControl(frm, "lstNavigation"), ListBox)
            Dim arbeitsbereich As Control = FindeControl(frm, "PanelBegrüßung")
            Dim gezeigt As New List(Of Control)
            For index As Integer = 0 To navigation.Items.Count - 1
                navigation.SelectedIndex = index
                Application.DoEvents()
                Dim seite As Control = arbeitsbereich.Controls(0)
                Assert.True(seite.Visible, navigation.Items(index).ToString())
                Assert.DoesNotContain(gezeigt, Function(c) c.Visible)
                gezeigt.Add(seite)
            Next
            Assert.Equal(navigation.Items.Count, gezeigt.Select(Function(c) c.GetType()).Distinct().Count())
            navigation.SelectedIndex = 0
            Assert.Same(gezeigt(0), arbeitsbereich.Controls(0))
        End Using
    End Sub

End Class
