Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests drive a shown FrmMain through its menu, its navigation list and page buttons, and
''' read Application.OpenForms. The assembly attribute above turns off parallel test runs, so
''' another test's windows never appear in that shared list. The helpers marked Friend are also used
''' by the other test classes.
''' </summary>
Public Class ScreensTests

    ''' <summary>The program's economics settings, which its start creates before the main window.</summary>
    Shared Sub New()
        ' The shared constructor runs once, before the first test of this class builds a FrmMain.
        ' Only the construction matters here; the instance is not kept.
        Dim wirtschaftlichkeit As New WirtschaftlichkeitInit()
    End Sub

    ''' <summary>Clicks the menu entry p_Name of a shown main window and gives the type name of the dialog that it opens, closing it.</summary>
    Private Shared Function OeffnetDialog(ByVal p_Main As FrmMain, ByVal p_Name As String) As String
        ' If no entry has that name, FindeEintrag gives Nothing and PerformClick throws, which
        ' fails the calling test.
        Return OeffnetDialog(p_Main, Sub() FindeEintrag(p_Main.MainMenuStrip.Items, p_Name).PerformClick())
    End Function

    ''' <summary>Runs p_Klick and gives what p_Lies reads of the dialog that it opens (its type name without p_Lies), closing it; Nothing where none opens.</summary>
    Friend Shared Function OeffnetDialog(ByVal p_Main As FrmMain, ByVal p_Klick As Action, Optional ByVal p_Lies As Func(Of Form, String) = Nothing) As String
        Dim geoeffnet As String = Nothing
        ' A modal dialog's ShowDialog blocks inside p_Klick. Its message loop still runs Forms
        ' timer ticks on this thread, so the tick can read and close the dialog, and closing it
        ' lets p_Klick return. If no modal form opens, p_Klick returns at once and the result
        ' stays Nothing.
        Using uhr As New Timer() With {.Interval = 50}
            AddHandler uhr.Tick, Sub()
                                     For Each frm As Form In Application.OpenForms
                                         If frm IsNot p_Main AndAlso frm.Modal Then
                                             ' The dialog is read before Close, while its controls
                                             ' still exist. Only the first modal form other than
                                             ' p_Main counts.
                                             geoeffnet = If(p_Lies Is Nothing, frm.GetType().FullName, p_Lies(frm))
                                             frm.Close()
                                             Return
                                         End If
                                     Next
                                 End Sub
            uhr.Start()
            p_Klick()
        End Using
        Return geoeffnet
    End Function

    ''' <summary>Runs p_Im on the dialog of type T that p_Klick opens, while it is open.</summary>
    Friend Shared Sub ImDialog(Of T As Form)(ByVal p_Klick As Action, ByVal p_Im As Action(Of T))
        Using uhr As New Timer() With {.Interval = 50}
            ' The tick waits until a form of type T is open and visible. The timer is then stopped
            ' before p_Im runs, so p_Im runs once. With a modal dialog, p_Im must close it itself,
            ' or p_Klick never returns.
            AddHandler uhr.Tick, Sub()
                                     Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                     If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                     uhr.Stop()
                                     p_Im(dialog)
                                 End Sub
            uhr.Start()
            p_Klick()
        End Using
    End Sub

    Friend Shared Function FindeEintrag(ByVal p_Items As ToolStripItemCollection, ByVal p_Name As String) As ToolStripMenuItem
        ' The search is depth-first in menu order and returns the first match by name. OfType
        ' skips separators and other items that are not menu entries.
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
            ' The expected value is the dialog's full type name, so forms declared outside a
            ' namespace appear without one.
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
        End Using
    End Sub

    <Fact>
    Public Sub MenuEntryWithoutScreenRaisesItsEvent()
        ' No Show is needed: PerformClick raises the entry's click on a window that is not shown,
        ' and the handler sets the flag before the assertion.
        Using frm As New FrmMain()
            Dim angelegt As Boolean = False
            AddHandler frm.neuesProjektAnlegen, Sub() angelegt = True
            FindeEintrag(frm.MainMenuStrip.Items, "mIDateiProjektNeu").PerformClick()
            Assert.True(angelegt)
        End Using
    End Sub

    Private Shared Function FindeControl(ByVal p_In As Control, ByVal p_Name As String) As Control
        ' The search is depth-first over the whole control tree; it gives Nothing when no control
        ' has that name.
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
            ' Each selection puts the chosen page into the work area as Controls(0). A page left
            ' visible from an earlier step fails the DoesNotContain check.
            For index As Integer = 0 To navigation.Items.Count - 1
                navigation.SelectedIndex = index
                Application.DoEvents()
                Dim seite As Control = arbeitsbereich.Controls(0)
                Assert.True(seite.Visible, navigation.Items(index).ToString())
                Assert.DoesNotContain(gezeigt, Function(c) c.Visible)
                gezeigt.Add(seite)
            Next
            ' A page with a menu comes wrapped in a Panel, so it is counted by its first child's
            ' type. With 12 entries, 12 distinct types means no two entries show the same page.
            Assert.Equal(navigation.Items.Count, gezeigt.Select(Function(c) If(TypeOf c Is Panel, c.Controls(0), c).GetType()).Distinct().Count())
            navigation.SelectedIndex = 0
            ' Going back to the first entry must give the same instance, so pages are kept and not
            ' rebuilt.
            Assert.Same(gezeigt(0), arbeitsbereich.Controls(0))
        End Using
    End Sub

    ''' <summary>Shows the page p_Titel of the main window's navigation and gives it.</summary>
    Friend Shared Function ZeigeSeite(ByVal p_Main As FrmMain, ByVal p_Titel As String) As Control
        Dim navigation As ListBox = DirectCast(FindeControl(p_Main, "lstNavigation"), ListBox)
        navigation.SelectedItem = p_Titel
        ' The page is read the same way as in the navigation test, as the first control of the
        ' work area.
        Return FindeControl(p_Main, "PanelBegrüßung").Controls(0)
    End Function

    <Fact>
    Public Sub DialogsOpenFromThePagesTheyServe()
        Using frm As New FrmMain()
            frm.Show()
            Dim finanzierung = DirectCast(ZeigeSeite(frm, "Wirtschaftlichkeit"), GUI.Service.UserWirtschaftlichkeitsFinanzierung)
            Assert.Equal("FrmKreditkonditionen", OeffnetDialog(frm, Sub() finanzierung.buKrediteVerwalten.PerformClick()))
            Dim praesentation = DirectCast(ZeigeSeite(frm, "Präsentation"), GUI.Report.UserPraesentation)
            Assert.Equal("FrmAusdruckErweiterung", OeffnetDialog(frm, Sub() praesentation.buErweiterungen.PerformClick()))
            Dim verschaltung As Control = ZeigeSeite(frm, "Strangverschaltung")
            Dim menu = verschaltung.Controls.OfType(Of GUI.Auslegung.UserMenuStrangverschaltung)().Single()
            Assert.Equal("FrmVerkabelung", OeffnetDialog(frm, Sub() menu.tsmCable.PerformClick()))
            Dim auswahl = DirectCast(ZeigeSeite(frm, "PV-Modul-Auswahl"), GUI.PVGenerator.UserAuswahlModul)
            ' The module dialog's OK button lies free, to be clicked.
            Assert.Equal("btnOK", OeffnetDialog(frm, Sub() auswahl.ControlButtonNav.PerformClick(),
                                                Function(dialog) dialog.GetChildAtPoint(DirectCast(dialog.AcceptButton, Control).Location + New Drawing.Size(5, 5), GetChildAtPointSkip.Invisible)?.Name))
        End Using
    End Sub

    ''' <summary>A page with a menu bar shows under it at its designed size, which the work area scrolls to.</summary>
    <Fact>
    Public Sub PageShowsUnderItsMenuAtItsDesignedSize()
        Using frm As New FrmMain()
            frm.Show()
            Dim rahmen As Control = ZeigeSeite(frm, "Strangverschaltung")
            Dim menu = rahmen.Controls.OfType(Of GUI.Auslegung.UserMenuStrangverschaltung)().Single()
            Dim seite = rahmen.Controls.OfType(Of GUI.Auslegung.UserStrangverschaltung)().Single()
            ' The page starts at or below the menu's lower edge, so the menu does not cover it.
            Assert.True(seite.Top >= menu.Bottom)
            ' A newly built instance has the designed size. Comparing against it shows that the
            ' frame neither stretched nor shrank the shown page.
            Using entwurf As New GUI.Auslegung.UserStrangverschaltung()
                Assert.Equal(entwurf.Size, seite.Size)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Every form and page of the program whose InitializeComponent builds it opens with the
    ''' controls that it places.
    ''' </summary>
    <Fact>
    Public Sub EachScreenOpensWithTheControlsOfItsInitializeComponent()
        ' DeclaredOnly keeps only types that declare InitializeComponent themselves, not ones that
        ' inherit it. The parameterless constructor is what Activator.CreateInstance needs.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly
        Dim geprueft As Integer = 0
        For Each typ As Type In GetType(FrmMain).Assembly.GetTypes().Where(Function(t) GetType(ContainerControl).IsAssignableFrom(t) AndAlso t.GetMethod("InitializeComponent", flags) IsNot Nothing AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing)
            Using traeger As New Form()
                Dim screen As Control = DirectCast(Activator.CreateInstance(typ), Control)
                ' A form is shown on its own. A user control only creates its handle inside a
                ' shown parent, so it is hosted in the carrier form.
                If TypeOf screen Is Form Then
                    DirectCast(screen, Form).Show()
                Else
                    traeger.Controls.Add(screen)
                    traeger.Show()
                End If
                Assert.True(screen.Controls.Count > 0, typ.FullName)
                ' Disposing here also closes a form shown on its own; the carrier form is disposed
                ' by Using.
                screen.Dispose()
                geprueft += 1
            End Using
        Next
        ' The lower bound of 30 makes the test fail if the type filter matches only a few types or
        ' none, which would otherwise let every loop pass unchecked.
        Assert.True(geprueft >= 30, geprueft.ToString())
    End Sub

End Class
