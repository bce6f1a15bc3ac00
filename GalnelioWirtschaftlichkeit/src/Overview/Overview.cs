/*
 * Lays out the Head, Main and Foot sections of an IOverviewData source as columns of titled blocks
 * holding captioned values, info texts and nested blocks, and measures or draws them through a
 * shared Graphics. Items flow down from a section's top. Past that section's height limit they
 * move one column right, and past a set width limit layout stops with a (-1,-1) location.
 * Rectangles passed between the Do methods carry the next position in Location and the right and
 * bottom extents in Width and Height. On a stop, indices are stacked so a later Paint call with a
 * rectangle resumes there.
 */
namespace Galnelio.Wirtschaftlichkeit.Overview
{
    public class Overview
    {
        #region " Constructors "

        /// <summary>
        /// Only the resume stack is created here. The brushes, fonts, formats and spacing fields
        /// below get no values in this constructor, so they need to be assigned before GetSize or
        /// Paint measures anything.
        /// </summary>
        internal Overview()
        {
            this.state = new System.Collections.Stack();
        }

        #endregion

        #region " Properties "

        public IOverviewData Data
        {
            get
            {
                return this.data;
            }

            set
            {
                // Clearing first means a new source, or the same one assigned again, makes the
                // next Paint with a rectangle start at the Head section with no saved block or
                // item indices left over from an unfinished run.
                this.ClearState();
                this.data = value;
            }
        }

        /// <summary>
        /// Internal wrapper over _widthValue, the width of the value column to the right of the
        /// caption. It is used for wrapping values, for splitting value and unit, and in every
        /// column-width sum.
        /// </summary>
        internal float widthValue
        {
            get
            {
                return this._widthValue;
            }

            set
            {
                this._widthValue = value;
            }
        }

        #region Height

        /// <summary>
        /// Height limit of a Main section column, counted from the section's top; a row whose
        /// bottom would pass it starts a new column.
        /// </summary>
        public float Height
        {
            get
            {
                return this.maxHeight;
            }

            set
            {
                this.maxHeight = value;
            }
        }

        /// <summary>
        /// Same column height limit, for the Head section.
        /// </summary>
        public float HeightHead
        {
            get
            {
                return this.maxHeightHead;
            }

            set
            {
                this.maxHeightHead = value;
            }
        }

        /// <summary>
        /// Same column height limit, for the Foot section.
        /// </summary>
        public float HeightFoot
        {
            get
            {
                return this.maxHeightFoot;
            }

            set
            {
                this.maxHeightFoot = value;
            }
        }

        #endregion

        #endregion

        #region " Methods "

        #region Private

        /// <summary>
        /// Resets the resume point of Paint with a rectangle to the Head section and an empty index
        /// stack.
        /// </summary>
        private void ClearState()
        {
            this.stateSec = OverviewSection.Head;
            this.state.Clear();
        }

        /// <summary>
        /// Dispatches on the runtime item type. An unknown type gets a rectangle whose location and
        /// extents both equal curPos, so the caller's position does not advance and its extents do
        /// not grow. columns is only used by info items, which span that many columns of the
        /// enclosing block.
        /// </summary>
        private System.Drawing.RectangleF DoItem(OverviewItem item, System.Drawing.PointF curPos, System.Drawing.PointF overPos, int depth, int columns, float maxHeight, bool paint)
        {
            if (item is OverviewValue)
            {
                return this.DoValue((OverviewValue)item, curPos, overPos, depth, maxHeight, paint);
            }
            else if (item is OverviewBlock)
            {
                return this.DoBlock((OverviewBlock)item, curPos, overPos, depth, maxHeight, paint);
            }
            else if (item is OverviewInfo)
            {
                return this.DoInfo((OverviewInfo)item, curPos, overPos, depth, columns, maxHeight, paint);
            }
            else
            {
                return new System.Drawing.RectangleF(curPos, new System.Drawing.SizeF(curPos)); 
            }
        }

