/*
 * Supplies the data for a cash-flow chart of a project, computed year by year, with four stacked
 * data blocks, one line and nothing on the second scale. Each x index is turned into a year offset
 * by the base class's GetYear, and that offset is passed to the Project's credit, tax and balance
 * queries. The block and line values are read from one shared Project, with no caching, so they
 * reflect its current state. Titles come from the StringTable by number.
 */
using System.Text;
using Galnelio.Helper;
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    public class CashFlowDiagram : ProjectDiagramData
    {
        #region Konstruktor
        public CashFlowDiagram()
        {
        }
        #endregion //Konstruktor

        #region abstrakte Methoden
        public override string Title
        {
            get
            {
                return (string)StringTable.GetString(13616);
            }
        }

        public override string TitleXAxis
        {
            get
            {
                return (string)StringTable.GetString(2148);
            }
        }

        public override string TitleYAxis
        {
            get
            {
                return (string)StringTable.GetString(13662);
            }
        }

        /// <summary>
        /// One line on the main scale (the project balance) and none on the second scale; the line
        /// and block getters below only answer for these indices.
        /// </summary>
        public override int LineCount
        {
            get
            {
                return 1;
            }
        }

        public override int LineCountZweiteSkala
        {
            get
            {
                return 0;
            }
        }

        public override bool BloeckeNebeneinanderZeichnen
        {
            get
            {
                return false;
            }
        }

        public override int BlockCount
        {
            get
            {
                return 4;
            }
        }

        /// <summary>
        /// Sums the per-credit values over all credits for the chosen year; with CreditCount zero,
        /// blocks 0, 1 and the credit part of block 3 are zero.
        /// </summary>
        public override decimal GetBlockData(int block, int xValue)
        {
            // Without a project every block reads as zero, so the chart can be drawn before a
            // project is assigned.
            if (Project == null)
                return new decimal(0);
            decimal result;
            // Unlike GetLineData, there is no lower bound on xValue here, so index 0 also yields
            // block values.
            int year = GetYear(xValue);
            switch (block)
            {
                case 0:
                    result = new decimal(0);
                    for (int creditNum = 0; creditNum < Project.CreditCount; creditNum++)
                    {
                        result += Project.CreditInterest(creditNum, year);
                    }
                    return result;
                case 1:
                    result = new decimal(0);
                    for (int creditNum = 0; creditNum < Project.CreditCount; creditNum++)
                    {
                        result += Project.CreditAmortisation(creditNum, year);
                    }
                    return result;
                case 2:
                    return Project.TaxPayment(year);
                // Block 3 is the remaining cash: the balance minus interest, amortisation and tax,
                // i.e. blocks 0, 1 and 2 taken from the balance, e.g. 1000 - (200 + 300) - 100 =
                // 400.
                case 3:
                    result = new decimal(0);
                    for (int creditNum = 0; creditNum < Project.CreditCount; creditNum++)
                    {
                        result += Project.CreditInterest(creditNum, year);
                        result += Project.CreditAmortisation(creditNum, year);
                    }
                    // The same balance choice as in GetLineData, so the line and block 3 always
                    // start from the same figure.
                    if (Project.Eigenstromnutzung.Direktverbrauch)
                    {
                        return Project.BalanceDirektverbrauch(year) - result - Project.TaxPayment(year);
                    }
                    return Project.Balance(year) - result - Project.TaxPayment(year);
                default:
                    return new decimal(0);
            }
        }

        public override string GetBlockTitle(int block)
        {
            switch (block)
            {
                case 0:
                    return (string)StringTable.GetString(13692);
                case 1:
                    return (string)StringTable.GetString(13744);
                case 2:
                    return (string)StringTable.GetString(13804);
                case 3:
                    return (string)StringTable.GetString(13846);
                default:
                    return "";
            }
        }

        public override decimal GetLineData(int line, int xValue)
        {
            if (Project == null)
                return new decimal(0);
            // The line has no point at index 0, while the blocks do.
            if (xValue < 1)
                return new decimal(0);
            int year = GetYear(xValue);
            if (line == 0)
            {
                if (Project.Eigenstromnutzung.Direktverbrauch)
                {
                    return Project.BalanceDirektverbrauch(year);
                }
                return Project.Balance(year);
            }
            return new decimal(0);
        }

        public override string GetLineTitle(int line)
        {
            switch (line)
            {
                case 0:
                    return (string)StringTable.GetString(13896);
                default:
                    return "";
            }
        }

        /// <summary>
        /// No second scale is used (LineCountZweiteSkala is 0), so these members return only
        /// neutral values.
        /// </summary>
        public override decimal GetLineDataZweiteSkala(int line, int xValue)
        {
            return new decimal(0);
        }

        public override string GetLineTitleZweiteSkala(int line)
        {
            return "";
        }
        #endregion //abstrakte Methoden
    }
}
