/*
 * Builds ready-made Overview objects for four rendering setups, each a fresh instance filled with
 * fonts, a line pen, three brushes, six StringFormat objects and a set of width, margin and height
 * values. The static constructor first resolves two shared StringFormatFlags values, noWrap and
 * wrap, by name. Every factory method then passes one of them through CreateStrFormat: the title,
 * caption, info and center formats get wrap, while the left and right formats get noWrap with
 * ellipsis trimming. CreateSummary and CreateStdOverview take the GuiSettings standard fonts, the
 * two print methods take the GuiSettings print fonts, and only the summary and standard variants
 * assign the height limits.
 */
using System;
using System.Drawing;
using System.Runtime.CompilerServices;
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Overview
{
    /// <summary>
    /// Holds only static members; being abstract with a protected constructor, it cannot be
    /// instantiated directly.
    /// </summary>
    public abstract class OverviewFactory
    {
        /// <summary>
        /// Flags used by formatLeft and formatRight in every variant; assigned once in the static
        /// constructor and only read afterwards.
        /// </summary>
        private static StringFormatFlags noWrap;
        /// <summary>
        /// Flags used by the title, caption, info and center formats in every variant.
        /// </summary>
        private static StringFormatFlags wrap;

        /// <summary>
        /// Runs once before the first factory call. Enum.Parse maps a member name, or a
        /// comma-separated list of names, to StringFormatFlags and throws if a name is not a
        /// member. Because that happens in a type initializer, the failure surfaces as a
        /// TypeInitializationException on this and every later use of the class.
        /// </summary>
        static OverviewFactory()
        {
            // The flag name comes from a string lookup keyed by a number rather than from an enum
            // literal, so the compiler cannot check it and a bad name only shows up at run time.
            OverviewFactory.noWrap = (StringFormatFlags)Enum.Parse(typeof(StringFormatFlags), r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(25646));
            // Same resolution pattern as above, for the wrap flags.
            OverviewFactory.wrap = (StringFormatFlags)Enum.Parse(typeof(StringFormatFlags), r3a7Jn5eyWbdTV7cy4.EF1Gv3qoSdtl92ZOCB.U8IPZoo1I(25688));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private static StringFormat CreateStrFormat(StringAlignment align, StringAlignment lineAlign,
            StringTrimming trim, StringFormatFlags flags)
        {
            // Each call returns a new StringFormat, so no format is shared between Overview
            // instances or between fields of one instance; every one is IDisposable.
            StringFormat stringFormat = new StringFormat();
            stringFormat.FormatFlags = flags;
            stringFormat.LineAlignment = lineAlign;
            // Alignment positions text horizontally (Near, Center, Far) and LineAlignment
            // vertically; every caller passes Center for the vertical one.
            stringFormat.Alignment = align;
            // EllipsisCharacter is passed only together with the noWrap flags; all other formats
            // use StringTrimming.None.
            stringFormat.Trimming = trim;

            return stringFormat;
        }

        #region summary
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Overview CreateSummary()
        {
            // Smallest layout: the title uses FontStd, captions and small text use FontSmall, and
            // the bold value font is derived from FontSmall.
            Overview overview = new Overview();
            overview.fontTitle = GuiSettings.FontStd;
            overview.fontCaption = GuiSettings.FontSmall;
            overview.fontSmall = GuiSettings.FontSmall;
            // new Font(prototype, style) keeps the prototype's family and size and changes only
            // the style, so this is a bold FontSmall, created as a new object on each call.
            overview.fontValue = new Font(GuiSettings.FontSmall, FontStyle.Bold);
            // Pen width is 3 here and in the standard variant, and 2 in both print variants.
            overview.penLine = new Pen(GuiSettings.ColorStd, 3f);
            overview.brushCaption = new SolidBrush(GuiSettings.ColorStd);
            overview.brushValue = new SolidBrush(GuiSettings.ColorStd);
            overview.brushTitle = new SolidBrush(GuiSettings.ColorTitle);
            overview.formatTitle =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCaption =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatInfo =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCenter =
                OverviewFactory.CreateStrFormat(StringAlignment.Center, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatLeft =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            overview.formatRight =
                OverviewFactory.CreateStrFormat(StringAlignment.Far, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            // Every width and margin is smaller than in CreateStdOverview: caption, value and unit
            // widths add to 405 here (180+170+55) against 475 there (200+200+75), and the column
            // gap is 15 instead of 50.
            overview.widthCaption = 180f;
            overview.widthUnit = 55f;
            overview.widthValue = 170f;
            overview.widthDepth = 10f;
            overview.marginColumnColumn = 15f;
            overview.marginItemItem = 1f;
            overview.marginCapVal = 1f;
            overview.marginValUnit = 1f;
            overview.marginBlockBlock = 5f;
            // Height limits are fixed rather than passed in: 300 in total, and 0 for head and
            // foot.
            overview.maxHeight = 300f;
            overview.maxHeightHead = 0f;
            overview.maxHeightFoot = 0f;

            return overview;
        }
        #endregion summary

        #region std
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Overview CreateStdOverview(int height, int heightHead, int heightFoot)
        {
            // Same structure as CreateSummary, but the title uses the subtitle font, captions use
            // the standard font, and the height limits come from the caller.
            Overview overview = new Overview();
            overview.fontTitle = GuiSettings.FontSubTitle;
            overview.fontCaption = GuiSettings.FontStd;
            overview.fontSmall = GuiSettings.FontSmall;
            overview.fontValue = new Font(GuiSettings.FontStd, FontStyle.Bold);
            overview.penLine = new Pen(GuiSettings.ColorStd, 3f);
            overview.brushCaption = new SolidBrush(GuiSettings.ColorStd);
            overview.brushValue = new SolidBrush(GuiSettings.ColorStd);
            overview.brushTitle = new SolidBrush(GuiSettings.ColorTitle);
            overview.formatTitle =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCaption =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatInfo =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCenter =
                OverviewFactory.CreateStrFormat(StringAlignment.Center, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatLeft =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            overview.formatRight =
                OverviewFactory.CreateStrFormat(StringAlignment.Far, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            overview.widthCaption = 200f;
            overview.widthUnit = 75f;
            overview.widthValue = 200f;

            overview.widthDepth = 10f;
            overview.marginColumnColumn = 50f;
            overview.marginItemItem = 2f;
            overview.marginCapVal = 5f;
            overview.marginValUnit = 2f;
            overview.marginBlockBlock = 10f;
            // The int arguments widen implicitly to float without any check, so zero or negative
            // values are stored as given; for example, height 600 becomes 600f.
            overview.maxHeight = height;
            overview.maxHeightHead = heightHead;
            overview.maxHeightFoot = heightFoot;
            return overview;
        }
        #endregion std


        #region coloredprint
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Overview CreateColoredPrintOverview()
        {
            // Uses the GuiSettings print fonts but keeps the standard colors ColorStd and
            // ColorTitle. Apart from widthValue (180 here versus 150), that is the only difference
            // from CreatePrintOverview.
            Overview overview = new Overview();
            overview.fontTitle = GuiSettings.FontPrintSubTitle;
            overview.fontCaption = GuiSettings.FontPrintStd;
            overview.fontSmall = GuiSettings.FontPrintSmall;
            overview.fontValue = new Font(GuiSettings.FontPrintStd, FontStyle.Bold);
            overview.penLine = new Pen(GuiSettings.ColorStd, 2f);
            overview.brushCaption = new SolidBrush(GuiSettings.ColorStd);
            overview.brushValue = new SolidBrush(GuiSettings.ColorStd);
            overview.brushTitle = new SolidBrush(GuiSettings.ColorTitle);
            overview.formatTitle =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCaption =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatInfo =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCenter =
                OverviewFactory.CreateStrFormat(StringAlignment.Center, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatLeft =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            overview.formatRight =
                OverviewFactory.CreateStrFormat(StringAlignment.Far, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            overview.widthCaption = 170f;
            overview.widthUnit = 55f;
            overview.widthValue = 180f;

            overview.widthDepth = 10f;
            overview.marginColumnColumn = 40f;
            overview.marginItemItem = 2f;
            overview.marginCapVal = 5f;
            overview.marginValUnit = 2f;
            overview.marginBlockBlock = 10f;
            // maxHeight, maxHeightHead and maxHeightFoot are not assigned here, so they keep
            // whatever values a new Overview starts with.
            return overview;
        }
        #endregion coloredprint

        #region print
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Overview CreatePrintOverview()
        {
            // The pen and all three brushes use the GuiSettings print colors instead of the
            // standard ones.
            Overview overview = new Overview();
            overview.fontTitle = GuiSettings.FontPrintSubTitle;
            overview.fontCaption = GuiSettings.FontPrintStd;
            overview.fontSmall = GuiSettings.FontPrintSmall;
            overview.fontValue = new Font(GuiSettings.FontPrintStd, FontStyle.Bold);
            overview.penLine = new Pen(GuiSettings.ColorPrintStd, 2f);
            overview.brushCaption = new SolidBrush(GuiSettings.ColorPrintStd);
            overview.brushValue = new SolidBrush(GuiSettings.ColorPrintStd);
            overview.brushTitle = new SolidBrush(GuiSettings.ColorPrintTitle);
            overview.formatTitle =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCaption =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatInfo =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatCenter =
                OverviewFactory.CreateStrFormat(StringAlignment.Center, StringAlignment.Center,
                    StringTrimming.None, OverviewFactory.wrap);
            overview.formatLeft =
                OverviewFactory.CreateStrFormat(StringAlignment.Near, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            overview.formatRight =
                OverviewFactory.CreateStrFormat(StringAlignment.Far, StringAlignment.Center,
                    StringTrimming.EllipsisCharacter, OverviewFactory.noWrap);
            overview.widthCaption = 170f;
            overview.widthUnit = 55f;
            overview.widthValue = 150f;

            overview.widthDepth = 10f;
            overview.marginColumnColumn = 40f;
            overview.marginItemItem = 2f;
            overview.marginCapVal = 5f;
            overview.marginValUnit = 2f;
            overview.marginBlockBlock = 10f;
            // Like the colored print variant, this leaves the three height limits unassigned.
            return overview;
        }
        #endregion print

        #region internals

        /// <summary>
        /// Protected, so only derived classes can call it; since the class is also abstract, no
        /// instance can be created any other way, and the static factory methods never need one.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected OverviewFactory()
        {
        }
        #endregion internals
    }
}
