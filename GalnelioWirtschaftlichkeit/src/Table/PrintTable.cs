/*
 * Draws a table for printing by overriding the base Table's layout and drawing hooks, using fixed
 * sizes, fonts, brushes and string formats held in fields. Column and row sizes come from
 * rowCaptionWidth, columnWidth and rowHeight. The title is placed at rectTitle, shifted by the
 * given position, and the info text goes into a fixed 750 by 80 box. DrawCell chooses the text,
 * font, brushes and alignment for each cell type. It then passes them to DrawStdCell, which fills
 * a background before drawing text, or to DrawOutCell, which draws text only.
 */
using System;
using System.Drawing;

namespace Galnelio.Wirtschaftlichkeit.Table
{
    public class PrintTable : Table
    {
        internal Point tablePos;
        internal RectangleF rectTitle;
        internal int rowCaptionWidth;
        internal int columnCaptionHeight;
        internal int columnWidth;
        internal int rowHeight;
        /// <summary>
        /// Inset added to each cell's left and top, with width and height reduced by the same
        /// amount so the right and bottom edges stay put. For example, X=10 and W=100 with margin 2
        /// gives X=12 and W=98, still ending at 110.
        /// </summary>
        int cellMargin;
        internal Brush brushStdData;
        internal Brush brushHeading;
        internal Brush brushTitle;
        internal Brush backBrushHeading;
        internal Brush backBrushOdd;
        internal Brush backBrushEven;
        internal Brush backBrushSum;
        internal Brush backBrushEmpty;
        internal Font fontItalic;
        internal Font fontNormal;
        internal Font fontSum;
        internal Font fontInfo;
        internal Font fontTitle;
        internal StringFormat formatStd;
        internal StringFormat formatHeader;
        internal StringFormat formatCaption;
        internal StringFormat formatTitle;
        internal StringFormat formatInfo;

        protected override Point TablePos
        {
            get { return tablePos; }
        }

        protected override Size GetInfoSize(ITableData data)
        {
            // The size is fixed and does not depend on data; both info drawing methods use it as
            // their text box.
            return new Size(750, 80);
        }

        protected override void DrawInfo(Graphics graphics, Point pos, ITableData data)
        {
            Size size = GetInfoSize(data);
            RectangleF rect;
            // float.MinValue means no footer position is set, so pos.Y is used. Otherwise the box
            // keeps pos.X but moves down to startYFooter.
            if (startYFooter == float.MinValue)
                rect = new RectangleF(pos.X, pos.Y, size.Width, size.Height);
            else
                rect = new RectangleF(pos.X, startYFooter, size.Width, size.Height);
            graphics.DrawString(data.Info, fontNormal, brushStdData, rect, formatInfo);
        }

        protected override void DrawInfoWithEEGInfo(Graphics graphics, Point pos, ITableData data)
        {
            Size size = GetInfoSize(data);
            RectangleF rect;
            // Unlike DrawInfo, this always draws at pos and does not look at startYFooter.
            rect = new RectangleF(pos.X, pos.Y, size.Width, size.Height);
            graphics.DrawString(data.InfoWithEEGInfo, fontNormal, brushStdData, rect, formatInfo);
        }

        protected override void DrawTitle(Graphics graphics, string title, Point pos)
        {
            RectangleF rect = new RectangleF();
            // rectTitle is relative to pos. For example, rectTitle at (20,5) with pos (100,200)
            // draws at (120,205) with rectTitle's size.
            rect.X = rectTitle.X + pos.X;
            rect.Y = rectTitle.Y + pos.Y;
            rect.Width = rectTitle.Width;
            rect.Height = rectTitle.Height;
    		graphics.DrawString(title, fontTitle, brushTitle, rect, formatTitle);
        }

    	public override int GetColumnWidth(int column)
    	{
    	    // Column 0 holds the row captions; every other column has the same width.
    	    return column == 0 ? rowCaptionWidth : columnWidth;
    	}

    	public override int GetRowHeight(int row)
    	{
    	    // All rows share one height, so row is not used.
    	    return rowHeight;
    	}

        protected void DrawStdCell(Graphics graphics, string str, Brush brush, Brush backBrush, Font font, RectangleF rect, StringFormat format)
    	{
            RectangleF r = new RectangleF(rect.X + cellMargin, rect.Y + cellMargin, rect.Width - cellMargin, rect.Height - cellMargin);
            graphics.FillRectangle(backBrush, r);
            graphics.DrawString(str, font, brush, r, format);
        }

        protected void DrawOutCell(Graphics graphics, string str, Brush brush, Brush backBrush, Font font, RectangleF rect, StringFormat format)
        {
            // The text box shrinks by one more unit at the right and bottom than in DrawStdCell:
            // W=100 with margin 2 gives 97.
            graphics.DrawString(str, font, brush, new RectangleF(rect.X + cellMargin, rect.Y + cellMargin, rect.Width - cellMargin - 1, rect.Height - cellMargin - 1), format);
            return;
        }
    	
        protected override void DrawCell(Graphics graphics, int row, int column, CellData data, RectangleF rect)
        {
            string str;
            StringFormat format;
            Brush backBrush;

            switch (data.cellType)
            {
                case CellType.Heading:
                    str = CellDataToString(data);
                    // Caption cells use formatCaption, and the other heading cells use
                    // formatHeader.
                    format = data.caption ? formatCaption : formatHeader;
                    DrawStdCell(graphics, str, brushHeading, backBrushHeading, fontInfo, rect, format);
                    return;
                case CellType.Info:
                    str = CellDataToString(data);
                    // Info and Sum cells are drawn with no background fill.
                    DrawOutCell(graphics, str, brushStdData, backBrushSum, fontInfo, rect, formatCaption);
                    return;
                case CellType.Sum:
                    str = CellDataToString(data);
                    format = data.caption ? formatCaption : formatStd;
                    DrawOutCell(graphics, str, brushStdData, backBrushSum, fontSum, rect, format);
                    return;
                case CellType.Empty:
                    // Nothing is painted, so whatever was drawn underneath stays visible.
                    return;
                case CellType.Positive:
                case CellType.Negative:
                case CellType.PosNeg:
                default:
                    str = CellDataToString(data);
                    // Rows alternate background by parity: rows 0 and 2 use backBrushEven, rows 1
                    // and 3 use backBrushOdd.
                    backBrush = (row % 2 == 0) ? backBrushEven : backBrushOdd;
                    format = data.caption ? formatCaption : formatStd;
                    // Cells whose valueType is Value use the italic font, and all others use the
                    // normal font.
                    DrawStdCell(graphics, str, brushStdData, backBrush, (data.valueType == ValueType.Value) ? fontItalic : fontNormal, rect, format);
                    break;
            }
        }
    }
}
