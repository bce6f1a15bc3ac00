/*
 * Renders a chart of bars and line series onto a GDI+ Graphics and maps a mouse position back to
 * the series value under it. PaintDiagram is the only method that stores the data and paint
 * offset. It first calls SetFactors to compute the pixel origin and scale factors, and every
 * painter then converts values through GetXPos and GetYPos using that shared state. Subclasses
 * supply the layout rectangles and all actual drawing primitives, so this base class only computes
 * geometry. The hit tests behind GetValueAtPos read the same state, so their results are
 * meaningful only after a paint.
 */
using System;
using System.Linq;
using System.Text;
using System.Drawing;
using System.Drawing.Text;
using Galnelio.Wirtschaftlichkeit.Data;
using System.Runtime.CompilerServices;


namespace Galnelio.Wirtschaftlichkeit.Diagram
{
	public abstract class Diagram
	{
		/// <summary>
		/// Data of the last PaintDiagram call; it stays null until then, and the hit tests check
		/// for that before reading it.
		/// </summary>
		private IDiagramData data;

		/// <summary>
		/// Paint offset passed to PaintDiagram. GetXPos and GetYPos add it, and the hit tests
		/// subtract it again so they work in coordinates relative to the diagram.
		/// </summary>
		private Point pos;

		/// <summary>
		/// Pixel position of value zero at x index 0, relative to the offset: X is the left edge of
		/// DiagramRect, and Y is the zero line computed in SetFactors.
		/// </summary>
		private Point origin;

		/// <summary>
		/// Pixels per x slot and pixels per value unit, both set in SetFactors.
		/// </summary>
		private float factorX, factorY;

		/// <summary>
		/// Lowest value shown on the Y axis, zero or negative, including the 10 % padding.
		/// </summary>
		private decimal yRangeMin;

		/// <summary>
		/// Highest value shown, zero or positive; it also counts as 100 % for the second scale.
		/// </summary>
		private decimal yRangeMax;

		private bool istDemoVersion;

		[MethodImpl(MethodImplOptions.NoInlining)]
		protected Diagram()
		{
			// float.MinValue marks the footer position as unset, so DrawInfo falls back to placing
			// the footer 40 px below the diagram.
			this.startYFooter = float.MinValue;
		}

		/// <summary>
		/// Y coordinate for the info footer; setting it replaces the default placement in DrawInfo.
		/// </summary>
		public float startYFooter;

		public abstract Size DiagramSize { get; }

		protected abstract Rectangle DiagramRect { get; }

		protected abstract Rectangle LegendRect { get; }

		protected abstract void DrawTitle(Graphics graphics, Point diaPos, string title);

		protected abstract void DrawTitleAxis(Graphics graphics, Point pos, string title, Axis axis);

		protected abstract void DrawTitleLegend(Graphics graphics, RectangleF rect, string title);

		protected abstract void DrawUnit(Graphics graphics, Point diaPos, Point pos, string unit, Axis axis);

		/// <summary>
		/// Must return a positive step, because PaintCoordSys takes each index modulo this value to
		/// decide which X labels to draw.
		/// </summary>
		protected abstract int GetXUnitInterval(Graphics graphics, IDiagramData data, float factorX);

		protected abstract void DrawCoordSysLine(Graphics graphics, Point p1, Point p2);

		protected abstract void DrawHelpLine(Graphics graphics, Point p1, Point p2);

		/// <summary>
		/// The line number selects the style. Primary lines, second-scale lines and legend entries
		/// all pass indices from zero, so a legend marker looks like the series with the same
		/// index.
		/// </summary>
		protected abstract void DrawLine(Graphics graphics, int line, Point[] points);

		/// <summary>
		/// The block number selects the style, numbered the same way in the plot and in the legend.
		/// </summary>
		protected abstract void DrawBlock(Graphics graphics, int block, Rectangle rect);

