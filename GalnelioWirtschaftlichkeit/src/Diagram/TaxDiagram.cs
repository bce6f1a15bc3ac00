/*
 * Supplies the data for a tax chart built from the current Project. It defines one block series
 * with the tax payment for each x value and two line series with yearly totals, and it uses no
 * second scale. Every value is negated before it is returned. When Project is null, every data
 * call returns 0.
 */
namespace Galnelio.Wirtschaftlichkeit.Diagram
{
    public class TaxDiagram : ProjectDiagramData
    {
        public TaxDiagram()
        { }

        public override string Title
        {
            get { return StringTable.GetString("Diagram_Tax_00"); }
        }

        public override string TitleXAxis
        {
            get { return StringTable.GetString("Diagram_X_Time"); }
        }

        public override string TitleYAxis
        {
            get { return StringTable.GetString("Diagram_Y_Tax"); }
        }

        public override bool BloeckeNebeneinanderZeichnen
        {
            get { return false; }
        }

        public override int LineCount
        {
            get { return 2; }
        }

        public override int LineCountZweiteSkala
        {
            get { return 0; }
        }

        public override int BlockCount
        {
            get { return 1; }
        }

        /// <summary>
        /// Only block 0 carries data: the negated TaxPayment for xValue, so a payment of 500 is
        /// drawn as -500. Any other block index gives 0.
        /// </summary>
        public override decimal GetBlockData(int block, int xValue)
        {
            if (Project == null)
                return 0;

            if (block == 0)
                return -Project.TaxPayment(xValue);
            else
                return 0;
        }

        public override string GetBlockTitle(int block)
        {
            if (block == 0)
                return StringTable.GetString("GlobalSettings_Label_Tax");
            else
                return "";
        }

        /// <summary>
        /// GetYear turns xValue into a year. Years outside 1..Project.LastYear give 0: with
        /// LastYear 10, both year 0 and year 11 return 0.
        /// </summary>
        public override decimal GetLineData(int line, int xValue)
        {
            int year;

            year = GetYear(xValue);

            if (Project == null)
                return 0;

            if (year <= 0)
                return 0;

            if (year > Project.LastYear)
                return 0;

            if (line == 0)
                return -Project.TaxPaymentSum(year);

            if (line == 1)
                return -Project.TaxPaymentSumAccrued(year);

            return 0;
        }

        public override string GetLineTitle(int line)
        {
            if (line == 0)
                return StringTable.GetString("Diagram_Label_Sum");
            else if (line == 1)
                return StringTable.GetString("Diagram_Label_SumAccrued");
            else
                return "";
        }

        /// <summary>
        /// LineCountZweiteSkala is 0, so this method and the one after it return neutral values for
        /// any index.
        /// </summary>
        public override decimal GetLineDataZweiteSkala(int line, int xValue)
        {
            return 0;
        }

        public override string GetLineTitleZweiteSkala(int line)
        {
            return "";
        }
    }
}
