/*
 * Supplies the fixed print layout and the drawing primitives for the Diagram base class: a 650 by
 * 400 canvas with a title strip, a plot area and a legend area, plus overrides that render titles,
 * axis units, coordinate and help lines, data lines and filled blocks. The base class calls these
 * overrides with positions it has already computed, and each override draws with the brushes,
 * pens, fonts and colors held in the internal fields. Those fields are not assigned here, so they
 * must be set before any drawing call.
 */
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    /// <summary>
    /// Zeichnet Diagramm zum Drucken
    /// </summary>
    public class PrintDiagram : Diagram
    {
        internal Size diagramSize;
        /// <summary>
        /// The layout rectangles are relative to the diagram origin; DrawTitle and DrawUnit add the
        /// diaPos offset to place them on the page.
        /// </summary>
        internal RectangleF rectTitle;
        internal Rectangle rectDiagram;
        internal Rectangle rectLegend;

        /// <summary>
        /// The print layout: title across the top, the diagram on the left and the legend beside it.
        /// </summary>
        public PrintDiagram()
        {
            diagramSize = new Size(650, 400);
            rectTitle = new RectangleF(0, 0, 650, 30);
            rectDiagram = new Rectangle(60, 45, 400, 300);
            rectLegend = new Rectangle(480, 45, 160, 300);
        }

        #region vom Diagram ererbte Properties

        public override Size DiagramSize
        {
            get
            {
                return diagramSize;
            }
        }

        protected override Rectangle DiagramRect
        {
            get
            {
                return rectDiagram;
            }
        }

        protected override Rectangle LegendRect
        {
            get
            {
                return rectLegend;
            }
        }

        #endregion vom Diagram ererbte Properties

        /// <summary>
        /// Each entry pairs a fill color at index 0 with an edge color at index 1; DrawBlock picks
        /// the entry by block number modulo the array length, so colors repeat.
        /// </summary>
        internal Color[][] colorsBlock;
        internal Brush brushTitle;
        internal Brush brushLegend;
        internal Brush brushAxisTitle;
        internal Brush brushUnit;
        internal Pen penCoordSys;
        internal Pen penHelpLine;
        /// <summary>
        /// Indexed by line number modulo the array length, so line pens repeat once all have been
        /// used.
        /// </summary>
        internal Pen[] pensLine;

        internal Font fontTitle;
        internal Font fontAxisTitle;
        internal Font fontUnit;

        #region vom Diagram ererbte Methoden

        protected override void DrawTitle(Graphics graphics, Point diaPos, string title)
        {
            RectangleF rect = new RectangleF();
            rect.X = rectTitle.Left + diaPos.X;
            rect.Y = rectTitle.Top + diaPos.Y;
            rect.Width = rectTitle.Width;
            rect.Height = rectTitle.Height;

            var sf = new StringFormat();
            sf.Alignment = StringAlignment.Near;
            sf.LineAlignment = StringAlignment.Center;
            graphics.DrawString(title, fontTitle, brushTitle, rect, sf);
        }

        protected override void DrawTitleAxis(Graphics graphics, Point pos, string title, Axis axis)
        {
            var sf = new StringFormat();

            switch (axis)
            {
                case Axis.XAxis:
                    // The x-axis title starts at pos and extends right and down from it.
                    sf.Alignment = StringAlignment.Near;
                    sf.LineAlignment = StringAlignment.Near;
                    break;

                case Axis.YAxis:
                    // The y-axis title is anchored by its bottom-right corner at pos, so it sits
                    // up and to the left of that point.
                    sf.Alignment = StringAlignment.Far;
                    sf.LineAlignment = StringAlignment.Far;
                    break;
            }

            graphics.DrawString(title, fontAxisTitle, brushAxisTitle, pos, sf);
        }

        protected override void DrawTitleLegend(Graphics graphics, RectangleF rect, string title)
        {
            var sf = new StringFormat();
            sf.Alignment = StringAlignment.Near;
            sf.LineAlignment = StringAlignment.Center;
            graphics.DrawString(title, fontAxisTitle, brushLegend, rect, sf);
        }

        /// <summary>
        /// Returns how many x steps lie between labels so that the widest label plus half its width
        /// again fits. For example, a widest title of 40 and a factorX of 10 gives 40 * 1.5 / 10 =
        /// 6, truncated, plus 1 = 7. With no x titles, the width stays 0 and the result is 1.
        /// </summary>
        protected override int GetXUnitInterval(Graphics graphics, IDiagramData data, float factorX)
        {
            int i;
            int n;
            float width = 0;

            for (i = 0; i < data.XCount; i++)
            {
                SizeF size = graphics.MeasureString(data.GetXTitle(i), fontAxisTitle);
                if (size.Width > width)
                {
                    width = size.Width;
                }
            }

            // n mit Freiraum fuer Text berechnen
            n = (int)(width * 1.5 / factorX) + 1;
            return n;
        }

        protected override void DrawUnit(Graphics graphics, Point diaPos, Point pos, string unit, Axis axis)
        {
            var sf = new StringFormat();
            Point p = new Point();

            switch (axis)
            {
                case Axis.XAxis:
                    p.X = pos.X;
                    // X-axis units are centered on pos.X, 2 pixels below the plot area.
                    p.Y = DiagramRect.Bottom + diaPos.Y + 2;
                    sf.Alignment = StringAlignment.Center;
                    sf.LineAlignment = StringAlignment.Near;
                    break;

                case Axis.YAxis:
                    // Y-axis units are right-aligned 2 pixels left of pos and vertically centered
                    // on it.
                    p.X = pos.X - 2;
                    p.Y = pos.Y;
                    sf.Alignment = StringAlignment.Far;
                    sf.LineAlignment = StringAlignment.Center;
                    break;
            }

            graphics.DrawString(unit, fontUnit, brushUnit, p, sf);
        }

        protected override void DrawCoordSysLine(Graphics graphics, Point p1, Point p2)
        {
            // Center alignment makes a wide pen straddle the given points.
            penCoordSys.Alignment = PenAlignment.Center;
            graphics.DrawLine(penCoordSys, p1, p2);
        }

        protected override void DrawHelpLine(Graphics graphics, Point p1, Point p2)
        {
            graphics.DrawLine(penHelpLine, p1, p2);
        }

        protected override void DrawLine(Graphics graphics, int line, Point[] points)
        {
            graphics.DrawLines(pensLine[line % pensLine.Length], points);
        }

        protected override void DrawBlock(Graphics graphics, int block, Rectangle rect)
        {
            int i;
            Pen penBlock;
            SolidBrush brushBlock;

            // Blocks with zero width or height are skipped, so nothing is drawn for them.
            if (rect.Width != 0 && rect.Height != 0)
            {
                i = block % colorsBlock.Length;
                penBlock = new Pen(new SolidBrush(colorsBlock[i][1]), 1);
                brushBlock = new SolidBrush(colorsBlock[i][0]);

                graphics.FillRectangle(brushBlock, rect);
                // The edge line is drawn in the column at rect.Right, from one pixel above the
                // bottom up to the top.
                graphics.DrawLine(penBlock, rect.Right, rect.Bottom - 1, rect.Right, rect.Top); // rechte Seite des Blocks mit anderer Farbe zeichnen
            }
        }

        #endregion vom Diagram ererbte Methoden
    }
}
