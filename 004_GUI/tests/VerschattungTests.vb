Imports System.Windows.Forms
Imports Xunit

Public Class VerschattungTests

    ''' <summary>What the user enters on the location page is the program's location once the page is left.</summary>
    <Fact>
    Public Sub LocationPageKeepsWhatTheUserEnters()
        Using frm As New FrmMain()
            frm.Show()
            Dim seite = DirectCast(ScreensTests.ZeigeSeite(frm, "Standort"), UserStandort)
            seite.labBreitengrad.Value = (48.1D).ToString()
            seite.labLaengengrad.Value = (-11.6D).ToString()
            seite.comboSchneelastzoneSmall.Value = "2a"
            seite.comboWindlastzoneSmall.Value = 3
            ScreensTests.ZeigeSeite(frm, "Dachzeichnung")
            Assert.Equal(48.1D, frm.Standort.Breitengrad_grad)
            Assert.Equal(-11.6D, frm.Standort.Laengengrad_grad)
            Assert.Equal("2a", frm.Standort.Regelschneelast_Zone)
            Assert.Equal(3, frm.Standort.Windlastzone)
            Assert.Null(frm.Standort.Gelaendekategorie)
        End Using
    End Sub

End Class