        /// <summary>
        /// Returns four sizes in fixed order: [0] the whole row, [1] caption, [2] value, [3] unit,
        /// which stays empty without a unit. Example with a unit, caption 14 high, value and unit
        /// 12 high, widthValue 80, marginItemItem 2: a value 40 wide plus a unit 20 wide is under
        /// 80, so the row is 14 high. A value 70 wide plus a unit 20 wide is not under 80, so the
        /// row is max(14, 12+12+2) = 26 high.
        /// </summary>
        private System.Drawing.SizeF[] MeasureValue(OverviewValue val, int depth)
        {
            System.Drawing.SizeF minSize;
            System.Drawing.SizeF valSize;
            System.Drawing.SizeF unitSize = new System.Drawing.SizeF();
            // The caption wraps in the caption column minus the indentation for its depth, e.g.
            // widthCaption 120, depth 2, widthDepth 10 gives 100.
            int maxCaptionWidth = (int)(this.widthCaption - (depth * this.widthDepth));
            System.Drawing.SizeF capSize = this.graphics.MeasureString(val.Caption, this.fontCaption, maxCaptionWidth, this.formatCaption);
            if (val.Unit != null)
            {
                // Value and unit are measured on one line without wrapping, so their widths can be
                // compared with the value column.
                valSize = this.graphics.MeasureString(val.Val, this.fontValue);
                unitSize = this.graphics.MeasureString(val.Unit, this.fontValue);
                if (valSize.Width + unitSize.Width < this.widthValue)
                {
                    minSize = new System.Drawing.SizeF(this.widthCaption + this.marginValUnit + this.widthValue, System.Math.Max(capSize.Height, System.Math.Max(valSize.Height, unitSize.Height)));
                }
                else
                {
                    minSize = new System.Drawing.SizeF(this.widthCaption + this.marginValUnit + this.widthValue, System.Math.Max(capSize.Height, valSize.Height + unitSize.Height + this.marginItemItem));
                }
            }
            else
            {
                // Without a unit the value wraps inside the value column, centred, matching how
                // DoValue draws it.
                valSize = this.graphics.MeasureString(val.Val, this.fontValue, (int)this.widthValue, this.formatCenter);
                minSize = new System.Drawing.SizeF(this.widthCaption + this.marginValUnit + this.widthValue, System.Math.Max(capSize.Height, valSize.Height));
            }

            return new System.Drawing.SizeF[] { minSize, capSize, valSize, unitSize };
        }

