/*
 * Builds a liquidity-oriented schedule table. CalculatePlan first sizes the cell array with
 * CalcRows, then fills it in a fixed order: year, period, gross investment, income, optional
 * self-consumption and direct-marketing rows, running costs, one row per credit, optional VAT,
 * gross cash flow, an optional tax block, the reserve section, then liquidity and accumulated
 * liquidity. Last, it drops ignored years. CalcRows and CalculatePlan test the same conditions, so
 * the row count matches the number of rows written. getToolTipCredit maps a row back to a credit
 * using the same conditional offsets and the rows field set by the last CalculatePlan.
 */
using System;
using System.Text;
using Galnelio.Contracts;
using Galnelio.Practices;
using Galnelio.Wirtschaftlichkeit.Data;
using System.Runtime.CompilerServices;

namespace Galnelio.Wirtschaftlichkeit.Table
{
    /// <summary>
    /// Generiert eine Zeitplantabelle, die die Übersicht über die Zahlungsseite bietet (liquiditätsorientiert)
    /// </summary>
    public class LiquidityPlan: Plan
    {
        /// <summary>
        /// Row count cached by CalculatePlan; it stays zero until a plan has been calculated with a
        /// project.
        /// </summary>
        private int rows;

        public bool RunningCostsExpand { [MethodImpl(MethodImplOptions.NoInlining)] get; [MethodImpl(MethodImplOptions.NoInlining)] set; }

        public override string Title
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return StringTable.GetString("TableWorkingCapital");
            }
        }

        public override string Info
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                // YearStep fills the placeholder of the localized info text, which follows the
                // header after a CRLF.
                return string.Concat(StringTable.GetString("TableWorkingCapitalInfoHeader"), "\r\n", string.Format(StringTable.GetString("TableWorkingCapitalInfo"), YearStep));
            }
        }

        public override string InfoWithEEGInfo
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                string result = string.Empty;
                result = string.Concat(result, Info);

                // Without a project or installation date, only the plain Info text is returned.
                if (Project == null || Project.Installation == null)
                    return result;

                // Installations from April 2012 onward get the revenue-divergence note and earlier
                // ones the rate reference; for example, Year 2012 and Month 3 still takes the else
                // branch.
                if (Project.Installation.Year > 2012 || (Project.Installation.Year == 2012 && Project.Installation.Month >= 4))
                    result = string.Concat(result, "\r\n", StringTable.GetString("RevenueDivergeFromEstimate"));
                else
                    result = string.Concat(result, "\r\n", StringTable.GetString("EEGRatesRef"));

                return result;
            }
        }

        public override int Rows { [MethodImpl(MethodImplOptions.NoInlining)] get { return this.rows; } }

        /// <summary>
        /// Liefert bei Belegung der betreffenden Tabellenzelle die Info für die Hilfeanzeige
        /// </summary>
        /// <param name="p_row">Tabellenzeile der Zelle</param>
        /// <returns>ToolTip-Text</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public override Credit getToolTipCredit(int p_row)
        {
            //Kreditnummer für die Zeile ermitteln
            int startLine = 0, krediteMerke = 0;
            //Anzahl Header+Footer Zeilen
            startLine = 6;

            // The base offset of 6 grows by the same optional blocks that CalculatePlan inserts
            // before the credit rows. With both blocks shown, startLine is 10, so row 10 maps to
            // credit 0 and row 11 to credit 1.
            if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                startLine += 3; //Eigenstromnutzung, Verringerte Bezugskosten, EEG-Umlage

            if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                startLine += 1; //Direktvermarktung

            // With no rows beyond the offset there can be no credit row, so there is no credit.
            if (rows <= startLine)
                return null;

            //Die einzelnen Kredittabellen durchgehen
            for (krediteMerke = 0; krediteMerke < Project.CreditCount; krediteMerke++)
            {
                //Ist die gesuchte Zeile im derzeitig betrachteten Kredit?
                if (krediteMerke + startLine == p_row)
                    return Project.GetCredit(krediteMerke);
            }
            return null;
        }

        /// <summary>
        /// Ermittelt die benöigte Anzahl Zeilen für die Tabelle
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private int CalcRows()
        {
            // Must count exactly the rows CalculatePlan writes, because the array is allocated
            // with this size and filled through a running index.
            int result = 0;

            if (Project == null)
                return 0;

            //Feste Zeilen zzgl. Creditpayment Zeilen = Anzahl Kredite
            result = 10 + Project.CreditCount;

            if (Project.HasVatPayment())
                result += 1; //Mehrwertsteuer

            // The caption is counted once even when both reserve and deconstruction rows are
            // present.
            if (Project.HasRepairReserve() || Project.HasDeconstrAndResidual())
                result += 1; //Überschrift

            if (Project.HasRepairReserve())
                result += 1; //Reserve

            if (Project.HasDeconstrAndResidual())
                result += 1; //Rückbau und Restwert

            if (Project.HasTaxPayment())
                result += 3; //Leerzeile, Steuern, Nettocashflow

            // Uses the same visibility switch as CalculatePlan, so hidden-row settings change both
            // the count and the layout together.
            if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                result += 3; //Eigenstromnutzung, Verringerte Bezugskosten, EEG-Umlage

            if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                result += 1; //Direktvermarktung

            return result;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        protected override void CalculatePlan()
        {
            int line = 0;
            int i = 0;

            if (Project == null)
                return;

            // The rows field is refreshed before allocation so that Rows and the tooltip lookup
            // describe the newly built table.
            rows = this.CalcRows();
            //CellData-Array festlegen
            data = new CellData[rows][];

            //Plantabelle ermitteln
            data[line++] = CalcYear();
            data[line++] = this.CalcPeriod();
            data[line++] = CalcInvestmentCostsGross();
            data[line++] = CalcIncome();

            if (Project.Eigenstromnutzung.Direktverbrauch || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
            {
                data[line++] = CalcErloeseEigenstromnutzung();
                data[line++] = CalcVermiedeneStrombezugskosten();
                data[line++] = CalcEegUmlage();
            }

            if (DirektvermarktungEinblenden() || InitKlasse.Init.NichtgefuellteTabellenzeilenSichtbar())
                data[line++] = CalcErloeseDirektvermarktung();

            // Credit rows follow running costs directly and in credit index order, which is the
            // order getToolTipCredit assumes when it adds the index to its offset.
            data[line++] = CalcRunningCostsLiq();

            //Creditpayment
            for (i = 0; i < Project.CreditCount; i++)
                data[line++] = CalcCreditPayment(i);

            if (Project.HasVatPayment())
                data[line++] = CalcVatPayment();

            data[line++] = CalcGrossCashFlowLiq();

            if (Project.HasTaxPayment())
            {
                data[line++] = EmptyRow(); //Leer
                data[line++] = CalcTaxPayment();
                data[line++] = CalcNetCashFlowLiq();
            }

            data[line++] = EmptyRow(); //Leer

            // The caption row is written only when at least one of the two project income rows
            // follows it.
            if (Project.HasRepairReserve() || Project.HasDeconstrAndResidual())
                data[line++] = CaptionRow(StringTable.GetString("ProjectIncome"));

            if (Project.HasRepairReserve())
                data[line++] = CalcRepairReserve();

            if (Project.HasDeconstrAndResidual())
                data[line++] = CalcDeconstrAndResidual();

            data[line++] = CalcLiquidity();
            data[line++] = EmptyRow(); //Leer
            data[line++] = CalcLiquidityAcc();

            // Runs after every row is filled, so the year filter applies uniformly to all rows of
            // the table.
            removeIgnoredYears();
        }
    }
}
