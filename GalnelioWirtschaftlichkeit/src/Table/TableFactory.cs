/*
 * Builds configured table objects for GDI+ drawing: each public factory method creates a table,
 * fills its string formats, fonts and sizes, and then assigns brushes and heading colours. Five
 * colour palettes are kept in public static, non-readonly Color and Brush fields.
 * CreateStandardTable and CreatePrintTable(TableColor) pick one palette per TableColor value and
 * copy references to those shared brushes into the StdTable they build. The parameterless
 * CreatePrintTable uses none of the palette fields and builds a grey PrintTable with new brushes
 * on every call. The class is abstract, has only a protected constructor, and all of its members
 * are static, so callers use it only through the class name.
 */
using System;
using Galnelio.Wirtschaftlichkeit.Data;
using System.Drawing;

namespace Galnelio.Wirtschaftlichkeit.Table
{
   #region public abstract class TableFactory
   /// <summary>
   /// Fabrikhilfsklasse zur Erstellung von Darstellungs-Tabellen
   /// </summary>
    public abstract class TableFactory
   {
      #region Static-Methode CreateStrFormat

      /// <summary>
      /// Liefert eine StringFormat-Instanz.
      /// </summary>
      /// <param name="align">Ausrichtung</param>
      /// <param name="lineAlign">Zeilenausrichtung</param>
      /// <returns>StringFormat-Instanz.</returns>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
       private static StringFormat CreateStrFormat(StringAlignment align, StringAlignment lineAlign)
       {
          StringFormat strFormat = null;
          
             // Each call builds a separate StringFormat, so no two format slots of a table share
             // an instance, and changing one table's format leaves the other formats and tables
             // unchanged.
             strFormat = new StringFormat();
            // Alignment sets the horizontal position and LineAlignment the vertical position
            // inside the layout rectangle. For left-to-right text, Near, Center and Far mean left,
            // middle and right.
            strFormat.Alignment = align;
            strFormat.LineAlignment = lineAlign;
            // NoWrap keeps the text on one line, and EllipsisCharacter trimming cuts text that is
            // wider than its rectangle and ends it with an ellipsis, so long text does not spill
            // into the next cell.
            strFormat.Trimming = StringTrimming.EllipsisCharacter;
            strFormat.FormatFlags = StringFormatFlags.NoWrap;
            // The caller owns the returned object. In this class it is stored straight into one of
            // a table's format members.
            return strFormat;


       }
      #endregion

      #region Static-Methode CreateCellStyle

      /// <summary>
      /// Liefert eine CellStyle-Instanz.
      /// </summary>
      /// <param name="dataBrush">StdBrush</param>
      /// <param name="backBrush">HeadingBrush</param>
      /// <param name="font">Font</param>
      ///	<param name="format">StringFormat</param>
      ///	<returns>CellStyle-Instanz.</returns>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
       private static CellStyle CreateCellStyle(Object dataBrush, Object backBrush, Object font, Object format)
       {
          // Builds a CellStyle from four loosely typed arguments by casting each one to its
          // drawing type. An argument of the wrong type throws InvalidCastException. A null
          // argument passes the cast and leaves that member null.
          CellStyle retVal = new CellStyle();
            retVal.dataBrush = (Brush)dataBrush;
            retVal.backBrush = (Brush)backBrush;
            retVal.font = (Font)font;
            retVal.format = (StringFormat)format;
            // The style holds the same objects that were passed in, not copies, because a
            // reference cast keeps the instance.
            return retVal;


       }
      #endregion

      #region Farben Info, Heading, Caption, SumRow, Title
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanLiquidiColorHeading1 = Color.FromArgb(207, 175, 240);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanLiquidiColorHeading2 = Color.FromArgb(109, 45, 159);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanLiquidiColorHeading3 = Color.FromArgb(109, 44, 160);

