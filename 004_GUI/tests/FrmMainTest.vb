Imports System.Windows.Forms
Imports Xunit

Public Class FrmMainTest

    ''' <summary>
    ''' The start's main window shows its menu bar with the top menus and its status bar.
    ''' </summary>
    <Fact>
    Public Sub MainWindowShowsMenuBarAndStatusBar()
        Using frm As New FrmMain()
            frm.Show()
            Dim menu As MenuStrip = frm.MainMenuStrip
            Assert.NotNull(menu)
            Assert.Same(frm, menu.Parent)
            Assert.True(menu.Visible)
            Dim topMenus = menu.Items.OfType(Of Galnelio.Controls.Menue.ToolStripTopMenuItemLanguage)().ToList()
            Assert.Equal(7, topMenus.Count)
            Assert.Equal("Datei", topMenus(0).Text)
            Assert.Equal(15, topMenus(0).DropDownItems.Count)
            Dim status As StatusStrip = frm.Controls.OfType(Of StatusStrip)().Single()
            Assert.True(status.Visible)
            Assert.Equal(4, status.Items.Count)
            Assert.Equal(frm.ClientSize.Height, status.Bottom)
        End Using
    End Sub

End Class
