/*
 * Draws a diagram in a fixed 750 by 450 pixel layout, as a subclass of Diagram: a title band
 * across the top, a plot area, and a legend area to its right. Each drawing override takes a
 * position and adds the stored rectangle offsets or small pixel gaps to it before it draws with
 * GDI+. Fonts, brushes, pens and block colours are held in internal fields, so the look of every
 * element can be set in one place.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
	public class StdDiagram: Diagram
	{
		#region private Variables
		internal System.Drawing.Size diagramSize = new System.Drawing.Size();
		internal System.Drawing.RectangleF rectTitle = new System.Drawing.Rectangle();
		internal System.Drawing.Rectangle rectDiagram = new System.Drawing.Rectangle();
		internal System.Drawing.Rectangle rectLegend = new System.Drawing.Rectangle();
		/// <summary>
		/// Each row holds three colours for DrawBlock: the gradient's top colour, its bottom
		/// colour, and the colour of the right-hand border line. DrawBlock picks a row by the block
		/// index modulo 7.
		/// </summary>
		internal Color[][] colorsBlock = new Color[7][] {
			new Color[] {Color.FromArgb(112, 188, 224), Color.FromArgb(181, 220, 239), Color.FromArgb(128, 128, 128)},
			new Color[] {Color.FromArgb(237, 193, 106), Color.FromArgb(240, 211, 152), Color.FromArgb(128, 128, 128)},
			new Color[] {Color.FromArgb(118, 205, 130), Color.FromArgb(174, 230, 186), Color.FromArgb(128, 128, 128)},
			new Color[] {Color.FromArgb(174, 140, 238), Color.FromArgb(211, 191, 247), Color.FromArgb(128, 128, 128)},
			new Color[] {Color.FromArgb(247, 118, 135), Color.FromArgb(252, 177, 198), Color.FromArgb(128, 128, 128)},
			new Color[] {Color.FromArgb(154, 130, 121), Color.FromArgb(192, 178, 174), Color.FromArgb(128, 128, 128)},
			new Color[] {Color.FromArgb(106, 179, 181), Color.FromArgb(165, 220, 232), Color.FromArgb(128, 128, 128)}};
		internal Brush brushTitle = Brushes.Black;
		internal Brush brushLegend = Brushes.Black;
		internal Brush brushAxisTitle = Brushes.Black;
		internal Brush brushUnit = Brushes.Black;
		internal Pen penCoordSys = new Pen(Brushes.Black, 2.0F);
		internal Pen penHelpLine = Pens.Silver;
		/// <summary>
		/// DrawLine picks a pen by the line index modulo the array length, so the eighth series
		/// reuses the first pen. The first four pens are one-pixel stock pens and the last three
		/// are two pixels wide.
		/// </summary>
		internal Pen[] pensLine = new Pen[] { Pens.Red, Pens.Blue, Pens.Green, Pens.Silver,
											  new Pen(Brushes.Violet, 2.0f), new Pen(Brushes.Brown, 2.0f), new Pen(Brushes.Lime, 2.0f) };
		internal Font fontTitle = new Font("Arial", 14, FontStyle.Bold);
		internal Font fontAxisTitle = new Font("Arial", 14);
		internal Font fontUnit = new Font("Arial", 14);
		#endregion

		/// <summary>
		/// The layout: title across the top, the diagram on the left and the legend beside it.
		/// </summary>
		public StdDiagram()
		{
			// With these values the plot area spans x 70 to 530 and the legend spans x 560 to 740.
			// Both run from y 60 to 390, which leaves margins for axis labels on the left and
			// below.
			diagramSize = new Size(750, 450);
			rectTitle = new RectangleF(0, 0, 750, 40);
			rectDiagram = new Rectangle(70, 60, 460, 330);
			rectLegend = new Rectangle(560, 60, 180, 330);
		}

		#region public Interface
		public override Size DiagramSize
		{
			get { return diagramSize; }
		}

		protected override Rectangle DiagramRect
		{
			get { return rectDiagram; }
		}

		protected override Rectangle	LegendRect
		{
			get { return rectLegend; }
		}

		
		#endregion

		#region Methods
		protected override void DrawBackgroundDiagram(Graphics graphics, Point pos, IDiagramData data)
		{
			// DiagramRect is relative to the diagram's origin, so pos moves it onto the drawing
			// surface.
			Rectangle rect = new Rectangle(pos.X + DiagramRect.Left, pos.Y + DiagramRect.Top, DiagramRect.Width, DiagramRect.Height);
			Color color1 = Color.FromArgb(255, 255, 255);
			Color color2 = Color.FromArgb(240, 240, 240);
			LinearGradientBrush brush = new LinearGradientBrush(rect, color1, color2, 45.0f);
			graphics.FillRectangle(brush, rect);
		}
		protected override void DrawTitle(Graphics graphics, Point diaPos, string title)
		{
			RectangleF rectDraw = new RectangleF();
			rectDraw.Height = rectTitle.Height;
			rectDraw.Width = rectTitle.Width;
			// rectTitle is offset by diaPos in the same way as the plot rectangle, so the whole
			// diagram can be drawn at any point.
			rectDraw.Y = rectTitle.Top + diaPos.Y;
			rectDraw.X = rectTitle.Left + diaPos.X;
			StringFormat stringFormat = new StringFormat();
			stringFormat.Alignment = StringAlignment.Near;
			stringFormat.LineAlignment = StringAlignment.Center;
			graphics.DrawString(title, fontTitle, brushTitle, rectDraw, stringFormat);
		}

		
		protected override void DrawTitleAxis(Graphics graphics, Point pos, string title, Axis axis)
		{
			StringFormat stringFormat = new StringFormat();

			// An X-axis title hangs below and to the right of pos. A Y-axis title ends at pos,
			// above and to its left. Any other axis value keeps the default near alignment.
			switch (axis)
			{
				case Axis.XAxis:
					stringFormat.Alignment = StringAlignment.Near;
					stringFormat.LineAlignment = StringAlignment.Near;
					break;
				case Axis.YAxis:
					stringFormat.Alignment = StringAlignment.Far;
					stringFormat.LineAlignment = StringAlignment.Far;
					break;
			}
			graphics.DrawString(title, fontAxisTitle, brushAxisTitle, (PointF)pos, stringFormat);
		}

		protected override void DrawTitleLegend(Graphics graphics, RectangleF rect, string title)
		{
			StringFormat	stringFormat = new StringFormat();
			stringFormat.Alignment = StringAlignment.Near;
			stringFormat.LineAlignment = StringAlignment.Center;
			graphics.DrawString(title, fontAxisTitle, brushLegend, rect, stringFormat);
		}

		/// <summary>
		/// Returns how many x positions lie between two drawn labels: the widest label plus half
		/// its width again, in x steps of factorX pixels, plus one. For example, a widest label of
		/// 60 px and factorX 20 give 90 / 20 = 4.5, which truncates to 4 and becomes 5. With no
		/// labels the result is 1.
		/// </summary>
		protected override int GetXUnitInterval(Graphics graphics, IDiagramData data, float factorX)
		{
			int		pos = 0;
			float	widthMaxLb = 0.0f;

			for (pos = 0; pos < data.XCount; ++pos)
			{
				SizeF size = graphics.MeasureString(data.GetXTitle(pos), fontAxisTitle);

				if (size.Width > widthMaxLb)
					widthMaxLb = size.Width;
			}

			return (int)((widthMaxLb * 1.5) / factorX) + 1;
		}

		protected override void DrawUnit(Graphics graphics, Point diaPos, Point pos, string unit, Axis axis)
		{
			StringFormat stringFormat = new StringFormat();
			Point	pt = new Point();

			switch (axis)
			{
				// X units ignore pos.Y and always sit two pixels below the plot bottom, centred on
				// pos.X.
				case Axis.XAxis:
					pt.X = pos.X;
					pt.Y = DiagramRect.Bottom + diaPos.Y + 2;
					stringFormat.Alignment = StringAlignment.Center;
					stringFormat.LineAlignment = StringAlignment.Near;
					break;
				case Axis.YAxis:
					// Y units end two pixels left of the axis and are vertically centred on the
					// tick.
					pt.X = pos.X - 2;
					pt.Y = pos.Y;
					stringFormat.Alignment = StringAlignment.Far;
					stringFormat.LineAlignment = StringAlignment.Center;
					break;
				case Axis.YAxisRight:
					// Right-axis units start two pixels right of the axis and are left-aligned
					// so they begin at the axis.
					pt.X = pos.X + 2;
					pt.Y = pos.Y;
					stringFormat.Alignment = StringAlignment.Near;
					stringFormat.LineAlignment = StringAlignment.Center;
					break;
			}
			graphics.DrawString(unit, fontUnit, brushUnit, (PointF)pt, stringFormat);
		}

		protected override void DrawCoordSysLine(Graphics graphics, Point p1, Point p2)
		{
			// Center alignment makes the two-pixel line straddle the points, so axis lines meeting
			// at a corner overlap evenly.
			penCoordSys.Alignment = PenAlignment.Center;
			graphics.DrawLine(penCoordSys, p1, p2);
		}
		protected override void DrawHelpLine(Graphics graphics, Point p1, Point p2)
		{
			graphics.DrawLine(penHelpLine, p1, p2);
		}

		protected override void DrawLine(Graphics graphics, int line, Point[] points)
		{
			try
			{
				// The index is computed inside the try block, so a negative line index throws
				// here. That exception is caught and only its message is written to the console,
				// as for any failure of DrawLines.
				Pen pen = pensLine[line % pensLine.Length];

				graphics.DrawLines(pen, points);
			}
			catch (Exception e)
			{
				System.Console.WriteLine(e.Message);
			}
		}
		protected override void DrawBlock(Graphics graphics, int	block, Rectangle rect)
		{
			// A block with zero width or height draws nothing.
			if (rect.Width == 0) return;
			if (rect.Height == 0) return;

			int	idxBlock = block % colorsBlock.Length;

			// The vertical gradient starts one pixel above the top edge and ends at the bottom
			// edge.
			LinearGradientBrush	brush = new LinearGradientBrush(new Point(rect.Left, rect.Top - 1), new Point(rect.Left, rect.Bottom), colorsBlock[idxBlock][0], colorsBlock[idxBlock][1]);
			Pen penBorder = new Pen(new SolidBrush(colorsBlock[idxBlock][2]), 1.0f);

			graphics.FillRectangle(brush, rect);
			// Only the right edge gets a border, running from one pixel above the bottom up to the
			// top.
			graphics.DrawLine(penBorder, rect.Right, rect.Bottom - 1, rect.Right, rect.Top);
		}


		#endregion
	}
}
