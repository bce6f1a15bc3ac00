/*
 * Builds the finance plan table as a jagged array of CellData rows. CalculatePlan first sizes the
 * array through CalcRows and then fills it in a fixed order. The conditions for the optional rows
 * are tested in CalcRows, CalculatePlan and getToolTipCredit, and each must match the others. The
 * rows field holds the count from the last CalculatePlan run, so Rows and getToolTipCredit read 0
 * until the plan has been calculated. The Info texts are put together from StringTable entries
 * that depend on YearStep and the installation date.
 */
using System;
using System.Text;
using Galnelio.Wirtschaftlichkeit.Data;


namespace Galnelio.Wirtschaftlichkeit.Table
{
    public class FinancePlan : Plan
    {
        int rows = 0;

        /// <summary>
        /// Laufende Kosten beim "Bank-Konto" ausgeklappt
        /// </summary>
        bool runningCostsEx = false;

        /// <summary>
        /// Laufende Kosten beim "Bank-Konto" ausgeklappt
        /// </summary>
        public bool RunningCostsExpand
        {
            get { return runningCostsEx; }
            set { runningCostsEx = value; }
        }
        public override string Title
        {
            get { return StringTable.GetString(599); }
        }

        public override String Info
        {
            get
            {
                String info;

                info = StringTable.GetString("FinancePlan.Info");
                // A step other than one gets a formatted line with the step value; a step of one
                // gets a fixed line instead.
                if (YearStep != 1)
                {
                    info = info + Environment.NewLine + string.Format(StringTable.GetString(644), YearStep);
                }
                else
                {
                    info = info + Environment.NewLine + StringTable.GetString(646);
                }

                // Only installations dated after July 2014 get this extra line. A date of August
                // 2014 qualifies, and July 2014 does not.
                if (Project.Installation.Year > 2014
                    || (Project.Installation.Year == 2014 && Project.Installation.Month > 7))
                {
                    info = info + Environment.NewLine + StringTable.GetString(662);
                }
                return info;
            }
        }

        public override String InfoWithEEGInfo
        {
            get
            {
                String info = string.Empty;
                info = info + Info;
                // The cut-off is April 2012 inclusive: 2012/4 picks entry 659, and 2012/3 picks
                // 658.
                if (Project.Installation.Year > 2012
                    || (Project.Installation.Year == 2012 && Project.Installation.Month >= 4))
                {
                    info = info + Environment.NewLine + StringTable.GetString(659);
                }
                else
                {
                    info = info + Environment.NewLine + StringTable.GetString(658);
                }
                return info;
            }
        }

        public override int Rows
        {
            get { return rows; }
        }

        public override Credit getToolTipCredit(int p_row)
        {
            // p_row is compared against a base of 10 plus the same optional row groups that
            // CalculatePlan inserts before the credits. With direct consumption and direct
            // marketing both shown, credit i matches p_row 14 + i.
            int firstCreditRow = 10;

            if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                firstCreditRow += 3;

            if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                firstCreditRow++;

            if (Project.CreditCount <= 0)
                return null;

            // If the row count does not go past the first credit row, no credit can lie under
            // p_row.
            if (rows <= firstCreditRow)
                return null;

            for (int i = 0; i < Project.CreditCount; i++)
            {
                if (i + firstCreditRow == p_row)
                {
                    return Project.GetCredit(i);
                }
            }

            // Den Fall gibt es nicht, da abgefragt wird, ob man sich in einer Kredit-Zeile befindet
            return null;
        }

        private int CalcRows()
        {
            // This local variable shadows the rows field; the result is stored only when
            // CalculatePlan assigns it.
            int rows = 0;

            if (Project == null)
                return 0;

            rows = Project.CreditCount;

            // These are the 13 rows that are always present: year, period, income, running costs,
            // repair reserve, two balances, investment costs, the second balance, two empty rows,
            // the caption and the account balance. For example, 2 credits plus direct consumption
            // and tax payment give 2 + 13 + 3 + 2 = 20 rows.
            rows += 13;

            if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                rows += 3;

            if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
            {
                rows++;
            }

            if (Project.HasDeconstrAndResidual())
            {
                rows++;
            }

            if (Project.HasAccountInterest())
                rows++;

            if (Project.HasTaxPayment())
                rows += 2;

            return rows;
        }

        protected override void  CalculatePlan()
        {
            int count = 0;

            if (Project == null)
                return;

            // The array size has to equal the number of rows written below. If any condition
            // differs from CalcRows, count either runs past the array or leaves null rows at its
            // end.
            rows = CalcRows();
            data = new CellData[rows][];

            // Jahr
            data[count++] = CalcYear();
            data[count++] = CalcPeriod();
            // Einnahme
            data[count++] = CalcIncome();

            if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
            {
                data[count++] = CalcErloeseEigenstromnutzung();
                data[count++] = CalcVermiedeneStrombezugskosten();
                data[count++] = CalcEegUmlage();
            }

            if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
            {
                data[count++] = CalcErloeseDirektvermarktung();
            }

            data[count++] = CalcRunningCosts();
            data[count++] = CalcRepairReserve();
            data[count++] = CalcBalance(true);

            // Leerzeile
            data[count++] = EmptyRow();
            data[count++] = CalcInvestmentCosts();
            data[count++] = CalcBalance(false);

            // The credit rows follow the second balance row directly, in credit index order.
            // getToolTipCredit relies on this order.
            int creditNum = 0;
            for (; creditNum < Project.CreditCount; creditNum++)
            {
                data[count++] = CalcCreditPayment(creditNum);
            }

            if (Project.HasDeconstrAndResidual())
            {
                data[count++] = CalcDeconstrAndResidual();
            }

            data[count++] = CalcBalance2();

            // Leerzeile
            data[count++] = EmptyRow();
            data[count++] = CaptionRow(StringTable.GetString("Bank-Konto für auszahlbaren Überschuss"));

            if (Project.HasAccountInterest())
            {
                data[count++] = CalcAccountInterest();
            }

            data[count++] = CalcAccountBalance();

            if (Project.HasTaxPayment())
            {
                data[count++] = CalcTax();
                data[count++] = CalcAccountBalanceAfterIntTax();
            }

            // This runs only after every row has been filled.
            removeIgnoredYears();
        }    
    }
}
