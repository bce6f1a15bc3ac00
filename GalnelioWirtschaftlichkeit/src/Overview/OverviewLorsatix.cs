/*
 * Builds the economic overview for a Lorsatix project as a series of OverviewBlock sections filled
 * from the inherited Project. Generate fixes the layout: an explanation block as the head, six
 * content blocks in a set order, and a climate block as the foot. Each Create...Block method
 * creates a titled block from a StringTable key and appends items from inherited item factories.
 * Many items are added only when their underlying amount is positive or a Project flag applies, so
 * the sections shrink to what the project actually uses. Numbers in free texts are formatted with
 * zero decimals before being inserted into localized format strings.
 */
namespace Galnelio.Wirtschaftlichkeit.Overview
{
    using Galnelio.Helper;
    using Galnelio.Wirtschaftlichkeit.Controls;
    using Galnelio.Wirtschaftlichkeit.Data;
    using System;
    using System.Collections.Generic;
    using System.Windows.Forms;

    public class OverviewLorsatix : OverviewProject
    {
        /// <summary>
        /// The heading text comes from StringTable, so it follows the active language.
        /// </summary>
        public override string Title
        {
            get
            {
                return StringTable.GetString("Overview.Title.Lorsatix");
            }
        }

        public OverviewLorsatix() : base()
        {
        }

        /// <summary>
        /// Adds all five key figures unconditionally and in a fixed order: capital value, capital
        /// value per IkV, dynamic EKR, dynamic ROI and dynamic amortisation.
        /// </summary>
        public OverviewBlock CreateKeyDataBlock()
        {
            OverviewBlock block;

            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.KeyData"), false);

            block.AddItem(CreateCapValue());
            block.AddItem(CreateCapIkV());
            block.AddItem(CreateDynamicEKR());
            block.AddItem(CreateDynamicROI());
            block.AddItem(CreateDynamicAmort());

            return block;
        }

        /// <summary>
        /// Collects explanatory sentences for the head of the overview; each sentence is a separate
        /// OverviewInfo, and several appear only when their condition holds.
        /// </summary>
        private OverviewBlock CreateExplBlock()
        {
            string value;
            string content;
            string numberText;
            decimal costs;
            int months;
            int years;
            OverviewBlock block;

            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.Explication"), 3);

            // Counts the months from the installation month through December, including the
            // installation month itself. For example, Month 10 gives 3 and Month 1 gives 12.
            months = 13 - Project.Installation.Month;
            numberText = months.ToString();
            value = DocDataControl.Decimal2String(Project.PaymentEegSum(), 0);
            content = string.Format(StringTable.GetString("Overview.GridSold.ProductionSold"), numberText, value);
            block.AddItem(new OverviewInfo(content));

            // Resets content so that the residual and deconstruction texts build one combined
            // sentence, joined with "; ".
            content = "";
            if ( Project.HasResidual() )
            {
                numberText = Decimal2String(Project.Installation.InvestmentCosts.Residual, 0);
                content = string.Format(StringTable.GetString("Overview.VarContent.Residual"), numberText);
            }
            // A deconstruction text is appended only when the deconstruction period is not exactly
            // one year.
            if ( Project.HasDeconstruction() && Project.DeconstrYears() != 1 )
            {
                years = Project.DeconstrYears();
                numberText = years.ToString();
                value = Decimal2String(Project.Deconstruction(), 0);
                content = content + "; " + string.Format(StringTable.GetString("Overview.VarContent.Deconstruction"), numberText, value);
            }
            if ( Project.HasResidual() || Project.HasDeconstruction() )
            {
                block.AddItem(new OverviewInfo(content));
            }

            // The general interest sentence is always added. The credit interest rate is appended
            // as a percentage by multiplying the rate by 100 and writing it with plain ToString
            // rather than Decimal2String.
            content = StringTable.GetString("Overview.VarContent.Interest");
            if ( Project.HasCreditInterest() )
            {
                content = content + "; " + string.Format(StringTable.GetString("Overview.Interest.Credit"), (Project.Interest(InterestType.Credit) * 100).ToString());
            }
            block.AddItem(new OverviewInfo(content));

            // Only a negative additional own capital amount produces a sentence; zero and positive
            // values add nothing.
            costs = Project.AdditionalOwnCap();
            if ( costs < 0 )
            {
                numberText = Decimal2String(costs, 0);
                content = string.Format(StringTable.GetString("Overview.VarContent.OwnCap"), numberText);
                block.AddItem(new OverviewInfo(content));
            }

            if ( Project.HasVatPayment() )
            {
                content = StringTable.GetString("Overview.VatPayment.Yes");
                block.AddItem(new OverviewInfo(content));
            }

            return block;
        }

