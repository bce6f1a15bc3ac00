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

End Class