      /// <summary>
      /// Farben der Tabelle2 - Standarddaten
      /// </summary>
      public static Brush PlanLiquidiBrushStdData = new SolidBrush(Color.FromArgb(0, 0, 0));
      /// <summary>
      /// Farben der Tabelle2 - Heading
      /// </summary>
      public static Brush PlanLiquidiBrushHeading = new SolidBrush(Color.FromArgb(255, 255, 255));
      /// <summary>
      /// Farben der Tabelle2 - Title
      /// </summary>
      public static Brush PlanLiquidiBrushTitle = new SolidBrush(Color.FromArgb(255, 156, 1));

      /// <summary>
      /// Farben der Tabelle2 - CaptionLeft ungerade
      /// </summary>
      public static Brush PlanLiquidiBackBrushOdd = new SolidBrush(Color.FromArgb(206, 181, 249));
      /// <summary>
      /// Farben der Tabelle2 - CaptionLeft gerade
      /// </summary>
      public static Brush PlanLiquidiBrushEven = new SolidBrush(Color.FromArgb(224, 209, 252));
      /// <summary>
      /// Farben der Tabelle2 - SumRow
      /// </summary>
      public static Brush PlanLiquidiBackBrushSum = new SolidBrush(Color.FromArgb(162, 112, 243));
      /// <summary>
      /// Farben der Tabelle2 - Header
      /// </summary>
      public static Brush PlanLiquidiBackBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));



      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanFinanzColorHeading1 = Color.FromArgb(156, 189, 243);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanFinanzColorHeading2 = Color.FromArgb(5, 48, 153);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanFinanzColorHeading3 = Color.FromArgb(1, 45, 150);


      /// <summary>
      /// Farben der Tabelle3 - Standarddata
      /// </summary>
      public static Brush PlanFinanzBrushStdData = new SolidBrush(Color.FromArgb(0, 0, 0));
      /// <summary>
      /// Farben der Tabelle3 - Heading
      /// </summary>
      public static Brush PlanFinanzBrushHeading = new SolidBrush(Color.FromArgb(255, 255, 255));
      /// <summary>
      /// Farben der Tabelle3 - Title
      /// </summary>
      public static Brush PlanFinanzBrushTitle = new SolidBrush(Color.FromArgb(255, 156, 1));

      /// <summary>
      /// Farben der Tabelle3 - CaptionLeft ungerade
      /// </summary>
      public static Brush PlanFinanzBackBrushOdd = new SolidBrush(Color.FromArgb(159, 190, 245));
      /// <summary>
      /// Farben der Tabelle3 - CaptionLeft gerade
      /// </summary>
      public static Brush PlanFinanzBackBrushEven = new SolidBrush(Color.FromArgb(197, 217, 250));
      /// <summary>
      /// Farben der Tabelle3 - SumRow
      /// </summary>
      public static Brush PlanFinanzBrushSum = new SolidBrush(Color.FromArgb(105, 152, 239));
      /// <summary>
      /// Farben der Tabelle3 - Header
      /// </summary>
      public static Brush PlanFinanzBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));



      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanErfolgColorHeading1 = Color.FromArgb(246, 226, 153);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanErfolgColorHeading2 = Color.FromArgb(252, 136, 1);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanErfolgColorHeading3 = Color.FromArgb(253, 108, 1);


      /// <summary>
      /// Farben der Tabelle4 - Standarddata
      /// </summary>
      public static Brush PlanErfolgBrushStdData = new SolidBrush(Color.FromArgb(0, 0, 0));
      /// <summary>
      /// Farben der Tabelle4 - Heading
      /// </summary>
      public static Brush PlanErfolgBrushHeading = new SolidBrush(Color.FromArgb(255, 255, 255));
      /// <summary>
      /// Farben der Tabelle4 - Title
      /// </summary>
      public static Brush PlanErfolgBrushTitle = new SolidBrush(Color.FromArgb(255, 156, 1));

      /// <summary>
      /// Farben der Tabelle4 - CaptionLeft ungerade
      /// </summary>
      public static Brush PlanErfolgBackBrushOdd = new SolidBrush(Color.FromArgb(255, 208, 144));
      /// <summary>
      /// Farben der Tabelle4 - CaptionLeft gerade
      /// </summary>
      public static Brush PlanErfolgBackBrushEven = new SolidBrush(Color.FromArgb(252, 238, 175));
      /// <summary>
      /// Farben der Tabelle4 - SumRow
      /// </summary>
      public static Brush PlanErfolgBackBrushSum = new SolidBrush(Color.FromArgb(255, 174, 66));
      /// <summary>
      /// Farben der Tabelle4 - Header
      /// </summary>
      public static Brush PlanErfolgBackBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));



      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanSchwarzWeissColorHeading1 = Color.FromArgb(214, 214, 214);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanSchwarzWeissColorHeading2 = Color.FromArgb(235, 235, 235);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanSchwarzWeissColorHeading3 = Color.FromArgb(155, 139, 155);


      /// <summary>
      /// Farben der Tabelle5 - Standarddata
      /// </summary>
      public static Brush PlanSchwarzWeissBrushStdData = new SolidBrush(Color.FromArgb(0, 0, 0));
      /// <summary>
      /// Farben der Tabelle5 - Heading
      /// </summary>
      public static Brush PlanSchwarzWeissBrushHeading = new SolidBrush(Color.FromArgb(0, 0, 0));
      /// <summary>
      /// Farben der Tabelle5 - Title
      /// </summary>
      public static Brush PlanSchwarzWeissBrushTitle = new SolidBrush(Color.FromArgb(167, 167, 167));

      /// <summary>
      /// Farben der Tabelle5 - CaptionLeft ungerade
      /// </summary>
      public static Brush PlanSchwarzWeissBackBrushOdd = new SolidBrush(Color.FromArgb(214, 214, 214));
      /// <summary>
      /// Farben der Tabelle5 - CaptionLeft gerade
      /// </summary>
      public static Brush PlanSchwarzWeissBackBrushEven = new SolidBrush(Color.FromArgb(235, 235, 235));
      /// <summary>
      /// Farben der Tabelle5 - SumRow
      /// </summary>
      public static Brush PlanSchwarzWeissBackBrushSum = new SolidBrush(Color.FromArgb(155, 139, 155));
      /// <summary>
      /// Farben der Tabelle5 - Header
      /// </summary>
      public static Brush PlanSchwarzWeissBackBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));
      #endregion

      #region Farben Info, Heading, Caption, SumRow, Title

      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanGrauBlauColorHeading1 = Color.FromArgb(129, 157, 196);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanGrauBlauColorHeading2 = Color.FromArgb(129, 157, 196);
      /// <summary>
      /// Farben der Info-Heading2-Caption3
      /// </summary>
      public static Color PlanGrauBlauColorHeading3 = Color.FromArgb(129, 157, 196);

      /// <summary>
      /// Farben der Tabelle6 - Standarddaten
      /// </summary>
      public static Brush PlanGrauBlauBrushStdData = new SolidBrush(Color.FromArgb(50, 50, 50));
      /// <summary>
      /// Farben der Tabelle6 - Heading
      /// </summary>
      public static Brush PlanGrauBlauBrushHeading = new SolidBrush(Color.FromArgb(50, 50, 50));
      /// <summary>
      /// Farben der Tabelle6 - Title
      /// </summary>
      public static Brush PlanGrauBlauBrushTitle = new SolidBrush(Color.FromArgb(81, 160, 167));

      /// <summary>
      /// Farben der Tabelle6 - CaptionLeft ungerade
      /// </summary>
      public static Brush PlanGrauBlauBackBrushOdd = new SolidBrush(Color.FromArgb(129, 157, 196));
      /// <summary>
      /// Farben der Tabelle6 - CaptionLeft gerade
      /// </summary>
      public static Brush PlanGrauBlauBackBrushEven = new SolidBrush(Color.FromArgb(204, 204, 204));
      /// <summary>
      /// Farben der Tabelle6 - SumRow
      /// </summary>
      public static Brush PlanGrauBlauBackBrushSum = new SolidBrush(Color.FromArgb(155, 139, 155));
      /// <summary>
      /// Farben der Tabelle6 - Header
      /// </summary>
      public static Brush PlanGrauBlauBackBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));

      #endregion

      #region static-method CreateStandardTable

      /// <summary>
      /// Erstellt eine Standardtabelle.
      /// </summary>
      /// <param name="tableColor">Farbe.</param>
      /// <returns>Tabelle-Instanz.</returns>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
       public static Table CreateStandardTable(TableColor tableColor)
       {
          // Builds the screen table. The object is a StdTable returned through the Table return
          // type. Formats, fonts and sizes are set first, and the switch below then adds only the
          // colours, so the order of these two parts does not matter.
          StdTable retVal = new StdTable();
          // Header text is centred both ways. Title, info and caption text is left-aligned and
          // vertically centred. Text drawn with formatStd ends at the right edge of its cell, so
          // values of different length line up on their last character.
          retVal.formatHeader = CreateStrFormat(StringAlignment.Center, StringAlignment.Center);
          retVal.formatTitle = CreateStrFormat(StringAlignment.Near, StringAlignment.Center);
          // formatInfo is built here instead of through CreateStrFormat. It gets NoWrap but no
          // Trimming setting, so it keeps StringFormat's default trimming and shows no ellipsis
          // when text is too long.
          retVal.formatInfo = new StringFormat(StringFormatFlags.NoWrap);
          retVal.formatInfo.Alignment = StringAlignment.Near;
          retVal.formatInfo.LineAlignment = StringAlignment.Center;
          retVal.formatCaption = CreateStrFormat(StringAlignment.Near, StringAlignment.Center);
          retVal.formatStd = CreateStrFormat(StringAlignment.Far, StringAlignment.Center);
          // fontNormal and fontTitle point to the GuiSettings font objects themselves. The bold
          // and italic fonts are new Font objects built from them on every call. Disposing
          // fontNormal or fontTitle through a table would therefore also affect GuiSettings and
          // every other table that uses them.
          retVal.fontNormal = GuiSettings.FontSmall;
          retVal.fontSum = new Font(GuiSettings.FontSmall, FontStyle.Bold);
          retVal.fontInfo = new Font(GuiSettings.FontStd, FontStyle.Bold);
          retVal.fontItalic = new Font(GuiSettings.FontSmall, FontStyle.Italic);
          retVal.fontTitle = GuiSettings.FontTitle;
          // rectTitle spans y 0 to 30 and tablePos starts at y 30, so the table's origin lies
          // directly below the title rectangle. The print variants use the same two values.
          retVal.rectTitle = new RectangleF(0, 0, 300, 30);
          retVal.rowHeight = 20;
          retVal.columnCaptionHeight = 50;
          // A row caption column of 200 plus 12 data columns of 70 adds up to 200 + 840 = 1040
          // units across.
          retVal.columnWidth = 70;
          retVal.rowCaptionWidth = 200;
          retVal.cellMargin = 1;
          retVal.tablePos = new Point(0, 30);
          // Every case, including default, assigns the same ten colour members: three heading
          // colours and seven brushes. None of them stays unset, whatever TableColor value is
          // passed.
          switch (tableColor)
          {
             // BlueGray uses one colour (129,157,196) for all three headings and for the odd
             // caption background. It uses the same dark grey (50,50,50) for both heading text and
             // data text.
             case TableColor.BlueGray:
             retVal.colorHeading1 = PlanGrauBlauColorHeading1;
             retVal.colorHeading2 = PlanGrauBlauColorHeading2;
             retVal.colorHeading3 = PlanGrauBlauColorHeading3;
             // The named cases copy references to the static brushes, so every table of one colour
             // shares the same Brush objects. Disposing a brush through one table affects all of
             // them. Reassigning a static field affects only tables built after the change.
             retVal.brushHeading = PlanGrauBlauBrushHeading;
             retVal.brushTitle = PlanGrauBlauBrushTitle;
             retVal.brushStdData = PlanGrauBlauBrushStdData;
             retVal.backBrushOdd = PlanGrauBlauBackBrushOdd;
             retVal.backBrushEven = PlanGrauBlauBackBrushEven;
             retVal.backBrushSum = PlanGrauBlauBackBrushSum;
             retVal.backBrushEmpty = PlanGrauBlauBackBrushEmpty;
                break;
             // Blue uses the PlanFinanz fields. The headings run from light blue (156,189,243) to
             // two nearly equal dark blues, and the odd and even caption backgrounds are two
             // lighter blues.
             case TableColor.Blue:
             retVal.colorHeading1 = PlanFinanzColorHeading1;
             retVal.colorHeading2 = PlanFinanzColorHeading2;
             retVal.colorHeading3 = PlanFinanzColorHeading3;
             retVal.brushHeading = PlanFinanzBrushHeading;
             retVal.brushTitle = PlanFinanzBrushTitle;
             retVal.brushStdData = PlanFinanzBrushStdData;
             retVal.backBrushOdd = PlanFinanzBackBrushOdd;
             retVal.backBrushEven = PlanFinanzBackBrushEven;
             retVal.backBrushSum = PlanFinanzBrushSum;
             retVal.backBrushEmpty = PlanFinanzBrushEmpty;
                break;
             // Orange uses the PlanErfolg fields. Its title brush (255,156,1) has the same value
             // as the Blue and Purple title brushes, but each palette holds its own Brush
             // instance.
             case TableColor.Orange:
             retVal.colorHeading1 = PlanErfolgColorHeading1;
             retVal.colorHeading2 = PlanErfolgColorHeading2;
             retVal.colorHeading3 = PlanErfolgColorHeading3;
             retVal.brushHeading = PlanErfolgBrushHeading;
             retVal.brushTitle = PlanErfolgBrushTitle;
             retVal.brushStdData = PlanErfolgBrushStdData;
             retVal.backBrushOdd = PlanErfolgBackBrushOdd;
             retVal.backBrushEven = PlanErfolgBackBrushEven;
             retVal.backBrushSum = PlanErfolgBackBrushSum;
             retVal.backBrushEmpty = PlanErfolgBackBrushEmpty;
                break;
             // Purple uses the PlanLiquidi fields. The second and third heading colours differ by
             // only one step in green and blue: (109,45,159) against (109,44,160).
             case TableColor.Purple:
             retVal.colorHeading1 = PlanLiquidiColorHeading1;
             retVal.colorHeading2 = PlanLiquidiColorHeading2;
             retVal.colorHeading3 = PlanLiquidiColorHeading3;
             retVal.brushHeading = PlanLiquidiBrushHeading;
             retVal.brushTitle = PlanLiquidiBrushTitle;
             retVal.brushStdData = PlanLiquidiBrushStdData;
             retVal.backBrushOdd = PlanLiquidiBackBrushOdd;
             retVal.backBrushEven = PlanLiquidiBrushEven;
             retVal.backBrushSum = PlanLiquidiBackBrushSum;
             retVal.backBrushEmpty = PlanLiquidiBackBrushEmpty;
                break;
             // Gray is the only named case whose heading brush is black. Its odd and even
             // backgrounds equal ColorHeading1 and ColorHeading2, and its sum background
             // (155,139,155) equals ColorHeading3 and the BlueGray sum background.
             case TableColor.Gray:
             retVal.colorHeading1 = PlanSchwarzWeissColorHeading1;
             retVal.colorHeading2 = PlanSchwarzWeissColorHeading2;
             retVal.colorHeading3 = PlanSchwarzWeissColorHeading3;
             retVal.brushHeading = PlanSchwarzWeissBrushHeading;
             retVal.brushTitle = PlanSchwarzWeissBrushTitle;
             retVal.brushStdData = PlanSchwarzWeissBrushStdData;
             retVal.backBrushOdd = PlanSchwarzWeissBackBrushOdd;
             retVal.backBrushEven = PlanSchwarzWeissBackBrushEven;
             retVal.backBrushSum = PlanSchwarzWeissBackBrushSum;
             retVal.backBrushEmpty = PlanSchwarzWeissBackBrushEmpty;
                break;
             // Any other TableColor value ends here, including an integer cast that matches no
             // named member. Unlike the named cases, this branch creates new brushes on every
             // call, so these tables share no Brush with each other. The colours match the Blue
             // palette, except that the sum background is white and the title and data text
             // colours come from GuiSettings.
             default:
             retVal.colorHeading1 = Color.FromArgb(156, 189, 243);
             retVal.colorHeading2 = Color.FromArgb(5, 48, 153);
             retVal.colorHeading3 = Color.FromArgb(1, 45, 150);
             retVal.brushHeading = new SolidBrush(Color.FromArgb(255, 255, 255));
             retVal.brushTitle = new SolidBrush(GuiSettings.ColorTitle);
             retVal.brushStdData = new SolidBrush(GuiSettings.ColorStd);
             retVal.backBrushOdd = new SolidBrush(Color.FromArgb(159, 190, 245));
             retVal.backBrushEven = new SolidBrush(Color.FromArgb(197, 217, 250));
             retVal.backBrushSum = new SolidBrush(Color.FromArgb(255, 255, 255));
             retVal.backBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));
                break;
          }
          return retVal;


       }
      #endregion

      #region static-method CreatePrintTable

      /// <summary>
      /// Erstellt eine Druckertabelle.
      /// </summary>
      /// <param name="tableColor">Color.</param>
      /// <returns>Tabelle-Instanz.</returns>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
       public static Table CreatePrintTable(TableColor tableColor)
       {
          // Follows the same steps as CreateStandardTable. It differs only in fonts, most of which
          // come from the GuiSettings print fonts, and in a lower caption height and narrower row
          // caption and data columns. The colour switch is identical.
          StdTable retVal = new StdTable();
             retVal.formatHeader = CreateStrFormat(StringAlignment.Center, StringAlignment.Center);
            retVal.formatTitle = CreateStrFormat(StringAlignment.Near, StringAlignment.Center);
            retVal.formatInfo = new StringFormat(StringFormatFlags.NoWrap);
            retVal.formatInfo.Alignment = StringAlignment.Near;
            retVal.formatInfo.LineAlignment = StringAlignment.Center;
          retVal.formatCaption = CreateStrFormat(StringAlignment.Near, StringAlignment.Center);
          retVal.formatStd = CreateStrFormat(StringAlignment.Far, StringAlignment.Center);
          retVal.fontNormal = GuiSettings.FontPrintSmall;
          retVal.fontSum = new Font(GuiSettings.FontSmall, FontStyle.Bold);
          retVal.fontInfo = new Font(GuiSettings.FontPrintStd, FontStyle.Bold);
          retVal.fontItalic = new Font(GuiSettings.FontPrintSmall, FontStyle.Italic);
          retVal.fontTitle = GuiSettings.FontPrintTitle;
          retVal.rectTitle = new RectangleF(0, 0, 300, 30);
          retVal.rowHeight = 20;
          // The caption row here is 40 high instead of 50, while rowHeight stays at 20, as on
          // screen.
          retVal.columnCaptionHeight = 40;
          // A row caption column of 150 plus 12 data columns of 60 adds up to 150 + 720 = 870
          // units, against 1040 for the screen table.
          retVal.rowCaptionWidth = 150;
          retVal.columnWidth = 60;
          retVal.cellMargin = 1;
          retVal.tablePos = new Point(0, 30);
          // This switch matches the one in CreateStandardTable case by case. A palette change must
          // be made in both methods for screen and print output to keep the same colours.
          switch (tableColor)
          {
             case TableColor.BlueGray:
             retVal.colorHeading1 = PlanGrauBlauColorHeading1;
             retVal.colorHeading2 = PlanGrauBlauColorHeading2;
             retVal.colorHeading3 = PlanGrauBlauColorHeading3;
             retVal.brushHeading = PlanGrauBlauBrushHeading;
             retVal.brushTitle = PlanGrauBlauBrushTitle;
             retVal.brushStdData = PlanGrauBlauBrushStdData;
             retVal.backBrushOdd = PlanGrauBlauBackBrushOdd;
             retVal.backBrushEven = PlanGrauBlauBackBrushEven;
             retVal.backBrushSum = PlanGrauBlauBackBrushSum;
             retVal.backBrushEmpty = PlanGrauBlauBackBrushEmpty;
               break;
            case TableColor.Blue:
             retVal.colorHeading1 = PlanFinanzColorHeading1;
             retVal.colorHeading2 = PlanFinanzColorHeading2;
             retVal.colorHeading3 = PlanFinanzColorHeading3;
             retVal.brushHeading = PlanFinanzBrushHeading;
             retVal.brushTitle = PlanFinanzBrushTitle;
             retVal.brushStdData = PlanFinanzBrushStdData;
             retVal.backBrushOdd = PlanFinanzBackBrushOdd;
             retVal.backBrushEven = PlanFinanzBackBrushEven;
             retVal.backBrushSum = PlanFinanzBrushSum;
             retVal.backBrushEmpty = PlanFinanzBrushEmpty;
               break;
            case TableColor.Orange:
             retVal.colorHeading1 = PlanErfolgColorHeading1;
             retVal.colorHeading2 = PlanErfolgColorHeading2;
             retVal.colorHeading3 = PlanErfolgColorHeading3;
             retVal.brushHeading = PlanErfolgBrushHeading;
             retVal.brushTitle = PlanErfolgBrushTitle;
             retVal.brushStdData = PlanErfolgBrushStdData;
             retVal.backBrushOdd = PlanErfolgBackBrushOdd;
             retVal.backBrushEven = PlanErfolgBackBrushEven;
             retVal.backBrushSum = PlanErfolgBackBrushSum;
             retVal.backBrushEmpty = PlanErfolgBackBrushEmpty;
               break;
            case TableColor.Purple:
             retVal.colorHeading1 = PlanLiquidiColorHeading1;
             retVal.colorHeading2 = PlanLiquidiColorHeading2;
             retVal.colorHeading3 = PlanLiquidiColorHeading3;
             retVal.brushHeading = PlanLiquidiBrushHeading;
             retVal.brushTitle = PlanLiquidiBrushTitle;
             retVal.brushStdData = PlanLiquidiBrushStdData;
             retVal.backBrushOdd = PlanLiquidiBackBrushOdd;
             retVal.backBrushEven = PlanLiquidiBrushEven;
             retVal.backBrushSum = PlanLiquidiBackBrushSum;
             retVal.backBrushEmpty = PlanLiquidiBackBrushEmpty;
               break;
            case TableColor.Gray:
             retVal.colorHeading1 = PlanSchwarzWeissColorHeading1;
             retVal.colorHeading2 = PlanSchwarzWeissColorHeading2;
             retVal.colorHeading3 = PlanSchwarzWeissColorHeading3;
             retVal.brushHeading = PlanSchwarzWeissBrushHeading;
             retVal.brushTitle = PlanSchwarzWeissBrushTitle;
             retVal.brushStdData = PlanSchwarzWeissBrushStdData;
             retVal.backBrushOdd = PlanSchwarzWeissBackBrushOdd;
             retVal.backBrushEven = PlanSchwarzWeissBackBrushEven;
             retVal.backBrushSum = PlanSchwarzWeissBackBrushSum;
             retVal.backBrushEmpty = PlanSchwarzWeissBackBrushEmpty;
               break;
            // As in the screen variant, this fallback builds new brushes on every call and shares
            // nothing with the static palette fields.
            default:
             retVal.colorHeading1 = Color.FromArgb(156, 189, 243);
             retVal.colorHeading2 = Color.FromArgb(5, 48, 153);
             retVal.colorHeading3 = Color.FromArgb(1, 45, 150);
             retVal.brushHeading = new SolidBrush(Color.FromArgb(255, 255, 255));
             retVal.brushTitle = new SolidBrush(GuiSettings.ColorTitle);
             retVal.brushStdData = new SolidBrush(GuiSettings.ColorStd);
             retVal.backBrushOdd = new SolidBrush(Color.FromArgb(159, 190, 245));
             retVal.backBrushEven = new SolidBrush(Color.FromArgb(197, 217, 250));
             retVal.backBrushSum = new SolidBrush(Color.FromArgb(255, 255, 255));
             retVal.backBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));
               break;
          }
          return retVal;


       }
      #endregion

      #region static-method CreatePrintTable

      /// <summary>
      /// Erstellt eine Druckertabelle.
      /// </summary>
      /// <returns>Tabelle-Instanz.</returns>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
       public static Table CreatePrintTable()
       {
          // Builds a PrintTable, not a StdTable, with a fixed grey scheme and no TableColor
          // choice. None of the static palette fields are used, and every brush is new on each
          // call. Unlike the StdTable variants, it assigns backBrushHeading and leaves
          // colorHeading1 to colorHeading3 unassigned.
          PrintTable retVal = new PrintTable();
          retVal.formatHeader = CreateStrFormat(StringAlignment.Center, StringAlignment.Center);
          retVal.formatTitle = CreateStrFormat(StringAlignment.Near, StringAlignment.Center);
          retVal.formatInfo = new StringFormat(StringFormatFlags.NoWrap);
          retVal.formatInfo.Alignment = StringAlignment.Near;
          retVal.formatInfo.LineAlignment = StringAlignment.Center;
          retVal.formatCaption = CreateStrFormat(StringAlignment.Near, StringAlignment.Center);
          retVal.formatStd = CreateStrFormat(StringAlignment.Far, StringAlignment.Center);
          retVal.fontNormal = GuiSettings.FontPrintSmall;
          // The sum font and the info font are both bold copies of FontPrintStd, so sum text and
          // info text share size and style in this table.
          retVal.fontSum = new Font(GuiSettings.FontPrintStd, FontStyle.Bold);
          retVal.fontInfo = new Font(GuiSettings.FontPrintStd, FontStyle.Bold);
          retVal.fontItalic = new Font(GuiSettings.FontPrintSmall, FontStyle.Italic);
          retVal.fontTitle = GuiSettings.FontPrintTitle;
          retVal.rectTitle = new RectangleF(0, 0, 300, 30);
          retVal.rowHeight = 20;
          retVal.columnCaptionHeight = 40;
          retVal.rowCaptionWidth = 150;
          // Columns are 57 wide, three less than in CreatePrintTable(TableColor). With the 150 row
          // caption and 12 data columns, that gives 150 + 684 = 834 units.
          retVal.columnWidth = 57;
          retVal.tablePos = new Point(0, 30);
          retVal.brushTitle = new SolidBrush(GuiSettings.ColorPrintTitle);
          retVal.brushStdData = new SolidBrush(GuiSettings.ColorPrintStd);
          // Heading cells get a dark grey background (100,100,100), and brushHeading below draws
          // their text in white. The odd and even backgrounds are the light greys 225 and 200.
          retVal.backBrushHeading = new SolidBrush(Color.FromArgb(100, 100, 100));
          retVal.backBrushEmpty = new SolidBrush(Color.FromArgb(255, 255, 255));
          retVal.backBrushOdd = new SolidBrush(Color.FromArgb(225, 225, 225));
          retVal.backBrushEven = new SolidBrush(Color.FromArgb(200, 200, 200));
          // The sum and empty backgrounds are both plain white, so sum rows differ from empty
          // cells only by the fonts they are drawn with.
          retVal.backBrushSum = new SolidBrush(Color.FromArgb(255, 255, 255));
          retVal.brushHeading = new SolidBrush(Color.FromArgb(255, 255, 255));
          return retVal;


       }

      #endregion
      /// <summary>
      /// Konstruktor
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
       protected TableFactory()
       {
       }
   }
   #endregion
}
