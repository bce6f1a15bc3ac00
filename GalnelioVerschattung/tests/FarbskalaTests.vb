Imports System.Drawing
Imports System.Windows.Forms
Imports Galnelio.Verschattung
Imports Xunit

''' <summary>
''' Tests for the shared colour scale and for the legend control that shows it.
''' </summary>
Public Class FarbskalaTests

    <Fact>
    Public Sub ColourScaleRunsFromYellowOverBlueToRed()
        ' These are three points on the 0..90 scale. The lower end is yellow, the midpoint 45 is
        ' pure blue, and 75 is already pure red before the top.
        Assert.Equal(Color.FromArgb(255, 255, 255, 0), Farbskala.getColor(0, 0, 90))
        Assert.Equal(Color.FromArgb(255, 0, 0, 255), Farbskala.getColor(45, 0, 90))
        Assert.Equal(Color.FromArgb(255, 255, 0, 0), Farbskala.getColor(75, 0, 90))
        ' Outside the range the colour is black; an empty range falls back to 0..90.
        Assert.Equal(Color.FromArgb(255, 0, 0, 0), Farbskala.getColor(95, 0, 90))
        Assert.Equal(Color.FromArgb(255, 0, 0, 255), Farbskala.getColor(45, 10, 10))
    End Sub

    <Fact>
    Public Sub LegendShowsItsRangeAndPaintsTheBar()
        ' A new legend starts on 0..90. Its middle label shows the mean of Minimum and Maximum, so
        ' 10 and 70 give (10 + 70) / 2 = 40°.
        Using legende As New FarbskalaLegende()
            Assert.Equal("0°", legende.Controls("labMin").Text)
            Assert.Equal("45°", legende.Controls("labMidle").Text)
            Assert.Equal("90°", legende.Controls("labMax").Text)
            legende.Minimum = 10
            legende.Maximum = 70
            Assert.Equal("40°", legende.Controls("labMidle").Text)
            Assert.Equal(Farbskala.getColor(40, 10, 70), legende.getColor(40))
            Dim skala As Control = legende.Controls("Farbskala1")
            Dim balken As New Bitmap(skala.BackgroundImage)
            Assert.Equal(skala.Width, balken.Width)
            ' ToArgb compares only the packed colour value, so the pixel read back from the bitmap
            ' can match. The bar's middle column is expected to be the midpoint blue.
            Assert.Equal(Farbskala.getColor(45, 0, 90).ToArgb(), balken.GetPixel(balken.Width \ 2, 0).ToArgb())
        End Using
    End Sub

End Class
