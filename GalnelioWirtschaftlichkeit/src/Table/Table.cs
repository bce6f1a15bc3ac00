/*
 * Draws a table onto a System.Drawing Graphics surface in a fixed order: the title, the fixed
 * header rows, the scrolled rows, an info block below the rows, and optionally a rotated
 * translucent watermark. Subclasses supply the geometry (table offset, column widths, row heights,
 * info size) and do the actual drawing of title, cells and info. The base class walks the rows and
 * columns and moves a running position forward by each size. The Point overloads draw every
 * selected row and column, while the Rectangle overloads stop at the first row or cell that would
 * reach the right or bottom edge. GetSize adds up every row, every column and the info block.
 */
using System;
using System.Text;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Runtime.CompilerServices;

namespace Galnelio.Wirtschaftlichkeit.Table
{
    public abstract class Table
    {
        /// <summary>
        /// Offset from the paint origin to the first row. The title is drawn at the origin itself,
        /// so this offset leaves room for it.
        /// </summary>
        protected abstract Point TablePos { get; }
        protected abstract Size GetInfoSize(ITableData data);
        protected abstract void DrawInfo(Graphics graphics, Point pos, ITableData data);
        protected abstract void DrawInfoWithEEGInfo(Graphics graphics, Point pos, ITableData data);
        protected abstract void DrawTitle(Graphics graphics, string title, Point pos);
        protected abstract void DrawCell(Graphics graphics, int row, int column, CellData data, RectangleF rect);
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected virtual string CellDataToString(CellData data)
        {
            NumberFormatInfo nfi;
            switch (data.valueType)
            {
                case ValueType.Value:
                    nfi = (NumberFormatInfo)NumberFormatInfo.CurrentInfo.Clone();
                    nfi.NumberDecimalDigits = 0;
                    // A group size array of {0} turns digit grouping off, so under en-US a Value
                    // of 12345.6 becomes "12346", while a Currency of the same value becomes
                    // "12,346".
                    nfi.NumberGroupSizes = new int[] { 0 };
                    return data.val.ToString("N", nfi);
               case ValueType.Currency:
                    // A zero currency cell shows as blank rather than "0". A zero Value cell still
                    // shows "0".
                    if (data.val==0)
                        return "";
                    nfi = (NumberFormatInfo)NumberFormatInfo.CurrentInfo.Clone();
                    nfi.NumberDecimalDigits = 0;
                    return data.val.ToString("N", nfi);
                case ValueType.String:
                    return data.str;
                default:
                    return "";
            }
        }
        public abstract int GetColumnWidth(int column);
        public abstract int GetRowHeight(int row);
        [MethodImpl(MethodImplOptions.NoInlining)]
        private void PaintRow(Graphics graphics, int row, Point pos, ITableData data)
        {
            Rectangle rect = new Rectangle();
            rect.Y = pos.Y;
            rect.Height = GetRowHeight(row);
            rect.X = pos.X;
            CellData cell;
            for (int col = 0; col < Math.Min(data.Columns, data.FixColumns); col++)
            {
                cell = data.GetCellData(row, col);
                rect.Width = GetColumnWidth(col);
                this.DrawCell(graphics, row, col, cell, rect);
                rect.X += rect.Width;
            }
            for (int col = Math.Max(data.FixColumns, startColumn); col < data.Columns; col++)
            {
                cell = data.GetCellData(row, col);
                rect.Width = GetColumnWidth(col);
                this.DrawCell(graphics, row, col, cell, rect);
                rect.X += rect.Width;
            }
        }
       

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void PaintRow(Graphics graphics, int row, Rectangle posRect, ITableData data)
        {
            Rectangle rect=new Rectangle();
            CellData cell;
            rect.Y = posRect.Y;
            rect.Height = posRect.Height;
            rect.X = posRect.X;

            // The width of column 0 is loaded before the loop, and the next column's width is
            // loaded at the end of each pass, so the fit check always sees the width of the cell
            // about to be drawn.
            rect.Width = GetColumnWidth(0);
            for (int col = 0; col < Math.Min(data.Columns, data.FixColumns); col++)
            {
                if (rect.Right < posRect.Right)
                {
                    cell = data.GetCellData(row, col);
                    this.DrawCell(graphics, row, col, cell, rect);
                }
                else
                    break;

                rect.X = rect.Right;
                rect.Width = GetColumnWidth(col+1);
            }
            // If the fixed loop broke early, rect.X was not advanced past the edge, and the first
            // scrolled cell fails the same check and returns at once.
            for (int col = Math.Max(data.FixColumns, startColumn); col < data.Columns; col++)
            {

                rect.Width = GetColumnWidth(col);

                if (rect.Right < posRect.Right)
                {
                    cell = data.GetCellData(row, col);
                    this.DrawCell(graphics, row, col, cell, rect);
                }
                else
                    return;
                rect.X = rect.Right;
            }
        }
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void PaintTable(Graphics graphics, Point point, ITableData data)
        {
            Point tablePos = new Point();
            this.DrawTitle(graphics, data.Title, point);
            tablePos.X = point.X + this.TablePos.X;
            tablePos.Y = point.Y + this.TablePos.Y;
            for (int row = 0; row < Math.Min(data.FixRows,data.Rows); row++)
            {
                PaintRow(graphics, row, tablePos, data);
                tablePos.Y += this.GetRowHeight(row);
            }
            for (int row = Math.Max(data.FixRows,this.startRow); row < data.Rows; row++)
            {
                PaintRow(graphics, row, tablePos, data);
                tablePos.Y += this.GetRowHeight(row);
            }
            // tablePos now sits just below the last painted row, at the table's left edge, so the
            // info block starts directly under the grid.
            this.DrawInfo(graphics, tablePos, data);
            if (this.DemoVersion)
            {
                // The watermark is rotated about the Graphics origin, not about point, and its
                // layout box is GetSize at (0,0). Rotating back by -20 restores the earlier
                // transform for later drawing.
                graphics.RotateTransform(20);
                Color color = Color.FromArgb(100, Color.Red.R, Color.Red.G, Color.Red.B);
                graphics.DrawString(StringTable.GetString("DEMOVERSION"), new System.Drawing.Font("Arial", 150.0f), new SolidBrush(color), new System.Drawing.Rectangle(new Point(0,0), this.GetSize(data)));
                graphics.RotateTransform(-20);
            }
        }
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void PaintTable(Graphics graphics, Rectangle posRect, ITableData data)
        {
            Rectangle tableRec=new Rectangle();
            this.DrawTitle(graphics, data.Title, new Point(posRect.X, posRect.Y));
            tableRec.Location = new Point(posRect.X + this.TablePos.X, posRect.Y + this.TablePos.Y);
            // Subtracting the offset makes the table's right edge match posRect.Right, which is
            // the edge that the cell fit check in PaintRow compares against.
            tableRec.Width = posRect.Width - this.TablePos.X;
            for (int row = 0; row < Math.Min(data.FixRows, data.Rows); row++)
            {
                tableRec.Height = GetRowHeight(row);
                if (tableRec.Bottom < posRect.Bottom)
                {
                    PaintRow(graphics, row, tableRec, data);
                }
                else
                    break;
                tableRec.Y = tableRec.Bottom;
            }
            for (int row = Math.Max(data.FixRows, this.startRow); row < data.Rows; row++)
            {
                tableRec.Height = GetRowHeight(row);
                if (tableRec.Bottom < posRect.Bottom)
                {
                    PaintRow(graphics, row, tableRec, data);
                }
                else
                    break;
                tableRec.Y = tableRec.Bottom;
            }
            this.DrawInfo(graphics, tableRec.Location, data);
            if (this.DemoVersion)
            {
                graphics.RotateTransform(20);
                Color color = Color.FromArgb(100, Color.Red.R, Color.Red.G, Color.Red.B);
                graphics.DrawString(StringTable.GetString("DEMOVERSION"), new System.Drawing.Font("Arial", 150.0f), new SolidBrush(color), new System.Drawing.Rectangle(new Point(0, 0), this.GetSize(data)));
                graphics.RotateTransform(-20);
            }
        }
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void PaintTableWithEEGInfo(Graphics graphics, Point point, ITableData data)
        {
            Point tablePos = new Point();
            this.DrawTitle(graphics, data.Title, point);
            tablePos.X = point.X + this.TablePos.X;
            tablePos.Y = point.Y + this.TablePos.Y;
            for (int row = 0; row < Math.Min(data.FixRows,data.Rows); row++)
            {
                PaintRow(graphics, row, tablePos, data);
                tablePos.Y += this.GetRowHeight(row);
            }
            for (int row = Math.Max(data.FixRows,this.startRow); row < data.Rows; row++)
            {
                PaintRow(graphics, row, tablePos, data);
                tablePos.Y += this.GetRowHeight(row);
            }
            this.DrawInfoWithEEGInfo(graphics, tablePos, data);
            if (this.DemoVersion)
            {
                graphics.RotateTransform(20);
                Color color = Color.FromArgb(100, Color.Red.R, Color.Red.G, Color.Red.B);
                graphics.DrawString(StringTable.GetString("DEMOVERSION"), new System.Drawing.Font("Arial", 150.0f), new SolidBrush(color), new System.Drawing.Rectangle(new Point(0, 0), this.GetSize(data)));
                graphics.RotateTransform(-20);
            }
        }
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void PaintTableWithEEGInfo(Graphics graphics, Rectangle posRect, ITableData data)
        {
            Rectangle tableRec = new Rectangle();
            this.DrawTitle(graphics, data.Title, new Point(posRect.X, posRect.Y));
            tableRec.Location = new Point(posRect.X + this.TablePos.X, posRect.Y + this.TablePos.Y);
            tableRec.Width = posRect.Width - this.TablePos.X;
            for (int row = 0; row < Math.Min(data.FixRows, data.Rows); row++)
            {
                tableRec.Height = GetRowHeight(row);
                if (tableRec.Bottom < posRect.Bottom)
                {
                    PaintRow(graphics, row, tableRec, data);
                }
                else
                    break;
                tableRec.Y = tableRec.Bottom;
            }
            for (int row = Math.Max(data.FixRows, this.startRow); row < data.Rows; row++)
            {
                tableRec.Height = GetRowHeight(row);
                if (tableRec.Bottom < posRect.Bottom)
                {
                    PaintRow(graphics, row, tableRec, data);
                }
                else
                    break;
                tableRec.Y = tableRec.Bottom;
            }
            this.DrawInfoWithEEGInfo(graphics, tableRec.Location, data);
            if (this.DemoVersion)
            {
                graphics.RotateTransform(20);
                Color color = Color.FromArgb(100, Color.Red.R, Color.Red.G, Color.Red.B);
                graphics.DrawString(StringTable.GetString("DEMOVERSION"), new System.Drawing.Font("Arial", 150.0f), new SolidBrush(color), new System.Drawing.Rectangle(new Point(0, 0), this.GetSize(data)));
                graphics.RotateTransform(-20);
            }
        }
        [MethodImpl(MethodImplOptions.NoInlining)]
        public int GetTableWidth(ITableData data)
        {
            int x=0;
            for (int i = 0; i < data.Columns; i++)
                x += GetColumnWidth(i);
            return x;
        }
        [MethodImpl(MethodImplOptions.NoInlining)]
        public int GetTableHeight(ITableData data)
        {
            int y = 0;
            for (int i = 0; i < data.Rows; i++)
                y += GetRowHeight(i);
            return y;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public virtual Size GetSize(ITableData data)
        {
            int height;
            int width;
            height = GetTableHeight(data);
            width = GetTableWidth(data);
            Size infoSize = this.GetInfoSize(data);
            if (width < infoSize.Width)
                width = infoSize.Width;
            height += infoSize.Height;
            return new Size(width, height);

        }
        /// <summary>
        /// When true, every paint method overlays the watermark after drawing the info block.
        /// </summary>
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
        /// First scrolled row to paint. A value below FixRows has no effect, because painting
        /// resumes at max(FixRows, startRow).
        /// </summary>
        private int startRow;
        public int StartRow
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
      get
            {
                return startRow;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
      set
            {
                startRow = value;
            }
        }
        /// <summary>
        /// First scrolled column to paint. It is clamped to at least FixColumns in the same way as
        /// startRow.
        /// </summary>
        private int startColumn;
        public int StartColumn
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
      get
            {
                return startColumn;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
      set
            {
                startColumn = value;
            }
        }
        private bool istDemoVersion=false;
        public float startYFooter = float.MinValue;
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected Table()
        {
        }
    }
}