        /// <summary>
        /// Always lists the six installation items: type, size, profit, power loss, date and
        /// duration. After them come the EEG payment figures.
        /// </summary>
        public OverviewBlock CreateTechDataBlock()
        {
            OverviewBlock block;
            List<OverviewValue> valueList;

            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.TechData"));

            block.AddItem(CreateInstType());
            block.AddItem(CreateInstSize());
            block.AddItem(CreateInstProfit());
            block.AddItem(CreateInstPowerLoss());
            block.AddItem(CreateInstDate());
            block.AddItem(CreateInstDuration());

            // A non-empty per-period EEG payment list replaces the two single payment items. A
            // null or empty list falls back to the payment during EEG and the payment after EEG.
            valueList = CreateInstPaymentEegListe();
            if ( valueList != null && valueList.Count > 0 )
            {
                block.AddRange(valueList);
            }
            else
            {
                block.AddItem(CreateInstPaymentEeg());
                block.AddItem(CreateInstPaymentAfterEeg());
            }

            // The note about detailed profit data is appended last, after all value items.
            if ( Project.HasDetailedProfit() )
            {
                block.AddItem(new OverviewInfo(StringTable.GetString("Overview.OverviewBlock.ProfitText1"), true));
            }

            return block;
        }

        /// <summary>
        /// Lists each usable credit in index order, then own capital, interest and credit interest
        /// when they apply.
        /// </summary>
        public OverviewBlock CreateFinancingBlock()
        {
            int i;
            Credit credit;
            OverviewBlock block;

            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.Financing"));

            for ( i = 0; i < Project.CreditCount; i++ )
            {
                credit = Project.Financing.GetCredit(i);
                // Credits without a Condition or without a Variant are skipped, so CreateCredit
                // only ever receives credits that have both.
                if ( credit.Condition == null )
                {
                    continue;
                }
                if ( credit.Variant == null )
                {
                    continue;
                }

                block.AddItem(CreateCredit(credit));
            }

            if ( Project.OwnCapital() > 0 )
            {
                block.AddItem(CreateOwnCapital());
            }
            if ( Project.Financing.Interest > 0 )
            {
                block.AddItem(CreateInterest());
            }
            // Checks the Financing flag here, whereas the explanation block checks
            // Project.HasCreditInterest().
            if ( Project.Financing.HasCreditInterest )
            {
                block.AddItem(CreateCreditInterest());
            }

            return block;
        }

        /// <summary>
        /// In detailed mode, each cost component is shown only when it is positive. The total is
        /// added in every mode, so a non-detailed project shows only the total.
        /// </summary>
        public OverviewBlock CreateInvestmentBlock()
        {
            OverviewBlock block;

            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.Investment"), false);

            if ( Project.Installation.InvestmentCosts.Type == InvestmentCostType.Detailed )
            {
                if ( Project.Installation.InvestmentCosts.Generator > 0 )
                {
                    block.AddItem(CreateInvestGenerator());
                }
                if ( Project.Installation.InvestmentCosts.Inverter > 0 )
                {
                    block.AddItem(CreateInvestInverter());
                }
                if ( Project.Installation.InvestmentCosts.Counter > 0 )
                {
                    block.AddItem(CreateInvestCounter());
                }
                if ( Project.Installation.InvestmentCosts.Connection > 0 )
                {
                    block.AddItem(CreateInvestConnection());
                }
                if ( Project.Installation.InvestmentCosts.Installation > 0 )
                {
                    block.AddItem(CreateInvestInstallation());
                }
            }

            block.AddItem(CreateInvestTotCosts());

            return block;
        }

