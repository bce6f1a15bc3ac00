/*
 * Tests BalkenDiagramm.DiagrammErstellen, which draws up to twelve values as bars into a new
 * Bitmap of the given size, with a bar colour, two fonts and two axis titles. The checks count
 * pixels instead of comparing images: pixels in the bar colour for the bars, dark rows for the
 * lines, and a null result for thirteen values. The tests dispose each returned bitmap themselves.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using Galnelio.Practices.diagramme;
using Xunit;

namespace Galnelio.Practices.Tests
{
    public class BalkenDiagrammTests
    {
        /// <summary>
        /// There are twelve monthly values, the most DiagrammErstellen accepts according to the
        /// last test.
        /// </summary>
        private static readonly List<double> s_Monatswerte = new List<double> { 20, 35, 60, 90, 120, 130, 128, 110, 80, 50, 25, 15 };

        [Fact]
        public void DiagrammErstellen_DrawsTwelveBarsInTheRequestedSize()
        {
            using (var font = new Font(FontFamily.GenericSansSerif, 8))
            using (Bitmap bitmap = BalkenDiagramm.DiagrammErstellen(400, 250, s_Monatswerte, Color.Red, font, font, "Monat", "kWh"))
            {
                Assert.Equal(new Size(400, 250), bitmap.Size);
                int rot = 0;
                for (int x = 0; x < bitmap.Width; x++)
                    for (int y = 0; y < bitmap.Height; y++)
                        if (bitmap.GetPixel(x, y).ToArgb() == Color.Red.ToArgb())
                            rot++;
                // Only a lower bound is checked: more than 1000 pixels exactly in the bar colour.
                Assert.True(rot > 1000);
            }
        }

        [Fact]
        public void DiagrammErstellen_LeavesTheCallersFontUsable()
        {
            using (var font = new Font(FontFamily.GenericSansSerif, 8))
            {
                // The first chart is disposed and a second is drawn with the same font. If
                // DiagrammErstellen disposed the fonts passed to it, the second call would fail.
                BalkenDiagramm.DiagrammErstellen(300, 200, s_Monatswerte, Color.Blue, font, font, "Monat", "kWh").Dispose();

                Assert.NotNull(BalkenDiagramm.DiagrammErstellen(300, 200, s_Monatswerte, Color.Blue, font, font, "Monat", "kWh"));
            }
        }

        [Fact]
        public void DiagrammErstellen_DrawsTheScaleLinesForAYearWithNoData()
        {
            using (var font = new Font(FontFamily.GenericSansSerif, 8))
            using (Bitmap bitmap = BalkenDiagramm.DiagrammErstellen(400, 250, Enumerable.Repeat(0.0, 12).ToList(), Color.Red, font, font, "Monat", "kWh"))
            {
                // Rows that a line crosses over the right half of the chart: the frame, the x axis and the dotted scale lines.
                int zeilen = 0;
                for (int y = 0; y < bitmap.Height; y++)
                {
                    int schwarz = 0;
                    // Columns 200 to 379 cover the right half of the 400 px wide chart. A row
                    // counts as a line when more than 40 of those 180 pixels are darker than half
                    // brightness.
                    for (int x = 200; x < 380; x++)
                        if (bitmap.GetPixel(x, y).GetBrightness() < 0.5f)
                            schwarz++;
                    if (schwarz > 40)
                        zeilen++;
                }
                Assert.True(zeilen > 12, zeilen + " Zeilen");
            }
        }

        [Fact]
        public void DiagrammErstellen_RefusesMoreThanTwelveValues()
        {
            using (var font = new Font(FontFamily.GenericSansSerif, 8))
            {
                // A thirteenth value gives null instead of a bitmap or an exception.
                Assert.Null(BalkenDiagramm.DiagrammErstellen(400, 250, s_Monatswerte.Concat(new double[] { 10 }).ToList(), Color.Red, font, font, "Monat", "kWh"));
            }
        }
    }
}
