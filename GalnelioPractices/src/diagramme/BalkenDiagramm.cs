// ReSharper disable once CheckNamespace
namespace Galnelio.Practices.diagramme
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Linq;

    public class BalkenDiagramm
    {
        /// <summary>
        /// Draws a bar chart with one bar per value and a month abbreviation under each slot, on a
        /// white bitmap that the caller owns. The Y scale starts at 0. Any exception, such as from
        /// an empty list (Max throws) or from more than 12 values (there is no thirteenth month),
        /// yields null.
        /// </summary>
        public static Bitmap DiagrammErstellen(int p_WidthInPixel, int p_HeightInPixel, List<double> p_Arr12PositiveMonatsWerte, Color p_ColorBalken, Font p_FontSkalierung, Font p_FontAchsenbeschriftung, string p_AchsenbeschriftungXachse, string p_AchsenbeschriftungYachse)
        {
            try
            {
                // Bitmap mit gewünschter Größe erstellen
                var imageBmp = new Bitmap(p_WidthInPixel, p_HeightInPixel);
                // Image als Graphics-Interface deklarieren
                Graphics graphics = Graphics.FromImage(imageBmp);
                // Farbe weiß als Hintergrundfarbe festlegen
                graphics.Clear(Color.White);

                var formatCenter = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center };
                var formatRight = new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center };

                // Stift zum Zeichnen definieren und Farbe Schwarz zuweisen
                var pen = new Pen(Color.Black, 2);
                var penSkalierung = new Pen(Color.Black, 1) { DashStyle = DashStyle.Dot };
                var brush = new SolidBrush(Color.Black);

                double maxValue = p_Arr12PositiveMonatsWerte.Max() * 1.05;
                const double minValue = 0;

                const int anzahlSkalenteile = 10;

                // Skalenteiler xxxxx0 runden
                if (maxValue >= 0) { maxValue = Math.Round(maxValue / anzahlSkalenteile, 0) * anzahlSkalenteile + anzahlSkalenteile; }
                else { maxValue = Math.Round(maxValue / anzahlSkalenteile, 0) * anzahlSkalenteile - anzahlSkalenteile; }

                int intAbstand10;
                {
                    SizeF sizeString = graphics.MeasureString("WWWggg888", p_FontAchsenbeschriftung);
                    // One text row of the axis-label font, 1.5 times its measured height, sets the
                    // bottom margin, the left margin and the width of the scale-label column.
                    intAbstand10 = Convert.ToInt32(sizeString.Height * 1.5);
                }
                int intHeight = intAbstand10;

                const int intBarWidth = 1;
                int intNrAxValues = p_Arr12PositiveMonatsWerte.Count;

                int intXWidth = p_WidthInPixel - 10;
                const int intYWidth = 10;
                float intLeftWidth = (intHeight * 2.5f) + 10;
                // Rechte Breite der Y-Achse (nach oben), min. Abstand Achsenbeschriftung - X-Achse von unten abziehen
                int intBuWidth = p_HeightInPixel - 20 - intHeight;

                // The slot width per value is a whole number of pixels, and the right edge is then
                // pulled in so the slots fill the plot exactly. Example: width 400 and a row
                // height of 30 give a left edge of 85, floor((390 - 85) / 12) = 25, and a right
                // edge of 85 + 12 * 25 = 385.
                int intnXscaleBar = Convert.ToInt32(Math.Floor((intXWidth - intLeftWidth) / (intNrAxValues * intBarWidth)));
                intXWidth = (int)(intLeftWidth + (intNrAxValues * intnXscaleBar));

                string stringXYText = p_AchsenbeschriftungXachse;
                var rectXText = new RectangleF(
                    intLeftWidth,
                    intBuWidth + graphics.MeasureString(stringXYText, p_FontAchsenbeschriftung).Height,
                    intXWidth - intLeftWidth,
                    graphics.MeasureString(stringXYText, p_FontAchsenbeschriftung).Height);

                graphics.DrawString(stringXYText, p_FontAchsenbeschriftung, brush, rectXText, formatCenter);

                const int intTransX = 0;
                int intTransY = p_HeightInPixel;
                float floatWinkel = 270;
                // Moving the origin to the bottom-left corner and rotating by 270 degrees makes
                // text run upward; in this frame x counts up from the bottom and y to the right
                // from the left edge.
                graphics.TranslateTransform(intTransX, intTransY);
                graphics.RotateTransform(floatWinkel);

                stringXYText = p_AchsenbeschriftungYachse;
                var rectYText = new RectangleF(
                    intHeight + 20,
                    intYWidth,
                    intBuWidth - intYWidth,
                    graphics.MeasureString(stringXYText, p_FontAchsenbeschriftung).Height);

                graphics.DrawString(stringXYText, p_FontAchsenbeschriftung, brush, rectYText, formatCenter);

                // Undone in reverse order, so later drawing uses plain pixel coordinates again.
                graphics.RotateTransform(-floatWinkel);
                graphics.TranslateTransform(-intTransX, -intTransY);

                string format = "N0";
                double intAbstand = 1;
                const int intAnzahlSkalenMax = 15;

                // Tick spacing starts at 1. Above 15 ticks it becomes a fifteenth of the top
                // value, rounded up to a step of the highest fitting power of ten. Example: a top
                // of 220 gives 14.67. The tests for 100000, 10000, 1000 and 100 round to 0, and
                // the test for 10 gives Math.Round(0.967) = 1, so the spacing is 1 * 10 + 10 = 20.
                if (Math.Max(Math.Abs(maxValue), Math.Abs(minValue)) / intAbstand > intAnzahlSkalenMax)
                {
                    intAbstand = (Math.Max(Math.Abs(maxValue), Math.Abs(minValue)) / intAnzahlSkalenMax);

                    if ((Math.Round((intAbstand - 50000) / 100000)) > 0) { intAbstand = (Math.Round((intAbstand - 50000) / 100000)) * 100000 + 100000; }
                    else if ((Math.Round((intAbstand - 5000) / 10000)) > 0) { intAbstand = (Math.Round((intAbstand - 5000) / 10000)) * 10000 + 10000; }
                    else if ((Math.Round((intAbstand - 500) / 1000)) > 0) { intAbstand = (Math.Round((intAbstand - 500) / 1000)) * 1000 + 1000; }
                    else if ((Math.Round((intAbstand - 50) / 100)) > 0) { intAbstand = (Math.Round((intAbstand - 50) / 100)) * 100 + 100; }
                    else if ((Math.Round((intAbstand - 5) / 10)) > 0) { intAbstand = (Math.Round((intAbstand - 5) / 10)) * 10 + 10; }
                    else if ((Math.Round((intAbstand - 0.5) / 1)) > 0) { intAbstand = (Math.Round((intAbstand - 0.5) / 1)) * 1 + 1; }
                }

                // Example: 220 / 20 gives 11 steps, drawn as grid lines for 0 to 200, while the
                // frame's top stands for 220.
                int intScales = Convert.ToInt32(maxValue / intAbstand);

                if (intScales == 0 || intScales == 1)
                {
                    // The difference is 0 only for a non-negative top, which then becomes one
                    // step; intScales becomes 2, so the 0 line and one more are drawn.
                    if (maxValue - Math.Abs(maxValue) == 0)
                    {
                        maxValue = intAbstand;
                    }
                    else
                    {
                        maxValue = -intAbstand;
                    }

                    intScales = Convert.ToInt32(maxValue / intAbstand) + 1;
                }

                double dValueWidthAbs = maxValue - minValue;

                // Pixels per value unit between the baseline and the top margin of 10. Example: a
                // baseline of 250 and a top of 220 give 240 / 220, about 1.09.
                float floatFaktor = (float)((intBuWidth - intYWidth) / dValueWidthAbs);

                // With minValue fixed at 0 this offset is 0, so the X axis lies on the baseline.
                var floatPosMinYAch = (float)Math.Max((0 - minValue) * floatFaktor, 0);

                int intPosMinYAch = (int)(intBuWidth - floatPosMinYAch);

                // X-Achse von links nach rechts zeichnen (sowie Rechteck)
                graphics.DrawLine(pen, intLeftWidth, intBuWidth - floatPosMinYAch, intXWidth, intBuWidth - floatPosMinYAch);

                stringXYText = "0";
                for (int i = 0; i <= intScales - 1; i++)
                {
                    // Y-Skala-Werte zeichnen (von unten nach oben)
                    graphics.DrawLine(
                        penSkalierung,
                        intLeftWidth,
                        (float)(intPosMinYAch - (((i - 0) * intAbstand) * floatFaktor)),
                        intLeftWidth + (intNrAxValues * intBarWidth * intnXscaleBar),
                        (float)(intPosMinYAch - (((i - 0) * intAbstand) * floatFaktor)));

                    stringXYText = ((i - 0) * intAbstand).ToString(format);
                    graphics.DrawString(
                        stringXYText,
                        p_FontSkalierung,
                        brush,
                        new RectangleF(20, (float)(intPosMinYAch - (((i - 0) * intAbstand) * floatFaktor) - (graphics.MeasureString(stringXYText, p_FontSkalierung).Height / 2)), (1.5f * intAbstand10) - 2, graphics.MeasureString(stringXYText, p_FontSkalierung).Height),
                        formatRight);
                }

                //Skalendes Diagramms senkrecht
                for (int i = 0; i < p_Arr12PositiveMonatsWerte.Count; i++)
                {
                    float tmp = ((i + 1) * intBarWidth * intnXscaleBar);
                    // Each dotted vertical line marks the right edge of a slot, running from the
                    // baseline up to the top margin.
                    graphics.DrawLine(penSkalierung, intLeftWidth + tmp, intBuWidth, intLeftWidth + tmp, intYWidth);
                    // Only the month of this date is used, and MMM gives its abbreviation in the
                    // current culture. A thirteenth value makes this constructor throw.
                    var date = new DateTime(1980, i + 1, 13);
                    stringXYText = date.ToString("MMM");
                    graphics.DrawString(
                        stringXYText,
                        p_FontSkalierung,
                        brush,
                        new RectangleF(
                            intLeftWidth + (i * intBarWidth * intnXscaleBar),
                            intBuWidth + 2,
                            intBarWidth * intnXscaleBar,
                            graphics.MeasureString(stringXYText, p_FontSkalierung).Height),
                        formatCenter);
                }

                graphics.DrawRectangle(pen, new Rectangle((int)intLeftWidth, intYWidth, p_Arr12PositiveMonatsWerte.Count * intBarWidth * intnXscaleBar, intBuWidth - intYWidth));

                // The slot width goes in as p_Balkenweite and the constant 1 as p_Balkenanzahl, so
                // DrawBarChart takes its single-bar branch.
                DrawBarChart(ref graphics, p_Arr12PositiveMonatsWerte.ToArray(), (int)intLeftWidth, intPosMinYAch, p_ColorBalken, intnXscaleBar, intBarWidth, floatFaktor);

                // The bitmap is not disposed here; it is handed to the caller.
                graphics.Dispose();
                pen.Dispose();
                penSkalierung.Dispose();
                brush.Dispose();

                return imageBmp;
            }
            catch (Exception)
            {
            }

            return null;
        }

        /// <summary>
        /// Draws one filled, black-outlined rectangle per value in slots of p_Balkenanzahl *
        /// p_Balkenweite pixels from p_X. Bars grow up from p_Y for positive heights and down for
        /// negative ones. An exception ends the drawing quietly and leaves the later bars out.
        /// </summary>
        private static void DrawBarChart(ref Graphics p_Graphics, IList<double> p_Arr, int p_X, int p_Y, Color p_Color, int p_Balkenweite, int p_Balkenanzahl, double p_Faktor)
        {
            try
            {
                int tmp = p_Balkenanzahl * p_Balkenweite;
                bool bOnlyOne = p_Balkenanzahl == 1;

                for (int i = 0; i <= p_Arr.Count - 1; i++)
                {
                    // Height in pixels, truncated toward zero. Example: 200 at a factor of 1.09
                    // gives 218.
                    var height = (int)(p_Arr[i] * p_Faktor);
                    RectangleF rect;
                    if (bOnlyOne)
                    {
                        // A single bar fills the middle half of its slot. With a slot of 25, it
                        // starts 25 / 4 = 6 pixels in (integer division) and is 12.5 pixels wide.
                        rect = height >= 0 ? new RectangleF(i * tmp + p_X + (p_Balkenweite / 4), p_Y - height, p_Balkenweite / 2f, height) : new Rectangle(i * tmp + p_X + (p_Balkenweite / 4), p_Y, p_Balkenweite / 2, -1 * height);
                    }
                    else
                    {
                        rect = height >= 0 ? new RectangleF(i * tmp + p_X, p_Y - height, p_Balkenweite, height) : new Rectangle(i * tmp + p_X, p_Y, p_Balkenweite, -1 * height);
                    }

                    p_Graphics.FillRectangle(new SolidBrush(p_Color), rect);
                    p_Graphics.DrawRectangle(Pens.Black, rect.X, rect.Y, rect.Width, rect.Height);
                }
            }
            catch (Exception)
            {
            }
        }
    }
}