        /// <summary>
        /// The total always comes first. It is followed either by the positive detailed components
        /// or, in other modes, by the single percentage item.
        /// </summary>
        public OverviewBlock CreateRunningCostsBlock()
        {
            OverviewBlock block;

            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.RunningCosts"), false);

            block.AddItem(CreateCostsTotal());

            if ( Project.Installation.RunningCosts.Type == RunningCostsType.Detailed )
            {
                if ( Project.Installation.RunningCosts.Repair > 0 )
                {
                    block.AddItem(CreateCostsRepair());
                }
                if ( Project.Installation.RunningCosts.Service > 0 )
                {
                    block.AddItem(CreateCostsService());
                }
                if ( Project.Installation.RunningCosts.Counter > 0 )
                {
                    block.AddItem(CreateCostsCounter());
                }
                if ( Project.Installation.RunningCosts.Rent > 0 )
                {
                    block.AddItem(CreateCostsRent());
                }
                if ( Project.Installation.RunningCosts.Insurance > 0 )
                {
                    block.AddItem(CreateCostsInsurance());
                }
                if ( Project.Installation.RunningCosts.Administration > 0 )
                {
                    block.AddItem(CreateCostsAdmin());
                }
                if ( Project.Installation.RunningCosts.Misc > 0 )
                {
                    block.AddItem(CreateCostsMisc());
                }
            }

            else
            {
                block.AddItem(CreateCostsPercentage());
            }

            if ( Project.Installation != null && Project.Installation.RunningCosts != null )
            {
                // The annual increase is listed only when it is above zero.
                if ( Project.Installation.RunningCosts.AnnualIncrease > 0 )
                {
                    block.AddItem(CreateAnnualIncrease());
                }
            }
            // The repair reserve is listed only when positive.
            if ( Project.Installation.RunningCosts.RepairReserve > 0 )
            {
                block.AddItem(CreateRepairReserve());
            }

            // The detailed running-costs note (RunCostsText2) is added before the detailed
            // repair-reserve note (RunCostsText1). Each is added independently when its Project
            // flag is set.
            if ( Project.HasDetailedRunCosts() )
            {
                block.AddItem(new OverviewInfo(StringTable.GetString("Overview.OverviewBlock.RunCostsText2")));
            }
            if ( Project.HasDetailedRepairRes() )
            {
                block.AddItem(new OverviewInfo(StringTable.GetString("Overview.OverviewBlock.RunCostsText1")));
            }

            return block;
        }

        /// <summary>
        /// With tax enabled, the block shows depreciation and customer type, plus income tax when
        /// positive. Without tax it shows a single no-tax item. The detailed-tax note can follow in
        /// either case.
        /// </summary>
        public OverviewBlock CreateTaxBlock()
        {
            OverviewBlock block;
            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.Tax"));

            if ( Project.Tax.HasTax )
            {
                block.AddItem(CreateDepreciation());
                block.AddItem(CreateCustomerType());

                if ( Project.Tax.IncomeTax > 0 )
                {
                    block.AddItem(CreateIncomeTax());
                }
            }
            else
            {
                block.AddItem(CreateNoTax());
            }

            if ( Project.HasDetailedTax() )
            {
                block.AddItem(new OverviewInfo(StringTable.GetString("Overview.OverviewBlock.TaxText1")));
            }

            return block;
        }

        public OverviewBlock CreateClimateBlock()
        {
            string value;
            string durationText;
            string numberText;
            OverviewBlock block;

            // The duration and the production sum scaled by 0.0008 are both rounded to whole
            // numbers for the text. For example, a production sum of 50000 gives 40.
            durationText = Decimal2String(Project.Duration(), 0);
            numberText = Decimal2String(Project.ProductionSum() * 0.0008m, 0);

            block = new OverviewBlock(StringTable.GetString("Overview.OverviewBlock.Climate"), 3);

            value = string.Format(StringTable.GetString("Overview.VarContent.EmissionPV"), durationText, numberText);
            block.AddItem(new OverviewInfo(value));
            return block;
        }

        /// <summary>
        /// The order of calls sets the order in the output: the explanation block goes to the head,
        /// six content blocks follow in sequence, and the climate block goes to the foot.
        /// </summary>
        protected override void Generate()
        {
            AddBlockHead(CreateExplBlock());

            AddBlock(CreateInvestmentBlock());
            AddBlock(CreateKeyDataBlock());
            AddBlock(CreateTechDataBlock());
            AddBlock(CreateRunningCostsBlock());
            AddBlock(CreateFinancingBlock());
            AddBlock(CreateTaxBlock());

            AddBlockFoot(CreateClimateBlock());
        }
    }
}
