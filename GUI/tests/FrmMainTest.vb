Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each test builds the real main window with New FrmMain and inspects its strips directly, so it
''' runs on a form that is actually shown.
''' </summary>
Public Class FrmMainTest

    ''' <summary>
    ''' The start's main window shows its menu bar with the top menus on a dark background, the
    ''' language entry once, under Einstellungen, and its status bar.
    ''' </summary>
    <Fact>
    Public Sub MainWindowShowsMenuBarAndStatusBar()
        Using frm As New FrmMain()
            ' Show is needed before the checks, because a WinForms control reports Visible as True
            ' only once its form is shown.
            frm.Show()
            Dim menu As MenuStrip = frm.MainMenuStrip
            Assert.NotNull(menu)
            Assert.Same(frm, menu.Parent)
            Assert.True(menu.Visible)
            Dim topMenus = menu.Items.OfType(Of Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage)().ToList()
            Assert.Equal(7, topMenus.Count)
            Assert.Equal("Datei", topMenus(0).Text)
            Assert.Equal(15, topMenus(0).DropDownItems.Count)
            ' The walk through Alle covers every nested menu level, so finding exactly one owner
            ' means the language entry is not hooked in anywhere else.
            Dim owners = Alle(menu.Items).Where(Function(m) m.DropDownItems.Contains(frm.mIEinstellungenLanguage)).ToList()
            Assert.Equal({frm.mIEinstellungen}, owners)
            Assert.False(frm.mIHilfeLizenzverwaltung.HasDropDownItems)
            Using bild As New Drawing.Bitmap(menu.Width, menu.Height)
                menu.DrawToBitmap(bild, New Drawing.Rectangle(0, 0, menu.Width, menu.Height))
                ' The strip is drawn to a bitmap and one pixel is sampled just inside the first
                ' top menu. GetBrightness runs from 0 to 1, so below 0.3 means dark.
                Assert.True(bild.GetPixel(topMenus(0).Bounds.Left + 1, topMenus(0).Bounds.Top + 1).GetBrightness() < 0.3F)
            End Using
            Dim status As StatusStrip = frm.Controls.OfType(Of StatusStrip)().Single()
            Assert.True(status.Visible)
            Assert.Equal(4, status.Items.Count)
            ' A status strip docked at the bottom has its Bottom equal to the client height.
            Assert.Equal(frm.ClientSize.Height, status.Bottom)
        End Using
    End Sub

    Private Shared Function Alle(ByVal p_Items As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        Dim menus = p_Items.OfType(Of ToolStripMenuItem)()
        ' Items of this level come first, then the descendants of each, recursing until a
        ' drop-down list is empty. Separators and other non-menu items are filtered out by OfType.
        Return menus.Concat(menus.SelectMany(Function(m) Alle(m.DropDownItems)))
    End Function

End Class