		public bool DemoVersion
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return istDemoVersion;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				istDemoVersion = value;
			}
		}

		/// <summary>
		/// Optional hooks called before any content, in the order background, legend background,
		/// diagram background; the defaults draw nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		protected virtual void DrawBackground(Graphics graphics, Point pos, IDiagramData data)
		{
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		protected virtual void DrawBackgroundDiagram(Graphics graphics, Point pos, IDiagramData data)
		{
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		protected virtual void DrawBackgroundLegend(Graphics graphics, Point pos, IDiagramData data)
		{
		}

		/// <summary>
		/// Maps an x index to a pixel column. Index 0 sits on the Y axis, so with XCount 4 and
		/// width 400 the points lie at 0, 100, 200 and 300 px from the left edge.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private float GetXPos(int x)
		{
			return (origin.X + pos.X + x * factorX);
		}

		/// <summary>
		/// Maps a value to a pixel row; screen Y grows downward, so larger values give smaller
		/// rows. With origin.Y 198, pos.Y 0 and factorY 2, value 50 lands at row 98 and −5 at row
		/// 208.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private float GetYPos(decimal y)
		{
			
			// Wir müssen die -Y einberechnen, denn der Origin ist dann unten (Diagramm in der normalen Darstellung).
			return (float)(origin.Y + pos.Y - (float)y * factorY);
		}

		/// <summary>
		/// Chooses the spacing for the Y labels and the horizontal help lines. It takes the value
		/// span of 30 px, raises 10 to its truncated logarithm plus one, then divides by 10, 5, 4
		/// or 2 if that step would lie more than 250, 150, 100 or 50 px apart. Example: factorY 2
		/// gives 15, log 1.18 truncated to 1, so 100; 100 × 2 = 200 px exceeds 150, so the step
		/// becomes 20, which is 40 px.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private double GetYStep()
		{
			double yStep;

			yStep = Math.Pow(10.0, (int)Math.Log10(30.0 / factorY) + 1);

			if(yStep * factorY > 250.0)
			{
				yStep /= 10.0;
			}
			else if(yStep * factorY > 150.0)
			{
				yStep /= 5.0;
			}
			else if(yStep * factorY > 100.0)
			{
				yStep /= 4.0;
			}
			else if(yStep * factorY > 50.0)
			{
				yStep /= 2.0;
			}
			
			// Floor makes the step a whole number of value units, so 2.5 becomes 2.
			return Math.Floor(yStep);
		}

		/// <summary>
		/// Scans every x index for the largest upward and downward extent, derives the visible Y
		/// range from them, and fixes the origin and scale factors that all later painting and hit
		/// tests read.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void SetFactors(Point pos, IDiagramData data)
		{	
			int block;
			int xValue;
			int line;
			decimal d;
			decimal sumNeg;
			decimal sumPos;
			// minLine holds the downward extent as a positive magnitude. Both extents start at
			// zero, so the zero line always lies inside the range.
			decimal minLine = 0.0m;
			decimal maxLine = 0.0m;



			// Die größten Ausschläge nach oben und nach unten ermitteln.
			for(xValue = 0; xValue < data.XCount; xValue++)
			{
				// Die Blöcke werden gestapelt, daher zählen ihre Summen.
				sumNeg = 0.0m;
				sumPos = 0.0m;
				for(block = 0; block < data.BlockCount; block++)
				{
					d = data.GetBlockData(block, xValue);
					// Negative blocks are summed as magnitudes, separately from the positive ones,
					// matching the two stacks that PaintBlocks draws.
					if(d < 0.0m)
					{
						sumNeg -= d;
					}
					else
					{
						sumPos += d;
					}
				}

				if(sumPos > maxLine)
				{
					maxLine = sumPos;
				}
				if(sumNeg > minLine)
				{
					minLine = sumNeg;
				}


				// Single line points only widen the range beyond the block stacks; they are not
				// added to them.
				for(line = 0; line < data.LineCount; line++)
				{
					d = data.GetLineData(line, xValue);
					if(d < 0.0m && -d > minLine)
					{
						minLine = -d;
					}
					if(d > 0.0m && d > maxLine)
					{
						maxLine = d;
					}
				}


				// Second-scale values enter the range unscaled, even though PaintLinesZweiteSkala
				// later multiplies them by yRangeMax.
				for(line = 0; line < data.LineCountZweiteSkala; line++)
				{
					d = data.GetLineDataZweiteSkala(line, xValue);
					if(d < 0.0m && -d > minLine)
					{
						minLine = -d;
					}
					if(d > 0.0m && d > maxLine)
					{
						maxLine = d;
					}
				}
			}


			// Etwas Puffer an beiden Enden.
			maxLine *= 1.1m;
			minLine *= 1.1m;


			// yRangeMin is stored negative, the opposite sign to how minLine was collected.
			this.yRangeMin = -minLine;
			this.yRangeMax = maxLine;


			this.origin = new Point();
			// With no data, or only zeros, there is no span to divide by, so the zero line goes to
			// the bottom with a neutral factor.
			if(maxLine + minLine == 0.0m)
			{
				this.origin.Y = DiagramRect.Bottom;
				factorY = 1.0f;
			}
			else
			{
				// The zero line splits the height in proportion to the two extents. Example:
				// extents 90 and 10 become 99 and 11 after padding; with a height of 220 the zero
				// line lies 220 × 99/110 = 198 px below the top, and factorY is 220/110 = 2.
				this.origin.Y = DiagramRect.Top + (int)(DiagramRect.Height * (maxLine / (maxLine + minLine)));
				factorY = DiagramRect.Height / (float)(maxLine + minLine);
			}

			this.origin.X = DiagramRect.Left;
			// Each x index gets an equal slot of the width.
			factorX = DiagramRect.Width / (float)(data.XCount);
		}

		/// <summary>
		/// Draws both axes with their titles, then the X labels, then Y labels at multiples of
		/// GetYStep, and, when second-scale lines exist, three percent labels on the right.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PaintCoordSys(Graphics graphics, Point pos, IDiagramData data)
		{
			Point p1, p2;
			string text;

			p1 = new Point();
			p2 = new Point();


			// X-Achse auf der Nulllinie.
			p1.X = DiagramRect.Left + pos.X;
			// The X axis is drawn on the zero line rather than at the bottom, so negative bars
			// hang below it.
			p1.Y = (int)GetYPos(0);
			
			p2.X = DiagramRect.Right + pos.X;
			p2.Y = (int)GetYPos(0);

			DrawCoordSysLine(graphics, p1, p2);

			DrawTitleAxis(graphics, p2, data.TitleXAxis, Axis.XAxis);



			// Y-Achse.
			p1.X = DiagramRect.Left + pos.X;
			p1.Y = DiagramRect.Bottom + pos.Y;
			
			p2.X = DiagramRect.Left + pos.X;
			p2.Y = DiagramRect.Top + pos.Y;

			DrawCoordSysLine(graphics, p1, p2);

			// Lifts the Y axis title 5 px above the top end of the axis.
			p2.Y -= 5;
			DrawTitleAxis(graphics, p2, data.TitleYAxis, Axis.YAxis);




			// X-Einheiten.
			p1.Y = (int)GetYPos(0);
			// Labels go to indices 1, 1 + interval, 1 + 2 × interval and so on; with interval 3
			// and 8 slots that is 1, 4 and 7. Index 0 is labelled only when the interval is 1,
			// because −1 % 1 is 0 in C#.
			int xUnitInterval = GetXUnitInterval(graphics, data, factorX);

			int index;
			for(index = 0; index < data.XCount; index++)
			{
				// Die Schrift nur in größeren Intervallen zeichnen.
				if((index - 1) % xUnitInterval == 0)
				{
					p1.X = (int)GetXPos(index);
					DrawUnit(graphics, pos, p1, data.GetXTitle(index), Axis.XAxis);
				}
			}


			// Y-Einheiten.
			p1.X = (int)GetXPos(0);
			// Y labels start at the first multiple of the step at or above yRangeMin and stop
			// below yRangeMax; with yRangeMin −33 and step 20 they read −20, 0, 20 and upward.
			double yStep = GetYStep();
			double pos_;

			// Die unterste sichtbare Einheit finden.
			pos_ = Math.Ceiling((double)yRangeMin / yStep) * yStep;


			// Die Einheiten zeichnen.
			while(pos_ < (double)yRangeMax)
			{
				p1.Y = (int)GetYPos((decimal)pos_);
				// Value labels are formatted with no decimal places.
				text = Galnelio.Wirtschaftlichkeit.Helper.Helper.Decimal2String((decimal)pos_, 0);
				DrawUnit(graphics, pos, p1, text, Axis.YAxis);

				pos_ += yStep;
			}


			// Die rechte Skala (in Prozent) nur, wenn es Linien auf der zweiten Skala gibt.
			if(data.LineCountZweiteSkala <= 0)
			{
				return;
			}

			// The percent labels sit 20 px right of the slot after the last x index.
			p1.X = (int)GetXPos(this.data.XCount) + 20;

			// The 0 % label is placed at the zero line, where second-scale lines draw 0.
			p1.Y = (int)GetYPos(0);
			text = Galnelio.Wirtschaftlichkeit.Helper.Helper.Decimal2String(0, 0);
			DrawUnit(graphics, pos, p1, text + "<PERCENT>", Axis.YAxisRight);

			// 50 % and 100 % are placed at half and full yRangeMax because second-scale values are
			// fractions scaled by yRangeMax, so a value of 1 is drawn at the top of the range.
			p1.Y = (int)GetYPos(yRangeMax / 2);
			text = Galnelio.Wirtschaftlichkeit.Helper.Helper.Decimal2String(50, 0);
			DrawUnit(graphics, pos, p1, text + "<PERCENT>", Axis.YAxisRight);

			p1.Y = (int)GetYPos(yRangeMax);
			text = Galnelio.Wirtschaftlichkeit.Helper.Helper.Decimal2String(100, 0);
			DrawUnit(graphics, pos, p1, text + "<PERCENT>", Axis.YAxisRight);
		}

		/// <summary>
		/// Draws a vertical guide through every x index and horizontal guides at the same Y steps
		/// as the labels, so the grid and the labels line up.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PaintHelpLines(Graphics graphics, Point pos, IDiagramData data)
		{
			double yStep;
			double ypos;
			int index;
			Point p1;
			Point p2;


			p1 = new Point();
			p2 = new Point();


			// Vertikale Hilfslinien.
			p1.Y = DiagramRect.Top + pos.Y;
			p2.Y = DiagramRect.Bottom + pos.Y;
			for(index = 0; index < data.XCount; index++)
			{
				p1.X = (int)GetXPos(index);
				p2.X = (int)GetXPos(index);

				DrawHelpLine(graphics, p1, p2);
			}


			
			// Horizontale Hilfslinien.
			yStep = GetYStep();
			ypos = Math.Ceiling((double)yRangeMin / yStep) * yStep;
			while(ypos < (double)yRangeMax)
			{
				p1.X = DiagramRect.Left + pos.X;
				p1.Y = (int)GetYPos((decimal)ypos);

				p2.X = DiagramRect.Right + pos.X;
				p2.Y = (int)GetYPos((decimal)ypos);


				DrawHelpLine(graphics, p1, p2);


				ypos += yStep;
			}
		}

		/// <summary>
		/// Turns each primary line into one point per x index and hands it to DrawLine; with no x
		/// values nothing is drawn.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PaintLines(Graphics graphics, Point pos, IDiagramData data)
		{
			int xValue;
			int xCount;
			int index;
			Point[] points;
			float x;
			float y;


			// Die Linien zeichnen.
			xCount = data.XCount;
			if(xCount <= 0)
			{
				return;
			}
			// The same point array is refilled for every line before each DrawLine call.
			points = new Point[xCount];

			index = 0;
			while(index < data.LineCount)
			{
				for(xValue = 0; xValue < xCount; xValue++)
				{
					x = GetXPos(xValue);
					y = GetYPos(data.GetLineData(index, xValue));
					points[xValue] = new Point((int)x, (int)y);
				}

				DrawLine(graphics, index, points);

				index++;
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PaintLinesZweiteSkala(Graphics graphics, Point pos, IDiagramData data)
		{
			int xValue;
			int xCount;
			int index;
			Point[] points;
			float x;
			float y;

			// Die Linien zeichnen, ihre Werte beziehen sich auf das Maximum der Y-Achse.
			xCount = data.XCount;
			if(xCount <= 0)
			{
				return;
			}
			points = new Point[xCount];

			index = 0;
			while(index < data.LineCountZweiteSkala)
			{
				for(xValue = 0; xValue < xCount; xValue++)
				{
					x = GetXPos(xValue);
					// A second-scale value is a fraction of the range top: 0.5 with yRangeMax 200
					// is drawn at value 100.
					y = GetYPos(this.yRangeMax * data.GetLineDataZweiteSkala(index, xValue));
					points[xValue] = new Point((int)x, (int)y);
				}

				DrawLine(graphics, index, points);

				index++;
			}
		}

		/// <summary>
		/// Draws the blocks of each x index either side by side or stacked, as
		/// BloeckeNebeneinanderZeichnen selects; side by side applies only when there is more than
		/// one block.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PaintBlocks(Graphics graphics, Point pos, IDiagramData data)
		{
			int index;
			int xValue;
			decimal val;
			decimal sumPos;
			decimal sumNeg;
			float y;
			int blockWidth;
			Rectangle rect;


			// Leaves 10 px between neighbouring slots; with factorX 50 a bar is 40 px wide, or 20
			// px per bar when side by side.
			blockWidth = (int)factorX - 10;
			rect = new Rectangle();
			if(data.BloeckeNebeneinanderZeichnen && data.BlockCount > 1)
			{
				rect.Width = blockWidth / 2;
			}
			else
			{
				rect.Width = blockWidth;
			}

			// Jeden X-Wert durchgehen.
			for(xValue = 0; xValue < data.XCount; xValue++)
			{
				if(data.BloeckeNebeneinanderZeichnen && data.BlockCount > 1)
				{
					// Die Blöcke nebeneinander zeichnen.
					for(index = 0; index < data.BlockCount; index++)
					{
						// Block i starts i half-widths right of the left edge of the centred bar.
						// With blockWidth 40, block 0 spans from center −20 to center and block 1
						// from center to +20.
						rect.X = (int)(GetXPos(xValue) - blockWidth / 2 + blockWidth / 2 * index);

						val = data.GetBlockData(index, xValue);
						y = GetYPos(0);

						// Heights stay positive. A negative value's rectangle starts on the zero
						// line and extends down, while a positive value's starts at the value and
						// extends down to zero.
						if(val < 0)
						{
							rect.Y = (int)y;
							rect.Height = (int)(GetYPos(val) - y);
						}
						else
						{
							rect.Y = (int)GetYPos(val);
							rect.Height = (int)(y - GetYPos(val));
						}

						DrawBlock(graphics, index, rect);
					}
				}		
				else
				{
					// Die Blöcke übereinander stapeln, positive nach oben, negative nach unten.
					sumPos = 0;
					sumNeg = 0;
					// Each block starts where the previous block of the same sign ended. Values
					// 30, −10 and 20 give bars from 0 to 30, from 0 to −10, and from 30 to 50.
					rect.X = (int)(GetXPos(xValue) - blockWidth / 2);

					for(index = 0; index < data.BlockCount; index++)
					{
						val = data.GetBlockData(index, xValue);

						if(val < 0)
						{
							y = GetYPos(sumNeg);
							sumNeg += val;
							rect.Y = (int)y;
							rect.Height = (int)(GetYPos(sumNeg) - y);
						}
						else
						{
							y = GetYPos(sumPos);
							sumPos += val;
							rect.Y = (int)GetYPos(sumPos);
							rect.Height = (int)(y - GetYPos(sumPos));
						}

						DrawBlock(graphics, index, rect);
					}
				}
			}
		}

		/// <summary>
		/// Draws a 20 px marker, either a short line or a filled block in the series style, and
		/// puts the title in the rest of the row.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PaintLegendElement(Graphics graphics, string title, int element, Rectangle rect, bool line)
		{
			int yOff;
			Rectangle markerRect;
			Rectangle textRect;
			Point[] points;

			// yOff is the horizontal width of the marker, which is also the text indent.
			yOff = 20;

			textRect = new Rectangle();
			markerRect = new Rectangle();

			textRect.X = yOff + rect.X;
			textRect.Y = rect.Y;
			textRect.Width = rect.Width - yOff;
			textRect.Height = rect.Height;

			if(line)
			{
				points = new Point[2];

				points[0] = new Point(rect.X, rect.Y + rect.Height / 2);
				points[1] = new Point(rect.X + yOff, rect.Y + rect.Height / 2);

				DrawLine(graphics, element, points);
			}
			else
			{
				markerRect.X = rect.X;
				// The block marker is inset by 1 px at top and bottom so adjacent rows stay apart.
				markerRect.Y = rect.Y + 1;
				markerRect.Width = yOff;
				markerRect.Height = rect.Height - 2;
				DrawBlock(graphics, element, markerRect);
			}


			DrawTitleLegend(graphics, (RectangleF)textRect, title);
		}

		/// <summary>
		/// Lays out one 20 px row per entry: primary lines first, then second-scale lines, then
		/// blocks.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PaintLegend(Graphics graphics, Point pos, IDiagramData data)
		{
			int lines;
			int height;
			int element;
			Rectangle rect;


			// Die Höhe einer Zeile.
			height = 20;

			rect = new Rectangle();
			rect.X = LegendRect.X + pos.X;
			rect.Width = LegendRect.Width;
			rect.Height = height;

			lines = 0;


			// Die Linien.
			for(element = 0; element < data.LineCount; element++)
			{
				rect.Y = LegendRect.Y + pos.Y + element * height;
				PaintLegendElement(graphics, data.GetLineTitle(element), element, rect, true);
				lines++;
			}


			// Die Linien der zweiten Skala.
			for(element = 0; element < data.LineCountZweiteSkala; element++)
			{
				rect.Y = LegendRect.Y + pos.Y + (data.LineCount + element) * height;
				PaintLegendElement(graphics, data.GetLineTitleZweiteSkala(element), element, rect, true);
				lines++;
			}


			// Die Blöcke unter den Linien.
			for(element = 0; element < data.BlockCount; element++)
			{
				// lines counts all line rows already placed, so the block rows continue directly
				// below them.
				rect.Y = LegendRect.Y + pos.Y + (element + lines) * height;
				PaintLegendElement(graphics, data.GetBlockTitle(element), element, rect, false);
			}
		}

		/// <summary>
		/// Inverse of GetXPos in diagram-relative coordinates. It rounds to the nearest index and
		/// clamps to 0..XCount−1; with factorX 50, a point 130 px right of the origin gives 2.6 +
		/// 0.5, truncated to 3.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private int GetXValue(int xPos)
		{
			return Math.Max(0, Math.Min(data.XCount - 1, (int)((xPos - origin.X) / factorX + 0.5f)));
		}

		/// <summary>
		/// Inverse of GetYPos without the paint offset, giving the value at a pixel row; rows above
		/// the zero line give positive values.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private decimal GetVal(int yPos)
		{
			return (decimal)((origin.Y - yPos) / factorY);
		}

		/// <summary>
		/// Builds the unit normal of p1→p2 and projects pos − p1 onto it, giving the perpendicular
		/// distance to the infinite line through both points; returns true when that distance is
		/// under delta. If p1 equals p2 the length is zero, the distance is NaN, and the result is
		/// false.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private bool PosOnLine(Point pos, Point p1, Point p2, int delta)
		{
			PointF p;
			float len;
			float dist;


			p = new PointF((p1.Y - p2.Y), (p2.X - p1.X));
			len = (float)Math.Sqrt(p.X * p.X + p.Y * p.Y);
			p.X /= len;
			p.Y /= len;


			dist = (pos.X - p1.X) * p.X + (pos.Y - p1.Y) * p.Y;

			return (delta > Math.Abs(dist));
		}

		/// <summary>
		/// Expects pos relative to the diagram, like DiagramRect, and subtracts this.pos from the
		/// painted coordinates to match. Returns the first primary line within 5 px of the segment
		/// running from the nearest point toward the side of pos, or −1.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private int GetLineAtPos(Point pos)
		{
			int line;
			int xPos;
			int posX;
			Point p1, p2;
			Rectangle diagramRect;


			p1 = new Point();
			p2 = new Point();

			diagramRect = DiagramRect;

			if(!diagramRect.Contains(pos))
			{
				return -1;
			}

			if(data == null)
			{
				return -1;
			}

			xPos = GetXValue(pos.X);
			for(line = 0; line < data.LineCount; line++)
			{
				p1.X = (int)GetXPos(xPos) - this.pos.X;
				p1.Y = (int)GetYPos(data.GetLineData(line, xPos)) - this.pos.Y;

				// Das Nachbarsegment auf der Seite der Position nehmen.
				if(pos.X > p1.X)
				{
					posX = xPos + 1;
				}
				else
				{
					posX = xPos - 1;
				}
				// At the first or last index the clamp can make both ends the same point, which
				// PosOnLine then rejects.
				posX = Math.Max(0, Math.Min(data.XCount - 1, posX));
				p2.X = (int)GetXPos(posX) - this.pos.X;
				p2.Y = (int)GetYPos(data.GetLineData(line, posX)) - this.pos.Y;

				if(PosOnLine(pos, p1, p2, 5))
				{
					return line;
				}
			}

			return -1;
		}

		/// <summary>
		/// Same test as GetLineAtPos, but using second-scale values scaled by yRangeMax, as
		/// PaintLinesZweiteSkala draws them.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private int GetLineZweiteSkalaAtPos(Point pos)
		{
			int line;
			int xPos;
			int posX;
			Point p1, p2;
			Rectangle diagramRect;


			p1 = new Point();
			p2 = new Point();

			diagramRect = DiagramRect;

			if(!diagramRect.Contains(pos))
			{
				return -1;
			}

			if(data == null)
			{
				return -1;
			}

			xPos = GetXValue(pos.X);
			for(line = 0; line < data.LineCountZweiteSkala; line++)
			{
				p1.X = (int)GetXPos(xPos) - this.pos.X;
				p1.Y = (int)GetYPos(this.yRangeMax * data.GetLineDataZweiteSkala(line, xPos)) - this.pos.Y;

				// Das Nachbarsegment auf der Seite der Position nehmen.
				if(pos.X > p1.X)
				{
					posX = xPos + 1;
				}
				else
				{
					posX = xPos - 1;
				}
				posX = Math.Max(0, Math.Min(data.XCount - 1, posX));
				p2.X = (int)GetXPos(posX) - this.pos.X;
				p2.Y = (int)GetYPos(this.yRangeMax * data.GetLineDataZweiteSkala(line, posX)) - this.pos.Y;

				if(PosOnLine(pos, p1, p2, 5))
				{
					return line;
				}
			}

			return -1;
		}

		/// <summary>
		/// Converts pos to an index and a value, then walks the blocks that share that value's
		/// sign, adding them up as in the stacked layout. It returns the first block whose span
		/// strictly contains the value; with blocks 30 and 20, a value of 40 finds block 1. A value
		/// of exactly zero matches nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private int GetBlockAtPos(Point pos)
		{
			int block;
			int xPos;
			Rectangle diaRect;
			decimal posY;
			decimal sum;
			decimal val;
			

			sum = 0;
			diaRect = DiagramRect;

			if(!diaRect.Contains(pos))
			{
				return -1;
			}

			if(data == null)
			{
				return -1;
			}

			xPos = GetXValue(pos.X);
			posY = GetVal(pos.Y);

			// Die gestapelten Blöcke mit dem Vorzeichen der Position durchgehen.
			for(block = 0; block < data.BlockCount; block++)
			{
				val = data.GetBlockData(block, xPos);

				if(posY < 0 && val < 0)
				{
					if(sum + val < posY && posY < sum)
					{
						return block;
					}
					sum += val;
				}
				else if(posY > 0 && val > 0)
				{
					if(sum < posY && posY < sum + val)
					{
						return block;
					}
					sum += val;
				}
			}

			return -1;
		}

		/// <summary>
		/// Stores the data and offset, then calls SetFactors before any drawing, since every
		/// painter reads the origin and factors. The call order sets the layering: backgrounds,
		/// title, grid, bars, axes over the bars, lines over both, legend, then the demo overlay
		/// and the footer.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public void PaintDiagram(Graphics graphics, Point pos, IDiagramData data)
		{	
			Color col;


			// Nur hier, in der öffentlichen Funktion, werden die Koordinatenbelegungen durchgeführt.
			this.data = data;

			this.pos = new Point(pos.X, pos.Y);

			SetFactors(pos, data);


			// Den Hintergrund zeichnen.
			DrawBackground(graphics, pos, data);


			// Den Hintergrund bei der Legende zeichnen.
			DrawBackgroundLegend(graphics, pos, data);


			// Den Hintergrund im rechteckigen »Diagrammrahmen« zeichnen.
			DrawBackgroundDiagram(graphics, pos, data);


			// Der Titel.
			DrawTitle(graphics, pos, data.Title);


			// Zeichnen der Hilfslinien für das Diagramm.
			PaintHelpLines(graphics, pos, data);


			// Die Balken.
			PaintBlocks(graphics, pos, data);


			// Das Koordinatenkreuz mit den Beschriftungen.
			PaintCoordSys(graphics, pos, data);


			// Liniendaten zeichnen.
			PaintLines(graphics, pos, data);


			// Sekundäre Liniendaten zeichnen (auf der zweiten Skala).
			PaintLinesZweiteSkala(graphics, pos, data);


			// Die Legende anhängen.
			PaintLegend(graphics, pos, data);


			// Hinweis »DEMO-VERSION« schräg über das Diagramm legen.
			if(istDemoVersion)
			{
				// The demo text is drawn in a coordinate system rotated 20° about the graphics
				// origin, and the rotation is undone right after so the footer is drawn unrotated.
				// Alpha 100 keeps the chart visible through the red text.
				graphics.RotateTransform(20f);

				col = Color.FromArgb(100, Color.Red.R, Color.Red.G, Color.Red.B);
				graphics.DrawString(StringTable.GetString("<DEMOVERSION>"), new Font("Lucida Handwriting", 100f), new SolidBrush(col), (RectangleF)new Rectangle(new Point(0, 0), this.DiagramSize));

				graphics.RotateTransform(-20f);
			}


			// Der Fuß mit der Info.
			DrawInfo(graphics, new Point(pos.X, pos.Y), data);
		}

		/// <summary>
		/// Draws the info text left-aligned and vertically centred in a box 750 px wide, whose
		/// height is measured for the text wrapped to that width.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		protected void DrawInfo(Graphics graphics, Point pos, IDiagramData data)
		{
			// Die Info unten links.
			Size barSize;
			RectangleF barRect;
			StringFormat strFormat;

			
			barSize = new Size(750, 80);


			strFormat = new StringFormat();
			strFormat.Alignment = StringAlignment.Near;
			strFormat.LineAlignment = StringAlignment.Center;


			SizeF sizef = graphics.MeasureString(data.Info, GuiSettings.FontSmall, barSize.Width);
			barSize.Height = (int)sizef.Height;


			// Der exakte Punkt der "Trennungslinie" ermitteln.
			if(startYFooter == float.MinValue)
			{
				// Der untere Rand des Diagramms + Puffer...
				barRect = new RectangleF(pos.X, DiagramRect.Top + DiagramRect.Height + 40, barSize.Width, barSize.Height);
			}
			else
			{
				// A footer position set from outside replaces the default placement.
				barRect = new RectangleF(pos.X, startYFooter, barSize.Width, barSize.Height);
			}


			graphics.DrawString(data.Info, GuiSettings.FontPrintSmall, new SolidBrush(GuiSettings.ColorStd), barRect, strFormat);
		}

		/// <summary>
		/// Returns the title, index and value of the series under pos, checking primary lines
		/// first, then blocks, then second-scale lines, so a line drawn over a bar wins. Returns
		/// null before the first paint or when nothing is hit. A second-scale hit reports the
		/// stored fraction, not the scaled value.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public DiagramData GetValueAtPos(Point pos)
		{
			int index;
			int xValue;


			if(this.data == null)
			{
				return null;
			}


			// Zuerst bei den Linien nachschauen.
			index = GetLineAtPos(pos);
			if(index >= 0)
			{
				xValue = GetXValue(pos.X);
				return new DiagramData(this.data.GetLineTitle(index), xValue, this.data.GetLineData(index, xValue));
			}


			// Nachsehen, ob es sich um einen Block handelt.
			index = GetBlockAtPos(pos);
			if(index >= 0)
			{
				xValue = GetXValue(pos.X);
				return new DiagramData(this.data.GetBlockTitle(index), xValue, this.data.GetBlockData(index, xValue));
			}


			// Zuletzt die Linien der zweiten Skala.
			index = GetLineZweiteSkalaAtPos(pos);
			if(index >= 0)
			{
				xValue = GetXValue(pos.X);
				return new DiagramData(this.data.GetLineTitleZweiteSkala(index), xValue, this.data.GetLineDataZweiteSkala(index, xValue));
			}


			return null;
		}
	}
}
