/*
 * Holds process-wide fonts and colors for on-screen display and for printing as static properties.
 * The static constructor fills every property once, before any of them is first read, and builds
 * all fonts from the single configured print font name, so screen and print text share one
 * typeface.
 */
using System.Drawing;
using Galnelio.Wirtschaftlichkeit.Properties;

namespace Galnelio.Wirtschaftlichkeit.Data {
    public class GuiSettings {
        public  static Font FontMenu  { get; set; }
        public  static Font FontTitleBig { get; set; }

        public  static Font FontTitle { get; set; }
        public  static Font FontSubTitle { get; set; }

        public  static Font FontStd { get; set; }
        public  static Font FontSmall { get; set; }


        public  static Font FontPrintTitleBig { get; set; }

        public  static Font FontPrintTitle { get; set; }
        public  static Font FontPrintSubTitle { get; set; }

        public  static Font FontPrintStd { get; set; }
        public  static Font FontPrintSmall { get; set; }


        public  static Color ColorTitle { get; set; }
        public  static Color ColorStd { get; set; }

        public  static Color ColorPrintTitle { get; set; }
        public  static Color ColorPrintStd { get; set; }

        /// <summary>
        /// Only the static constructor assigns this, unlike the other properties, whose public
        /// setters let callers swap a font or color for the rest of the process.
        /// </summary>
        public  static Color ColorBar { get; private set; }


        static GuiSettings() {
            // GUI
            FontMenu = new Font(Settings.Default.FontNamePrint, 8.0F);
            FontTitleBig = new Font(Settings.Default.FontNamePrint, 18.0F, FontStyle.Bold);

            FontTitle = new Font(Settings.Default.FontNamePrint, 14.0F, FontStyle.Bold);
            FontSubTitle = new Font(Settings.Default.FontNamePrint, 12.0F);

            FontStd = new Font(Settings.Default.FontNamePrint, 10.0F);
            FontSmall = new Font(Settings.Default.FontNamePrint, 8.0F);


            ColorTitle = Color.FromArgb(255, 156, 1);
            ColorStd = Color.Black;

            ColorBar = Color.FromArgb(255, 208, 144);

            //Print
            FontPrintTitleBig = new Font(Settings.Default.FontNamePrint, 16.0F, FontStyle.Bold);

            // Each print font is two points smaller than its screen counterpart; for example, the
            // 14-point screen title becomes a 12-point print title.
            FontPrintTitle = new Font(Settings.Default.FontNamePrint, 12.0F, FontStyle.Bold);
            FontPrintSubTitle = new Font(Settings.Default.FontNamePrint, 10.0F);

            FontPrintStd = new Font(Settings.Default.FontNamePrint, 8.0F);
            FontPrintSmall = new Font(Settings.Default.FontNamePrint, 6.0F);


            // The three-argument FromArgb gives a fully opaque color.
            ColorPrintTitle = Color.FromArgb(150, 150, 150);
            ColorPrintStd = Color.Black;
        }
    }
}
