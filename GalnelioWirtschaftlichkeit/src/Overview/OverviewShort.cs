/*
 * Builds a one-page summary of a project's economic figures by filling OverviewBlocks from the
 * Project supplied by the OverviewProject base class. Each Create...Block method reads Project,
 * adds an item for each figure and returns the block. Most figures are added only when they are
 * set, positive or switched on, so the page shrinks for simple projects. Generate calls these
 * builders in a fixed order: six blocks go through AddBlock, the explanation block goes to
 * AddBlockHead and the climate block to AddBlockFoot. Labels and sentence templates come from
 * StringTable keys, and amounts are formatted by Decimal2String with zero decimals.
 */
using System;
using System.Collections.Generic;

using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Overview {

    /// <summary>
    /// A short Implementation of the OverviewControl.OverviewProject, which displays important datapoints on one page.
    /// </summary>
    public class OverviewShort : OverviewProject {
        /// <summary>
        /// The Title used on the page.
        /// </summary>
        public override String Title { get { return StringTable.GetString("overview_title_2"); } }

        /// <summary>
        /// Retrieving one of the blocks contained on the page.
        /// </summary>
        public OverviewBlock CreateKeyDataBlock() {
            // Always adds three items in the same order, with no conditions, unlike the other
            // blocks.
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_1_kWp"));
            block.AddItem(CreateCapValue());
            block.AddItem(CreateCapIkV());
            block.AddItem(CreateDynamicAmort());
            return block;
        }

        private OverviewBlock CreateExplBlock() {
            // Unlike the other blocks, the explanation block and the climate block pass a second
            // number to OverviewBlock, 2 here and 3 there.
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_2_kWp"), 2);
            // Counts the months from the installation month to the end of the year, inclusive; an
            // installation Month of 3 gives 13 - 3 = 10.
            int months = 13 - Project.Installation.Month;
            String value = months.ToString();
            String add = Decimal2String(Project.PaymentEegSum(), 0);
            String text = String.Format(StringTable.GetString("overview_month"), value, add);
            block.AddItem(new OverviewInfo(text));
            // Clears text so that the optional residual and deconstruction sentences below start
            // from empty rather than from the month sentence.
            text = "";
            if (Project.HasResidual()) {
                value = Decimal2String(Project.Installation.InvestmentCosts.Residual, 0);
                text = String.Format(StringTable.GetString("overview_20_years_unload"), value);
            }
            // The deconstruction sentence is appended with a leading space only when
            // deconstruction exists and its year count is not 1.
            if (Project.HasDeconstruction() && Project.DeconstrYears() != 1) {
                value = Project.DeconstrYears().ToString();
                add = Decimal2String(Project.Deconstruction(), 0);
                text += " " + String.Format(StringTable.GetString("overview_deconstruction_instead_unload"), value, add);
            }
            // The combined sentence is added once if either residual or deconstruction applies, so
            // both parts share a single info item.
            if (Project.HasResidual() || Project.HasDeconstruction())
                block.AddItem(new OverviewInfo(text));
            text = StringTable.GetString("overview_25_years_unload");
            if (Project.HasCreditInterest())
                text += " " + String.Format(StringTable.GetString("overview_and_profitable_by"), (Project.Interest(InterestType.Credit) * 100).ToString());
            block.AddItem(new OverviewInfo(text));
            // Only a negative AdditionalOwnCap adds a note; zero or a positive value adds nothing
            // to the block.
            decimal residual = Project.AdditionalOwnCap();
            if (residual < 0) {
                value = Decimal2String(residual, 0);
                text = String.Format(StringTable.GetString("overview_seller_minus"), value);
                block.AddItem(new OverviewInfo(text));
            }
            // This note depends only on HasVatPayment; no other check guards it.
            if (Project.HasVatPayment())
                block.AddItem(new OverviewInfo(StringTable.GetString("overview_mind_deconstruction")));
            return block;
        }

        /// <summary>
        /// Retrieving one of the blocks contained on the page.
        /// </summary>
        public OverviewBlock CreateTechDataBlock() {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_3_kWp"));
            block.AddItem(CreateInstType());
            block.AddItem(CreateInstSize());
            block.AddItem(CreateInstProfit());
            block.AddItem(CreateInstPowerLoss());
            block.AddItem(CreateInstDate());
            block.AddItem(CreateInstDuration());
            // A per-period payment list is preferred; when it is null or empty, the single payment
            // item and the after-payment item are shown instead.
            List<OverviewValue> paymentEegListe = CreateInstPaymentEegListe();
            if (paymentEegListe != null && paymentEegListe.Count > 0) {
                block.AddRange(paymentEegListe);
            }
            else {
                block.AddItem(CreateInstPaymentEeg());
                block.AddItem(CreateInstPaymentAfterEeg());
            }
            if (Project.HasDetailedProfit())
                block.AddItem(new OverviewInfo(StringTable.GetString("grid_170_direct_use"), true));
            if (Project.Eigenstromnutzung.Direktverbrauch) {
                // Direct use adds two items together, the direct use figure and the total saved
                // purchase costs.
                block.AddItem(CreateDirektverbrauch());
                block.AddItem(CreateGesparteStrombezugsKostenTotal());
            }
            if (Project.Eigenstromnutzung.DirektvermarktungsQuote > 0)
                block.AddItem(CreateDirektvermarktung());
            return block;
        }

        /// <summary>
        /// Retrieving one of the blocks contained on the page
        /// </summary>
        public OverviewBlock CreateFinancingBlock() {
            Credit credit;
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_credit_funding"));
            // The subsidy item appears only when the investment cost Type is 0, the same condition
            // that turns on the itemised costs in CreateInvestmentBlock.
            if (Project.Installation.InvestmentCosts.Type == 0)
                block.AddItem(CreateSubsidy());
            // Walks the credit indexes from 0 up to CreditCount and skips any credit lacking a
            // Condition or a Variant, so incomplete credits never reach the page.
            for (int n = 0;n < Project.CreditCount;n++) {
                credit = Project.Financing.GetCredit(n);
                if (credit.Condition != null && credit.Variant != null)
                    block.AddItem(CreateCredit(credit));
            }
            if (Project.OwnCapital() > 0)
                block.AddItem(CreateOwnCapital());
            if (Project.Financing.Interest > 0)
                block.AddItem(CreateInterest());
            if (Project.Financing.HasCreditInterest)
                block.AddItem(CreateCreditInterest());
            return block;
        }

        /// <summary>
        /// Retrieving one of the blocks contained on the page
        /// </summary>
        public OverviewBlock CreateInvestmentBlock() {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_4_kWp"));
            // With investment cost Type 0, each cost component gets its own item, but only when it
            // is greater than zero; other types show only the total.
            if (Project.Installation.InvestmentCosts.Type == 0) {
                if (Project.Installation.InvestmentCosts.Generator > 0)
                block.AddItem(CreateInvestGenerator());
                if (Project.Installation.InvestmentCosts.Inverter > 0)
                block.AddItem(CreateInvestInverter());
                if (Project.Installation.InvestmentCosts.Counter > 0)
                block.AddItem(CreateInvestCounter());
                if (Project.Installation.InvestmentCosts.Connection > 0)
                block.AddItem(CreateInvestConnection());
                if (Project.Installation.InvestmentCosts.Installation > 0)
                block.AddItem(CreateInvestInstallation());
                if (Project.Installation.InvestmentCosts.Misc > 0)
                block.AddItem(CreateInvestMisc());
            }

            // The total is added for every type, so the block always has at least one item.
            block.AddItem(CreateInvestTotCosts());

            return block;
        }

        /// <summary>
        /// Retrieving one of the blocks contained on the page
        /// </summary>
        public OverviewBlock CreateRunningCostsBlock() {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_5_kWp"));
            block.AddItem(CreateCostsTotal());
            // Running cost Type 0 lists each positive component separately; any other type shows a
            // single percentage item in its place.
            if (Project.Installation.RunningCosts.Type == 0) {
                if (Project.Installation.RunningCosts.Repair > 0)
                    block.AddItem(CreateCostsRepair());
                if (Project.Installation.RunningCosts.Service > 0)
                    block.AddItem(CreateCostsService());
                if (Project.Installation.RunningCosts.Counter > 0)
                    block.AddItem(CreateCostsCounter());
                if (Project.Installation.RunningCosts.Rent > 0)
                    block.AddItem(CreateCostsRent());
                if (Project.Installation.RunningCosts.Insurance > 0)
                    block.AddItem(CreateCostsInsurance());
                if (Project.Installation.RunningCosts.Administration > 0)
                    block.AddItem(CreateCostsAdmin());
                if (Project.Installation.RunningCosts.Misc > 0)
                    block.AddItem(CreateCostsMisc());
            }
            else
            {
                block.AddItem(CreateCostsPercentage());
            }
            // Annual increase and repair reserve are shown after the cost items whatever the Type,
            // each only when greater than zero.
            if (Project.Installation != null && Project.Installation.RunningCosts != null && Project.Installation.RunningCosts.AnnualIncrease > 0)
                block.AddItem(CreateAnnualIncrease());
            if (Project.Installation.RunningCosts.RepairReserve > 0)
                block.AddItem(CreateRepairReserve());
            if (Project.HasDetailedRunCosts())
                block.AddItem(new OverviewInfo(StringTable.GetString("overview_percentage_costs"), true));
            if (Project.HasDetailedRepairRes())
                block.AddItem(new OverviewInfo(StringTable.GetString("overview_repair_reserve"), true));
            return block;
        }

        /// <summary>
        /// Retrieving one of the blocks contained on the page
        /// </summary>
        public OverviewBlock CreateTaxBlock() {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_tax_for_firms"));
            // With tax, depreciation and customer type are always shown and income tax only when
            // positive; without tax, a single no-tax item stands in.
            if (Project.Tax.HasTax) {
                block.AddItem(CreateDepreciation());
                block.AddItem(CreateCustomerType());
                if (Project.Tax.IncomeTax > 0)
                    block.AddItem(CreateIncomeTax());
            }
            else {
                block.AddItem(CreateNoTax());
            }
            // The detailed tax note is added whether or not HasTax is true.
            if (Project.HasDetailedTax())
                block.AddItem(new OverviewInfo(StringTable.GetString("overview_profit"),true));
            return block;
        }

        /// <summary>
        /// Retrieving one of the blocks contained on the page
        /// </summary>
        private OverviewBlock CreateClimateBlock() {
            string ct = Decimal2String(Project.Duration(), 0);
            // The production sum is multiplied by the fixed factor 0.0008 and rounded to whole
            // numbers, so a sum of 10000 is shown as 8.
            string prod = Decimal2String(Project.ProductionSum() * (decimal)0.0008, 0);
            OverviewBlock block = new OverviewBlock(StringTable.GetString("overview_double_win"), 3);
            // Both the rounded duration and the scaled production are placed into one sentence
            // template, making this block a single info item.
            string text = string.Format(StringTable.GetString("overview_switizerland_misses_ct"), ct, prod);

            block.AddItem(new OverviewInfo(text));
            return block;
        }

        /// <summary>
        /// Generate all the blocks on the page.
        /// </summary>
        protected override void Generate() {
            // The order of these calls sets the order of the blocks on the page;
            // CreateKeyDataBlock comes last among the AddBlock calls.
            AddBlock(CreateTechDataBlock());
            AddBlock(CreateInvestmentBlock());
            AddBlock(CreateRunningCostsBlock());
            AddBlock(CreateFinancingBlock());
            AddBlock(CreateTaxBlock());
            AddBlock(CreateKeyDataBlock());
            // The explanation and climate blocks are built after the others but are passed to
            // separate head and foot methods rather than AddBlock.
            AddBlockHead(CreateExplBlock());
            AddBlockFoot(CreateClimateBlock());
        }
    }
}
