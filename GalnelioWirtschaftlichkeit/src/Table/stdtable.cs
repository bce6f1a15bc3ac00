/*
 * Draws a standard-styled table with GDI+, supplying the layout and drawing members that the base
 * Table class calls. Column widths, row heights, a title band, an info block and per-cell
 * rendering are all provided here. All styling comes from the internal size, color, brush, font
 * and format fields, which must be assigned before drawing because the constructor leaves them
 * unset. DrawCell picks a path by cell type. Info and sum cells draw text only, headings get a
 * gradient background and a frame, and data cells get alternating row shading and may be shortened
 * to fit.
 */
using System;


using System.Drawing;
using System.Drawing.Drawing2D;

namespace Galnelio.Wirtschaftlichkeit.Table
{
	internal class StdTable :
	Table
	{
		/// <summary>
		/// Measured to get the width of one wide character, which serves as the unit when
		/// estimating how many characters fit in a cell.
		/// </summary>
		private const string WidthSample = "W";

		internal int rowCaptionWidth;
		internal int columnCaptionHeight;
		internal int columnWidth;
		internal int rowHeight;
		internal int cellMargin;
		internal Point tablePos;

		internal RectangleF rectTitle;

		internal Color colorHeading1;
		internal Color colorHeading2;
		internal Color colorHeading3;

		internal Brush brushStdData;
		internal Brush brushHeading;
		internal Brush brushTitle;
		internal Brush backBrushOdd;
		internal Brush backBrushEven;
		internal Brush backBrushSum;
		internal Brush backBrushEmpty;

		internal Font fontTitle;
		internal Font fontItalic;
		internal Font fontNormal;
		internal Font fontSum;
		internal Font fontInfo;

		internal StringFormat formatStd;
		internal StringFormat formatHeader;
		internal StringFormat formatCaption;
		internal StringFormat formatTitle;
		internal StringFormat formatInfo;


		internal StdTable()
		{

		}

		protected override Point TablePos { get { return tablePos; } }
		protected override Size GetInfoSize(ITableData data)
		{
			// The info area has a fixed size of 750 by 80 whatever the data holds.
			return new Size(750, 80);
		}
		protected override void DrawInfo(System.Drawing.Graphics graphics, Point pos, ITableData data)
		{

			Size size = new Size();
			RectangleF rect = new RectangleF();

			size = GetInfoSize(data);
			rect = new RectangleF(pos.X, pos.Y, size.Width, size.Height);
			// The height is remeasured from the wrapped text, but only the footer branch uses it;
			// the first branch keeps the fixed 80-pixel rectangle built above.
			size.Height = (int)graphics.MeasureString(data.Info, fontNormal, size.Width).Height;

			// float.MinValue means no footer start is set, so the text goes at pos; otherwise it
			// is placed at startYFooter with the measured height.
			if (startYFooter == float.MinValue)
			{
				graphics.DrawString(data.Info,
						   fontNormal, brushStdData, rect,
						   formatInfo);
			}
			else
			{
				rect = new RectangleF(pos.X, startYFooter, size.Width, size.Height);
				graphics.DrawString(data.Info, fontNormal, brushStdData, rect, formatInfo);
			}

		}

		protected override void DrawInfoWithEEGInfo(System.Drawing.Graphics graphics, Point pos, ITableData data)
		{

			Size size = new Size();
			RectangleF rect = new RectangleF();

			size = GetInfoSize(data);
			rect = new RectangleF(pos.X, pos.Y, size.Width, size.Height);
			graphics.DrawString(data.InfoWithEEGInfo, fontNormal, brushStdData, rect, formatInfo);
		}


		public override int GetColumnWidth(int column)
		{
			// Column 0 holds row captions and uses rowCaptionWidth; every other column shares
			// columnWidth.
			if (column == 0)
				return rowCaptionWidth;
			else
				return columnWidth;
		}

		public override int GetRowHeight(int row)
		{
			return rowHeight;
		}

		protected override void DrawTitle(System.Drawing.Graphics graphics, string title, Point pos)
		{
			RectangleF rect = new RectangleF();

			// rectTitle is relative to the table position, so adding pos moves the title along
			// with the table.
			rect.X = rectTitle.X + pos.X;
			rect.Width = rectTitle.Width;
			rect.Y = rectTitle.Y + pos.Y;
			rect.Height = rectTitle.Height;

			graphics.DrawString(title, fontTitle, brushTitle, rect, formatTitle);
		}


		public override Size GetSize(ITableData data)
		{
			Size size;

			size = base.GetSize(data);

			// Adds the title band's height so the reported size includes the title as well as the
			// base table area.
			size.Height += (int)rectTitle.Height;

			return size;
		}

		protected void DrawHeading(System.Drawing.Graphics graphics, CellData data, RectangleF rect, StringFormat format)
		{
			Graphics g = graphics;
			string str;

			RectangleF headerRect;


			LinearGradientBrush drawingBrush;

			str = CellDataToString(data);
			// Inset one pixel less than the cell margin, so the frame drawn below, which is
			// shifted back by one pixel, lines up with the area filled by DrawStdCell.
			headerRect = new RectangleF(rect.X + cellMargin - 1,
										rect.Y + cellMargin - 1,
										rect.Width - cellMargin - 1,
										rect.Height - cellMargin - 1);

			// An angle of 90 gives a vertical gradient from colorHeading1 to colorHeading2.
			drawingBrush = new LinearGradientBrush(headerRect, colorHeading1, colorHeading2, 90f);
			DrawStdCell(graphics, str, brushHeading, drawingBrush, fontNormal, rect, format);

			g.DrawRectangle(new Pen(colorHeading3, 1f),
						   new Rectangle((int)headerRect.X + 1,
										 (int)headerRect.Y + 1,
										 (int)headerRect.Width,
										 (int)headerRect.Height));


		}

		protected void DrawStdCell(System.Drawing.Graphics graphics, string str, Brush brush, Brush backBrush, Font font, RectangleF rect, StringFormat format)
		{
			RectangleF rectInner;
			Graphics g;
			g = graphics;
			// Only the left and top are moved inward, while width and height shrink by the margin
			// once. The right and bottom edges therefore stay on the cell bounds, and the margin
			// acts as a gap between neighbouring cells.
			rectInner = new RectangleF(rect.X + cellMargin,
										rect.Y + cellMargin,
										rect.Width - cellMargin,
										rect.Height - cellMargin);

			g.FillRectangle(backBrush, rectInner);
			g.DrawString(str, font, brush, rectInner, format);

		}

		/// <summary>
		/// Draws text without filling, so the backBrush argument is not painted.
		/// </summary>
		protected void DrawOutCell(System.Drawing.Graphics graphics, string str, Brush brush, Brush backBrush, Font font, RectangleF rect, StringFormat format)
		{

			graphics.DrawString(str,
					   font, brush,
					   new RectangleF(rect.X + cellMargin,
									  rect.Y + cellMargin,
									  rect.Width - cellMargin - 1,
									  rect.Height - cellMargin - 1), format);
		}

		protected override void DrawCell(System.Drawing.Graphics graphics, int row, int column, CellData data, System.Drawing.RectangleF rect)
		{
			string str;
			StringFormat format;
			Brush backBrush;
			Font font;
			bool direction;
			float maxWidth;
			int len;
			CellType cellType;
			SizeF size, sizeAdd, sizeBase;

			str = null;

			#region detection of cellType {info, heading, std, sum}

			cellType = data.cellType;
			switch (cellType)
			{
				case CellType.Info:
					str = CellDataToString(data);
					DrawOutCell(graphics, str, brushStdData, backBrushSum, fontInfo, rect, formatCaption);
					return;
				case CellType.Heading:
					if (data.caption)
						format = formatCaption;
					else
						format = formatHeader;
					DrawHeading(graphics, data, rect, format);
					return;
				case CellType.Sum:
					str = CellDataToString(data);
					if (data.caption)
						format = formatCaption;
					else
						format = formatStd;
					DrawOutCell(graphics, str, brushStdData, backBrushSum, fontSum, rect, format);
					return;
				case CellType.Empty:
					return;
				// Unknown cell types fall through to the data-cell path along with the value
				// types.
				default:
				case CellType.Positive:
				case CellType.Negative:
				case CellType.PosNeg:
					str = CellDataToString(data);
					break;
			}
			#endregion

			#region Format, backbrush, font
			if (data.caption == false)
				format = formatStd;
			else
				format = formatCaption;

			// Even rows (0, 2, ...) use backBrushEven and odd rows use backBrushOdd, which gives
			// striped rows.
			if ((row % 2) == 0)
				backBrush = backBrushEven;
			else
				backBrush = backBrushOdd;

			if (data.valueType == ValueType.Value)
				font = fontItalic;
			else
				font = fontNormal;
			#endregion

			#region determine the way to cut string if it's too much to display
			size = graphics.MeasureString(str, font);
			// Shortening happens only when the text is wider than the cell and contains "<"; other
			// overlong text is just clipped by the layout rectangle.
			if (size.Width > rect.Width && str.IndexOf("<") != -1)
			{
				direction = false;
				sizeAdd = graphics.MeasureString(WidthSample, font);
				maxWidth = sizeAdd.Width;
				// len estimates how many characters fit. For example, a 100-pixel cell with a
				// 10-pixel "W" gives (100 + 20) / 10 = 12.
				len = (int)((rect.Width + 20f) / maxWidth);

				try
				{
					int cut = str.Length - 1;
					// Removes one character at a time from the end and stops at the first prefix
					// that still leaves about three sample widths of room for the ".." suffix.
					// Prefixes of len characters or fewer are never measured.
					while (cut > len)
					{
						sizeBase = graphics.MeasureString(str.Substring(0, cut), font);
						if (sizeBase.Width + maxWidth * 3f < rect.Width)
						{
							str = str.Substring(0, cut) + "..";
							direction = true;
							break;
						}
						cut--;
					}
					// If no measured prefix fit, falls back to the first len characters. Any
					// exception raised in this block is caught and leaves str as it was at that
					// point.
					if (!direction && len < str.Length)
						str = str.Substring(0, len) + "..";
				}
				catch { }
			}
			#endregion

			DrawStdCell(graphics, str, brushStdData, backBrush, font, rect, format);
		}
	}

}