        /// <summary>
        /// Places one value row at curPos and draws it when paint is set. The returned Location is
        /// the start of the next row, marginItemItem below this one. Width is the right edge
        /// including the column gap, and Height is the bottom edge.
        /// </summary>
        private System.Drawing.RectangleF DoValue(OverviewValue val, System.Drawing.PointF curPos, System.Drawing.PointF overPos, int depth, float maxHeight, bool paint)
        {
            int valWidth;
            float valTop;
            float valHeight;
            System.Drawing.RectangleF valRect;
            System.Drawing.RectangleF unitRect;
            System.Drawing.RectangleF lineRect;
            System.Drawing.SizeF[] sizes = this.MeasureValue(val, depth);
            // overPos is the top-left of the section, so maxHeight counts from the section top,
            // not from the block. A row that would end below that moves to the top of the next
            // column.
            if (curPos.Y + sizes[0].Height > maxHeight + overPos.Y)
            {
                // A negative limit width means no limit. The factor 2 covers the step to the next
                // column plus that column's own width. At X 0, row width 200 and gap 10, the limit
                // must be at least 420. Otherwise the (-1,-1) location tells the callers to stop
                // and save their indices, and nothing of this row is drawn.
                if ((this.overviewMaxSize.Width >= 0f) && (curPos.X + (2 * (sizes[0].Width + this.marginColumnColumn)) > this.overviewMaxSize.Width))
                {
                    return new System.Drawing.RectangleF(-1, -1, curPos.X, curPos.Y);
                }

                curPos.X += sizes[0].Width + this.marginColumnColumn;
                curPos.Y = overPos.Y;
            }

            lineRect = new System.Drawing.RectangleF(curPos.X, curPos.Y + sizes[0].Height + this.marginItemItem, curPos.X + sizes[0].Width + this.marginColumnColumn, curPos.Y + sizes[0].Height + this.marginItemItem);
            if (paint)
            {
                // The caption is indented by depth times widthDepth inside a rectangle of its
                // measured, wrapped size.
                this.graphics.DrawString(val.Caption, this.fontCaption, this.brushCaption, new System.Drawing.RectangleF(curPos.X + (depth * this.widthDepth), curPos.Y, sizes[1].Width, sizes[1].Height), this.formatCaption);
                if (val.Unit == null)
                {
                    // Bottom-aligns the value with the caption when the caption is taller: a
                    // caption 20 high and a value 14 high put the value top at curPos.Y + 6.
                    if (sizes[2].Height > sizes[1].Height)
                    {
                        valTop = curPos.Y;
                    }
                    else
                    {
                        valTop = curPos.Y + sizes[1].Height - sizes[2].Height;
                    }

                    valRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal, valTop, this.widthValue, sizes[2].Height);
                    this.graphics.DrawString(val.Val, this.fontValue, this.brushValue, valRect, this.formatCenter);
                }
                else
                {
                    // Space left for the value once the fixed unit slot and its gap are taken from
                    // the value column, e.g. 80 - 20 - 4 = 56. The branches below compare with
                    // strict < and >. A value exactly valWidth wide, or a unit exactly widthUnit
                    // wide, therefore ends in the stacked layout of the last branch.
                    valWidth = (int)(this.widthValue - this.widthUnit - this.marginValUnit);
                    // When both fit their slots, the value sits right-aligned in valWidth and the
                    // unit left-aligned in the fixed slot at the right end of the value area, both
                    // bottom-aligned to the caption.
                    if ((sizes[2].Width < valWidth) && (sizes[3].Width < this.widthUnit))
                    {
                        valHeight = System.Math.Max(sizes[2].Height, sizes[3].Height);
                        if (valHeight > sizes[1].Height)
                        {
                            valTop = curPos.Y;
                        }
                        else
                        {
                            valTop = curPos.Y + sizes[1].Height - valHeight;
                        }

                        valRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal, valTop, valWidth, sizes[2].Height);
                        unitRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal + this.widthValue - this.widthUnit, valTop, this.widthUnit, sizes[3].Height);
                    }
                    else if ((sizes[2].Width < valWidth) && (sizes[3].Width > this.widthUnit) && (sizes[2].Width + sizes[3].Width < this.widthValue))
                    {
                        // Innerhalb des erlaubten Bereichs. Der Unit wird hinter dem Wert gesetzt.
                        valHeight = System.Math.Max(sizes[2].Height, sizes[3].Height);
                        if (valHeight > sizes[1].Height)
                        {
                            valTop = curPos.Y;
                        }
                        else
                        {
                            valTop = curPos.Y + sizes[1].Height - valHeight;
                        }

                        // The unit takes its measured width at the right end of the value area.
                        // The value gets what is left before the gap, so the unit still ends at
                        // the same right edge as in the first branch.
                        valWidth = (int)(this.widthValue - this.marginValUnit - sizes[3].Width);
                        valRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal, valTop, valWidth, sizes[2].Height);
                        unitRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal + valWidth + this.marginValUnit, valTop, sizes[3].Width, sizes[3].Height);
                    }
                    else if ((sizes[2].Width > valWidth) && (sizes[3].Width < this.widthUnit) && (sizes[2].Width + sizes[3].Width < this.widthValue))
                    {
                        valHeight = System.Math.Max(sizes[2].Height, sizes[3].Height);
                        if (valHeight > sizes[1].Height)
                        {
                            valTop = curPos.Y;
                        }
                        else
                        {
                            valTop = curPos.Y + sizes[1].Height - valHeight;
                        }

                        // The value is wider than its slot but the pair still fits. The value
                        // keeps its own width, and the unit starts right after it with no
                        // marginValUnit gap, taking the remaining width.
                        valRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal, valTop, sizes[2].Width, sizes[2].Height);
                        valWidth = (int)(this.widthValue - this.marginValUnit - sizes[2].Width);
                        unitRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal + sizes[2].Width, valTop, valWidth, sizes[3].Height);
                    }
                    else
                    {
                        // Otherwise value and unit are stacked: the value at the row top across
                        // the whole value column, and the unit marginItemItem below it. Neither is
                        // bottom-aligned to the caption here.
                        valRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal, curPos.Y, this.widthValue, sizes[2].Height);
                        unitRect = new System.Drawing.RectangleF(curPos.X + this.widthCaption + this.marginCapVal, curPos.Y + sizes[2].Height + this.marginItemItem, this.widthValue, sizes[3].Height);
                    }

                    // In all four layouts the value is drawn right-aligned and the unit
                    // left-aligned within their rectangles.
                    this.graphics.DrawString(val.Val, this.fontValue, this.brushValue, valRect, this.formatRight);
                    this.graphics.DrawString(val.Unit, this.fontValue, this.brushValue, unitRect, this.formatLeft);
                }
            }

            return lineRect;
        }

        /// <summary>
        /// Measures an info text wrapped to the width of columns value columns, including the gaps
        /// between them, minus the depth indentation. Example: columns 2, widthCaption 100,
        /// widthValue 80, marginCapVal 10, marginColumnColumn 20, depth 1, widthDepth 8 gives 2*190
        /// + 20 - 8 = 392.
        /// </summary>
        private System.Drawing.SizeF MeasureInfo(OverviewInfo info, int depth, int columns)
        {
            System.Drawing.Font font = info.Small ? this.fontSmall : this.fontCaption;
            int width = (int)((columns * (this.widthCaption + this.widthValue + this.marginCapVal)) - (depth * this.widthDepth) + (columns - 1) * this.marginColumnColumn);
            return this.graphics.MeasureString(info.Info, font, width, this.formatInfo);
        }

        /// <summary>
        /// Places an info text the way DoValue places a row, but one column step is the whole span
        /// of columns columns including their gaps. The returned extents reach the end of that
        /// span.
        /// </summary>
        private System.Drawing.RectangleF DoInfo(OverviewInfo info, System.Drawing.PointF curPos, System.Drawing.PointF overPos, int depth, int columns, float maxHeight, bool paint)
        {
            float width;
            System.Drawing.Font font;
            System.Drawing.RectangleF retArea;
            System.Drawing.RectangleF itemSize;
            if (info.Small)
            {
                font = this.fontSmall;
            }
            else
            {
                font = this.fontCaption;
            }

            System.Drawing.SizeF size = this.MeasureInfo(info, depth, columns);
            // Column step for this span, e.g. columns 2 with 100+10+80+20 gives 420. It differs
            // from MeasureInfo's text width, which leaves out the trailing gap and the
            // indentation.
            width = columns * (this.widthCaption + this.marginCapVal + this.widthValue + this.marginColumnColumn);
            if (curPos.Y + size.Height > maxHeight + overPos.Y)
            {
                // Stops with (-1,-1), before anything is drawn, when a width limit is set and the
                // next span would end past it.
                if ((this.overviewMaxSize.Width >= 0f) && (curPos.X + (2 * width) > this.overviewMaxSize.Width))
                {
                    return new System.Drawing.RectangleF(-1, -1, curPos.X, curPos.Y);
                }

                // Moved to the next span: the text starts at the section top there, and the
                // returned Location is the spot below it.
                retArea = new System.Drawing.RectangleF(curPos.X + width, overPos.Y + size.Height + this.marginItemItem, curPos.X + (2 * width), overPos.Y + size.Height + this.marginItemItem);
                itemSize = new System.Drawing.RectangleF(curPos.X + width + (depth * this.widthDepth), overPos.Y, size.Width, size.Height);
            }
            else
            {
                retArea = new System.Drawing.RectangleF(curPos.X, curPos.Y + size.Height + this.marginItemItem, curPos.X + width, curPos.Y + size.Height + this.marginItemItem);
                itemSize = new System.Drawing.RectangleF(curPos.X + (depth * this.widthDepth), curPos.Y, size.Width, size.Height);
            }

            if (paint)
            {
                this.graphics.DrawString(info.Info, font, this.brushCaption, itemSize, this.formatInfo);
            }

            return retArea;
        }

        /// <summary>
        /// Finds where a block starts, or returns (-1,-1) when its column would cross the width
        /// limit. A null block stays at curPos. A block marked NewColumn jumps one column step
        /// right to the section top, unless it already sits at that top. Otherwise, if a first item
        /// exists, the title height plus that item's height at the next depth plus marginItemItem
        /// is checked against the column bottom. A title thus moves to the next column together
        /// with its first item instead of ending a column alone.
        /// </summary>
        private System.Drawing.PointF GetPosBlock(OverviewBlock block, System.Drawing.PointF curPos, System.Drawing.PointF overPos, int depth, float maxHeight)
        {
            float titleHeight = 0f;
            System.Drawing.PointF newPos = new System.Drawing.PointF(curPos.X, curPos.Y);
            if (block == null)
            {
                return curPos;
            }

            OverviewItem item = block.GetItem(0);
            if ((block.NewColumn == true) && (curPos.Y != overPos.Y))
            {
                newPos.X = curPos.X + widthCaption + marginCapVal + widthValue + marginColumnColumn;
                newPos.Y = overPos.Y;
            }
            else if (item != null)
            {
                int maxWidth;
                System.Drawing.SizeF size;
                if ((block.Title != null) && (block.Title != ""))
                {
                    maxWidth = (int)(widthCaption + marginCapVal + widthValue - (depth * widthDepth));
                    System.Drawing.SizeF titleSize = graphics.MeasureString(block.Title, fontTitle, maxWidth, formatTitle);
                    titleHeight = titleSize.Height;
                }

                if (item is OverviewBlock)
                {
                    // A nested first block counts only with its own title height, measured one
                    // indentation level deeper.
                    maxWidth = (int)(widthCaption + marginCapVal + widthValue - ((depth + 1) * widthDepth));
                    size = graphics.MeasureString(((OverviewBlock)item).Title, fontTitle, maxWidth, formatTitle);
                }
                else if (item is OverviewInfo)
                {
                    size = this.MeasureInfo((OverviewInfo)item, depth + 1, block.Columns);
                }
                else if (item is OverviewValue)
                {
                    size = this.MeasureValue((OverviewValue)item, depth + 1)[0];
                }
                else
                {
                    // Unknown item types count as zero height, so only the title decides.
                    size = new System.Drawing.SizeF(0f, 0f);
                }

                if (curPos.Y + size.Height + titleHeight + this.marginItemItem > maxHeight + overPos.Y)
                {
                    newPos.X = curPos.X + widthCaption + marginCapVal + widthValue + marginColumnColumn;
                    newPos.Y = overPos.Y;
                }
            }

            // The width check runs whether or not the block moved, and allows 5 units of overshoot
            // past the limit width.
            if ((overviewMaxSize.Width >= 0f) && (newPos.X + widthCaption + marginCapVal + widthValue + marginColumnColumn > overviewMaxSize.Width + 5))
            {
                return new System.Drawing.PointF(-1, -1);
            }

            return newPos;
        }

        /// <summary>
        /// Lays out a block and its items, or continues one that stopped. Title measurement and
        /// drawing run before the saved index is taken, so a resumed block draws its title again at
        /// its new position. Items get depth + 1 and the block's Columns. When an item returns
        /// (-1,-1), its index is pushed and the rectangle is passed up. On the next run DoSection
        /// pops its block index first, then this method pops the item index, reversing the pushes.
        /// </summary>
        private System.Drawing.RectangleF DoBlock(OverviewBlock block, System.Drawing.PointF curPos, System.Drawing.PointF overPos, int depth, float maxHeight, bool paint)
        {
            System.Drawing.PointF newPos = this.GetPosBlock(block, curPos, overPos, depth, maxHeight);
            // currentSize holds right and bottom extents, starting at curPos, not a size.
            System.Drawing.SizeF currentSize = new System.Drawing.SizeF(curPos);
            // subArea follows the same convention: Location is where the next item goes, Width and
            // Height are the extents.
            System.Drawing.RectangleF subArea = new System.Drawing.RectangleF(newPos.X, newPos.Y, newPos.X, newPos.Y);
            // GetPosBlock found no room. The rectangle keeps curPos as extents, so the callers'
            // maxima are not pushed outward.
            if ((newPos.X < 0f) && (newPos.Y < 0f))
            {
                return new System.Drawing.RectangleF(-1, -1, curPos.X, curPos.Y);
            }

            // paint title
            if ((block.Title != null) && (block.Title != ""))
            {
                int maxWidth = (int)(widthCaption + marginCapVal + widthValue - (depth * widthDepth));
                System.Drawing.SizeF titleSize = graphics.MeasureString(block.Title, fontTitle, maxWidth, formatTitle);
                if (paint)
                {
                    System.Drawing.RectangleF titleRect = new System.Drawing.RectangleF(subArea.X + (depth * this.widthDepth), subArea.Y, maxWidth, titleSize.Height);
                    graphics.DrawString(block.Title, fontTitle, this.brushTitle, titleRect, formatTitle);
                }

                // Items start marginItemItem below the title, and the title's right edge and
                // bottom become the first extents.
                subArea.Y += titleSize.Height + this.marginItemItem;
                currentSize.Width = subArea.X + titleSize.Width;
                currentSize.Height = subArea.Y;
            }

            int i;
            if (state.Count > 0)
            {
                i = (int)state.Pop();
            }
            else
            {
                i = 0;
            }

            while (i < block.ItemCount)
            {
                subArea = this.DoItem(block.GetItem(i), subArea.Location, overPos, depth + 1, block.Columns, maxHeight, paint);
                if (subArea.Width > currentSize.Width)
                {
                    currentSize.Width = subArea.Width;
                }

                if (subArea.Height > currentSize.Height)
                {
                    currentSize.Height = subArea.Height;
                }

                // Pushing the failing item's own index makes the resumed run start with that item.
                // Returning at once lets the outer loops push their indices on top.
                if ((subArea.X < 0f) && (subArea.Y < 0f))
                {
                    this.state.Push(i);
                    return subArea;
                }

                i++;
            }

            // The block gap is added both to the bottom extent and to the next start position.
            currentSize.Height += this.marginBlockBlock;
            subArea.Y += this.marginBlockBlock;
            return new System.Drawing.RectangleF(subArea.Location, currentSize);
        }

        /// <summary>
        /// Lays out one section's blocks at depth 0, passing the section's start as overPos so
        /// every new column begins at the section top. It resumes at a popped block index if one is
        /// saved. On a stop it pushes the block index after the inner pushes, so that index is
        /// popped first next time, and the returned location is (-1,-1). Otherwise the location
        /// lies below the last block, and the size holds the largest right and bottom extents.
        /// </summary>
        private System.Drawing.RectangleF DoSection(OverviewSection section, System.Drawing.PointF curPos, float maxHeight, bool paint)
        {
            System.Drawing.SizeF size = new System.Drawing.SizeF(curPos);
            System.Drawing.RectangleF blockArea = new System.Drawing.RectangleF(curPos.X, curPos.Y, curPos.X, curPos.Y);

            int blockIndex;
            if (this.state.Count > 0)
            {
                blockIndex = (int)this.state.Pop();
            }
            else
            {
                blockIndex = 0;
            }

            while (blockIndex < this.data.BlockCount(section))
            {
                blockArea = this.DoBlock(this.data.GetBlock(section, blockIndex), blockArea.Location, curPos, 0, maxHeight, paint);
                if (blockArea.Width > size.Width)
                {
                    size.Width = blockArea.Width;
                }

                if (blockArea.Height > size.Height)
                {
                    size.Height = blockArea.Height;
                }

                if ((blockArea.X < 0f) && (blockArea.Y < 0f))
                {
                    this.state.Push(blockIndex);
                    break;
                }

                blockIndex++;
            }

            return new System.Drawing.RectangleF(blockArea.Location, size);
        }

        #endregion

        /// <summary>
        /// Measures the whole overview without drawing; a negative limit width turns off every
        /// column-fit check. Each section starts at the previous section's bottom extent, e.g. a
        /// Head reaching down to 120 puts Main's top at 120. The result is the largest right and
        /// bottom extent, truncated to whole units, or 0 by 0 when graphics or data is null.
        /// </summary>
        public System.Drawing.Size GetSize(System.Drawing.Graphics graphics)
        {
            System.Drawing.PointF curPos = new System.Drawing.PointF(0, 0);
            System.Drawing.Size size = new System.Drawing.Size(0, 0);
            if ((graphics != null) && (this.data != null))
            {
                this.graphics = graphics;
                this.overviewMaxSize = new System.Drawing.SizeF(-1, -1);

                System.Drawing.RectangleF rect = this.DoSection(OverviewSection.Head, curPos, this.maxHeightHead, false);
                curPos.Y = rect.Height;
                if ((int)rect.Width > size.Width)
                {
                    size.Width = (int)rect.Width;
                }

                if ((int)rect.Height > size.Height)
                {
                    size.Height = (int)rect.Height;
                }

                rect = this.DoSection(OverviewSection.Main, curPos, maxHeight, false);
                curPos.Y = rect.Height;
                if ((int)rect.Width > size.Width)
                {
                    size.Width = (int)rect.Width;
                }

                if ((int)rect.Height > size.Height)
                {
                    size.Height = (int)rect.Height;
                }

                rect = this.DoSection(OverviewSection.Foot, curPos, maxHeightFoot, false);
                curPos.Y = rect.Height;
                if ((int)rect.Width > size.Width)
                {
                    size.Width = (int)rect.Width;
                }

                if ((int)rect.Height > size.Height)
                {
                    size.Height = (int)rect.Height;
                }
            }

            return size;
        }

        /// <summary>
        /// Draws all three sections in one call, each starting at the previous section's bottom
        /// extent; nothing is drawn when data is null.
        /// </summary>
        public void Paint(System.Drawing.Graphics graphics, System.Drawing.Point pos)
        {
            System.Drawing.PointF curPos = new System.Drawing.PointF(pos.X, pos.Y);
            if (graphics == null)
            {
                return;
            }

            this.graphics = graphics;
            this.overviewMaxSize = new System.Drawing.SizeF(-1, -1);
            // The measured full size, shifted by the start position, becomes the width limit, so a
            // single Paint call fits everything and never has to stop early.
            this.overviewMaxSize = this.GetSize(graphics);
            // Only Width is read by the layout checks, so Height is left as measured.
            this.overviewMaxSize.Width += pos.X;
            if (this.data != null)
            {
                curPos.Y = this.DoSection(OverviewSection.Head, curPos, this.maxHeightHead, true).Height;
                curPos.Y = this.DoSection(OverviewSection.Main, curPos, this.maxHeight, true).Height;
                this.DoSection(OverviewSection.Foot, curPos, this.maxHeightFoot, true);
            }
        }

        /// <summary>
        /// Draws as much as fits into rect, one page per call. Returns true when the Foot section
        /// finished or there is no data, and false when layout stopped at the right edge or
        /// graphics is null. After false, calling again with the next rectangle continues at the
        /// saved section and indices. Only rect.Right acts as a limit; column height still comes
        /// from the Height properties, counted from each section's start.
        /// </summary>
        public bool Paint(System.Drawing.Graphics graphics, System.Drawing.Rectangle rect)
        {
            System.Drawing.RectangleF rectF;
            System.Drawing.PointF curPos;
            curPos = new System.Drawing.PointF(rect.X, rect.Y);
            if (graphics == null)
            {
                return false;
            }

            this.graphics = graphics;
            this.overviewMaxSize = new System.Drawing.SizeF(rect.Right, rect.Bottom);
            if (this.data == null)
            {
                return true;
            }

            // stateSec skips sections that finished in an earlier call. A section that stopped
            // keeps its value, so the next call repeats it from its saved indices.
            if (this.stateSec == OverviewSection.Head)
            {
                rectF = this.DoSection(OverviewSection.Head, curPos, this.maxHeightHead, true);
                if ((rectF.X < 0f) && (rectF.Y < 0f))
                {
                    return false;
                }

                // The next section starts at the bottom extent of this one.
                curPos.Y = rectF.Height;
                this.stateSec = OverviewSection.Main;
            }

            if (this.stateSec == OverviewSection.Main)
            {
                rectF = this.DoSection(OverviewSection.Main, curPos, this.maxHeight, true);
                if ((rectF.X < 0f) && (rectF.Y < 0f))
                {
                    return false;
                }

                curPos.Y = rectF.Height;
                this.stateSec = OverviewSection.Foot;
            }

            if (this.stateSec == OverviewSection.Foot)
            {
                rectF = this.DoSection(OverviewSection.Foot, curPos, this.maxHeightFoot, true);
                if ((rectF.X < 0f) && (rectF.Y < 0f))
                {
                    return false;
                }

                // Back to Head once the Foot completes, so the next call starts a new run.
                this.stateSec = OverviewSection.Head;
            }

            return true;
        }

        #endregion

        #region Felder

        /// <summary>
        /// Brushes for block titles, for captions and info texts, and for values together with
        /// their units.
        /// </summary>
        internal System.Drawing.Brush brushTitle;
        internal System.Drawing.Brush brushCaption;
        internal System.Drawing.Brush brushValue;
        internal System.Drawing.Pen penLine;

        /// <summary>
        /// fontSmall serves info items marked Small, and fontCaption serves the other info items
        /// and all captions. fontValue serves both values and units.
        /// </summary>
        internal System.Drawing.Font fontTitle;
        internal System.Drawing.Font fontCaption;
        internal System.Drawing.Font fontValue;
        internal System.Drawing.Font fontSmall;

        /// <summary>
        /// formatCaption wraps captions and formatCenter values without a unit. formatRight and
        /// formatLeft place values and units, formatInfo info texts, and formatTitle block titles.
        /// </summary>
        internal System.Drawing.StringFormat formatCaption;
        internal System.Drawing.StringFormat formatRight;
        internal System.Drawing.StringFormat formatCenter;
        internal System.Drawing.StringFormat formatLeft;
        internal System.Drawing.StringFormat formatInfo;
        internal System.Drawing.StringFormat formatTitle;

        /// <summary>
        /// Spacing in Graphics units: caption to value, value to unit, below each row or title,
        /// after each block, and between columns.
        /// </summary>
        internal float marginCapVal;
        internal float marginValUnit;
        internal float marginItemItem;
        internal float marginBlockBlock;
        internal float marginColumnColumn;
        /// <summary>
        /// widthDepth is the indentation per nesting level; widthUnit is the fixed unit slot at the
        /// right of the value column.
        /// </summary>
        internal float widthCaption;
        internal float _widthValue;
        internal float widthUnit;
        internal float widthDepth;
        internal float maxHeight;
        internal float maxHeightHead;
        internal float maxHeightFoot;
        /// <summary>
        /// Section in which Paint with a rectangle continues; set back to Head by ClearState and
        /// after a finished run.
        /// </summary>
        private OverviewSection stateSec;
        /// <summary>
        /// Boxed int indices: the stopped block's index on top, then the item indices of the nested
        /// blocks from outer to inner.
        /// </summary>
        private System.Collections.Stack state;
        private IOverviewData data;
        /// <summary>
        /// Width is the right edge layout may not cross, and a negative Width turns the checks off.
        /// Height is not read.
        /// </summary>
        private System.Drawing.SizeF overviewMaxSize;
        /// <summary>
        /// Surface of the current GetSize or Paint call, used by every measuring and drawing step.
        /// </summary>
        private System.Drawing.Graphics graphics;

        #endregion
    }
}
