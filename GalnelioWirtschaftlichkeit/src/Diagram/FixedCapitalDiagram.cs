/*
 * Supplies chart data for one project's hidden reserve and remaining credit debt per year: block 0
 * is the fixed own capital, and each further block is one credit's residual debt. The block count
 * follows the project's credit count, and GetBlockData and GetBlockTitle map block n to credit
 * index n - 1. Neither scale has any line series, so those methods return 0 or an empty title.
 */
#region Usings

using System.Text;
using Galnelio.Wirtschaftlichkeit.Diagram;
using Galnelio.Wirtschaftlichkeit.Helper;

#endregion

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    /// <summary>
    /// Diagramm der verdeckten Rücklagen und Restschulden
    /// </summary>
    public class FixedCapitalDiagram : ProjectDiagramData
    {
        #region Constructors

        public FixedCapitalDiagram()
            : base()
        {
        }

        #endregion
        #region Properties

        public override string Title { get { return StringTable.GetString("Verdeckte Rücklage"); } }
        public override string TitleXAxis { get { return StringTable.GetString("Jahr"); } }
        public override string TitleYAxis { get { return StringTable.GetString("Verdeckte Rücklage und Restschulden in €"); } }
        public override bool BloeckeNebeneinanderZeichnen { get { return false; } }
        public override int LineCount { get { return 0; } }
        public override int LineCountZweiteSkala { get { return 0; } }
        public override int BlockCount 
        { 
            get
            {
                if (Project == null)
                    return 0;
                // One block for the own capital plus one per credit, e.g. 2 credits give 3 blocks,
                // and 0 blocks when no project is set.
                return 1 + Project.CreditCount;
            } 
        }

        #endregion
        #region Access

        /// <summary>
        /// Wert verdeckte Rücklagen sowie Restschulden
        /// </summary>
        public override decimal GetBlockData(int block, int xValue)
        {
            int year = GetYear(xValue);
            if (Project == null)
                return 0;
            // A year of 0 from GetYear yields 0 for every block.
            if(year == 0)
                return 0;

            if (block == 0)
                return Project.FixedOwnCapital(year);
            if (block < 0)
                return 0;
            // Blocks above CreditCount have no credit and read 0, while with 2 credits block 2
            // reads credit index 1.
            if (block > Project.CreditCount)
                return 0;
            return Project.CreditResidualDebt(block - 1, year);
        }

        public override string GetBlockTitle(int block)
        {
            // Block 0's title is returned before the null check, so it is available even without a
            // project.
            if (block == 0)
                return StringTable.GetString("Verdeckte Eigenmittel");
            if (Project == null)
                return "";
            if (block < 0)
                return "";
            if (block > Project.CreditCount)
                return "";
            return Project.GetCreditName(block - 1);
        }

        public override decimal GetLineData(int line, int xValue)
        {
            return 0;
        }

        public override string GetLineTitle(int line)
        {
            return "";
        }

        public override decimal GetLineDataZweiteSkala(int line, int xValue)
        {
            return 0;
        }

        public override string GetLineTitleZweiteSkala(int line)
        {
            return "";
        }

        #endregion
    }
}
