/*
 * Builds the three ready-to-draw diagram variants: screen, colored print and grayscale print. Each
 * static method creates a fresh diagram object, fills in its block colors, brushes, pens and
 * fonts, and returns it typed as Diagram, so callers pick a variant by choosing the method. The
 * screen and colored-print variants set the same colors and pens and differ only in taking the
 * screen or the print fonts from GuiSettings. The grayscale variant is a PrintDiagram with gray
 * block colors, mostly black line pens, and the print colors and fonts.
 */
using System.Drawing;
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    /// <summary>
    /// Erzeugt die Diagramm-Varianten für Bildschirm, Farbdruck und Druck
    /// </summary>
    public abstract class DiagramFactory
    {
        /// <summary>
        /// Liefert ein Diagramm für die Bildschirmanzeige
        /// </summary>
        /// <returns>Diagramm</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Diagram CreateStdDiagram()
        {
            // Every call creates a new diagram with its own new brushes and pens, so two diagrams
            // from this factory do not share those objects; the fonts are assigned from
            // GuiSettings without being created here.
            StdDiagram diagram = new StdDiagram();
            // Four rows of three colors each. The grayscale method also has four rows, but with
            // only two colors per row, so row lengths differ between variants.
            diagram.colorsBlock = new Color[][]
            {
                new Color[] { Color.FromArgb(210, 226, 252), Color.FromArgb(182, 208, 245), Color.FromArgb(0, 44, 151) },
                new Color[] { Color.FromArgb(158, 191, 245), Color.FromArgb(6, 48, 156), Color.FromArgb(0, 45, 148) },
                new Color[] { Color.FromArgb(253, 202, 95), Color.FromArgb(251, 133, 1), Color.FromArgb(133, 76, 0) },
                new Color[] { Color.FromArgb(253, 255, 146), Color.FromArgb(253, 225, 115), Color.FromArgb(134, 100, 3) }
            };
            diagram.brushTitle = new SolidBrush(GuiSettings.ColorTitle);
            diagram.brushLegend = new SolidBrush(GuiSettings.ColorStd);
            diagram.brushAxisTitle = new SolidBrush(GuiSettings.ColorStd);
            diagram.brushUnit = new SolidBrush(GuiSettings.ColorStd);
            diagram.penCoordSys = new Pen(GuiSettings.ColorStd, 1f);
            diagram.penHelpLine = new Pen(Brushes.LightGray, 1f);
            // Four line pens, each 3 wide and each a different color; the coordinate-system and
            // help-line pens above are only 1 wide.
            diagram.pensLine = new Pen[]
            {
                new Pen(Brushes.Red, 3f),
                new Pen(Brushes.Green, 3f),
                new Pen(Brushes.Aquamarine, 3f),
                new Pen(Brushes.BlueViolet, 3f)
            };
            // Screen fonts. These three assignments are the only difference from
            // CreateColoredPrintDiagram, which sets the same colors, brushes and pens.
            diagram.fontTitle = GuiSettings.FontTitle;
            diagram.fontAxisTitle = GuiSettings.FontStd;
            diagram.fontUnit = GuiSettings.FontSmall;
            return diagram;
        }

        /// <summary>
        /// Liefert ein farbiges Diagramm für den Druck
        /// </summary>
        /// <returns>Diagramm</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Diagram CreateColoredPrintDiagram()
        {
            // Same construction as CreateStdDiagram, also producing a StdDiagram in the screen
            // colors.
            StdDiagram diagram = new StdDiagram();
            diagram.colorsBlock = new Color[][]
            {
                new Color[] { Color.FromArgb(210, 226, 252), Color.FromArgb(182, 208, 245), Color.FromArgb(0, 44, 151) },
                new Color[] { Color.FromArgb(158, 191, 245), Color.FromArgb(6, 48, 156), Color.FromArgb(0, 45, 148) },
                new Color[] { Color.FromArgb(253, 202, 95), Color.FromArgb(251, 133, 1), Color.FromArgb(133, 76, 0) },
                new Color[] { Color.FromArgb(253, 255, 146), Color.FromArgb(253, 225, 115), Color.FromArgb(134, 100, 3) }
            };
            diagram.brushTitle = new SolidBrush(GuiSettings.ColorTitle);
            diagram.brushLegend = new SolidBrush(GuiSettings.ColorStd);
            diagram.brushAxisTitle = new SolidBrush(GuiSettings.ColorStd);
            diagram.brushUnit = new SolidBrush(GuiSettings.ColorStd);
            diagram.penCoordSys = new Pen(GuiSettings.ColorStd, 1f);
            diagram.penHelpLine = new Pen(Brushes.LightGray, 1f);
            diagram.pensLine = new Pen[]
            {
                new Pen(Brushes.Red, 3f),
                new Pen(Brushes.Green, 3f),
                new Pen(Brushes.Aquamarine, 3f),
                new Pen(Brushes.BlueViolet, 3f)
            };
            // The print fonts replace the screen fonts; they are the same three fonts that
            // CreatePrintDiagram uses.
            diagram.fontTitle = GuiSettings.FontPrintTitle;
            diagram.fontAxisTitle = GuiSettings.FontPrintStd;
            diagram.fontUnit = GuiSettings.FontPrintSmall;
            return diagram;
        }

        /// <summary>
        /// Liefert ein Diagramm in Graustufen für den Druck
        /// </summary>
        /// <returns>Diagramm</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Diagram CreatePrintDiagram()
        {
            // Builds a PrintDiagram rather than a StdDiagram, and takes the text and
            // coordinate-system colors from the print entries of GuiSettings.
            PrintDiagram diagram = new PrintDiagram();
            // Four rows of two grays, darkest in the first row and lightest in the last. In each
            // row the second gray is 20 steps darker than the first, for example 100 then 80.
            diagram.colorsBlock = new Color[][]
            {
                new Color[] { Color.FromArgb(100, 100, 100), Color.FromArgb(80, 80, 80) },
                new Color[] { Color.FromArgb(150, 150, 150), Color.FromArgb(130, 130, 130) },
                new Color[] { Color.FromArgb(200, 200, 200), Color.FromArgb(180, 180, 180) },
                new Color[] { Color.FromArgb(230, 230, 230), Color.FromArgb(210, 210, 210) }
            };
            diagram.brushTitle = new SolidBrush(GuiSettings.ColorPrintTitle);
            diagram.brushLegend = new SolidBrush(GuiSettings.ColorPrintStd);
            diagram.brushAxisTitle = new SolidBrush(GuiSettings.ColorPrintStd);
            diagram.brushUnit = new SolidBrush(GuiSettings.ColorPrintStd);
            diagram.penCoordSys = new Pen(GuiSettings.ColorPrintStd, 1f);
            diagram.penHelpLine = new Pen(Brushes.LightGray, 1f);
            diagram.pensLine = new Pen[]
            {
                new Pen(Brushes.Black, 3f),
                new Pen(Brushes.DarkGray, 3f),
                new Pen(Brushes.Black, 3f),
                new Pen(Brushes.Black, 3f)
            };
            diagram.fontTitle = GuiSettings.FontPrintTitle;
            diagram.fontAxisTitle = GuiSettings.FontPrintStd;
            diagram.fontUnit = GuiSettings.FontPrintSmall;
            return diagram;
        }

        /// <summary>
        /// The constructor is protected and empty, so the class is used through its static methods
        /// unless a subclass is created.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        protected DiagramFactory()
        {
        }
    }
}
