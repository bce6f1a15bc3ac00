/*
 * Supplies the data for a yearly savings chart of one project: four block series per year, two
 * percentage lines on the second scale, and no lines on the first scale. The chart base reads
 * Title, the axis titles and the counts, then calls GetBlockData and GetLineDataZweiteSkala for
 * each series index and x value. Each of those converts the x value with GetYear and reads the
 * current Project. The value methods return 0 when Project is null or the index lies outside the
 * declared counts.
 */
#region Usings

using System.Text;
using System.Windows.Forms;
using Galnelio.Contracts;
using Galnelio.Wirtschaftlichkeit.Diagram;
using Galnelio.Wirtschaftlichkeit.Helper;

#endregion

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    /// <summary>
    /// Diagramm der Einsparungen durch PV-Anlage
    /// </summary>
    public class EinsparungDiagram : ProjectDiagramData
    {
        #region Constructors

        public EinsparungDiagram()
            : base()
        {
        }

        #endregion
        #region Properties

        public override string Title { get { return StringTable.GetString("Einsparungen"); } }
        public override string TitleXAxis { get { return StringTable.GetString("Jahr"); } }
        public override string TitleYAxis { get { return StringTable.GetString("Einsparungen in €/Jahr"); } }
        /// <summary>
        /// There are no lines on the first scale, so GetLineData and GetLineTitle below only return
        /// 0 and an empty title.
        /// </summary>
        public override int LineCount { get { return 0; } }
        public override bool BloeckeNebeneinanderZeichnen { get { return false; } }
        /// <summary>
        /// Two lines on the second scale, matching cases 0 and 1 of GetLineDataZweiteSkala and
        /// GetLineTitleZweiteSkala.
        /// </summary>
        public override int LineCountZweiteSkala { get { return 2; } }
        /// <summary>
        /// Four blocks, matching cases 0 to 3 of GetBlockData and GetBlockTitle, so both switches
        /// must keep the same order.
        /// </summary>
        public override int BlockCount { get { return 4; } }

        #endregion
        #region Access

        /// <summary>
        /// Wert Einsparungen
        /// </summary>
        public override decimal GetBlockData(int block, int xValue)
        {
            int year = GetYear(xValue);
            if (Project == null)
                return 0;
            switch (block)
            { 
                case 0:
                    return Project.IncomeFuerEinspeisungBeiEigennutzung(year);
                case 1:
                    // Block 1 is the avoided electricity purchase cost minus the EEG levy
                    // deductions of the same year, e.g. 1200 minus 150 gives 1050.
                    return Project.VermiedeneStrombezugskosten(year) - Project.get_EEGUmLAgeAbzuege(year);
                case 2:
                    return Project.Direktverbauch(year);
                case 3:
                    return Project.ErloeseDirektvermarktung(year);
            }
            return 0;
        }

        public override string GetBlockTitle(int block)
        {
            switch (block)
            {
                case 0:
                    return StringTable.GetString("EEG-Vergütung anteilig für Einspeisung");
                case 1:
                    return StringTable.GetString("vermiedene Stromkosten (EEG-Umlage-Befreit)");
                case 2:
                    return StringTable.GetString("Direktverbauch");
                case 3:
                    return StringTable.GetString("Erlöse durch Direktvermarktung");
            }
            return "";
        }

        public override decimal GetLineData(int line, int xValue)
        {
            return 0;
        }

        public override string GetLineTitle(int line)
        {
            return "";
        }

        /// <summary>
        /// Eigenverbrauchsquote und Direktvermarktungsquote (2. Y-Achse)
        /// </summary>
        public override decimal GetLineDataZweiteSkala(int line, int xValue)
        {
            int year = GetYear(xValue);
            if (Project == null)
                return 0;
            // Unlike GetBlockData, the second-scale values are limited to x values from 0 to
            // Project.LastYear, and outside that range the lines read 0.
            if (xValue < 0)
                return 0;
            if (xValue > Project.LastYear)
                return 0;
            switch (line)
            {
                case 0:
                    // The own-consumption quote is divided by 100, so 35 becomes 0.35, while the
                    // direct-marketing quote in the next case is passed on unscaled.
                    return Project.DirektverbauchsQuote(year) / 100;
                case 1:
                    return Project.DirektvermarktungsQuote(year);
            }
            return 0;
        }

        public override string GetLineTitleZweiteSkala(int line)
        {
            switch (line)
            {
                case 0:
                    return StringTable.GetString("Eigenverbrauch in % des Stromverbrauchs");
                case 1:
                    return StringTable.GetString("Direktverkauf in % der Erzeugung ");
            }
            return "";
        }

        #endregion
    }
}
