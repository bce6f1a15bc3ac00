/*
 * Builds the medium-level project overview as a sequence of titled blocks, each filled with value
 * and info items read from the Project. Generate adds the blocks in a fixed order: climate,
 * explanation, investment, key data, technical data, running costs, financing and tax. Each
 * Create…Block method starts a new OverviewBlock with a title looked up in StringTable. It then
 * adds items only when the matching project amount is set or positive, so zero-cost lines and
 * unused options never appear. The methods only read Project and keep no state of their own, so
 * the blocks can be built in any order.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using Galnelio.Wirtschaftlichkeit.Controls;
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Overview {
    /// <summary>
    /// the medium overview. This includes 
    /// <list type="bullet">
    /// <item> climate data </item>
    /// <item> key data </item>
    /// <item> technical data </item>
    /// <item> financing </item>
    /// <item> investment costs </item>
    /// <item> running costs </item>
    /// <item> explanation </item>
    /// <item> tax </item>
    /// </list>
    /// </summary>
    public class OverviewMedium : OverviewProject {

        /// <summary>
        /// The title is looked up again on every read, so it follows the current StringTable
        /// language rather than being cached.
        /// </summary>
        public override string Title {
            get {
                return StringTable.GetString("STR_WDES_OVERVIEW_TITLE_MEDIUM");
            }
        }

        /// <summary>
        /// constructor
        /// </summary>
        public OverviewMedium() {
        }

        /// <summary>
        /// The key data block always holds exactly these five figures, in this order, with no
        /// conditions; the item factories it calls read the current project values.
        /// </summary>
        public OverviewBlock CreateKeyDataBlock() {
            OverviewBlock overviewBlock = null;

            overviewBlock = new OverviewBlock(StringTable.GetString("LBL_OVERVIEW_BLOCK_KEY_DATA"), false);
            overviewBlock.AddItem(CreateCapValue());
            overviewBlock.AddItem(CreateCapIkV());
            overviewBlock.AddItem(CreateDynamicEKR());
            overviewBlock.AddItem(CreateDynamicROI());
            overviewBlock.AddItem(CreateDynamicAmort());

            return overviewBlock;
        }

        /// <summary>
        /// Builds up to five explanation paragraphs. The value, number and digits strings are
        /// reused between paragraphs, so each section must set them before formatting.
        /// </summary>
        private OverviewBlock CreateExplBlock() {

            string value = "";
            string number = "";
            string digits = "";

            OverviewBlock overviewBlock = new OverviewBlock(StringTable.GetString("EXPLANATION_BLOCK"), false);

            // Degression
            int now = 13 - Project.Installation.Month;
            // The count runs from the installation month to the end of that year, including that
            // month: month 1 gives 12 and month 10 gives 13 - 10 = 3. It is inserted into the
            // degression text together with the EEG payment sum, rounded to whole units.
            number = now.ToString();
            digits = DocDataControl.Decimal2String(Project.PaymentEegSum(), 0);
            value = StringTable.GetString("STR_WDES_EXPL_DEGR");
            value = string.Format(value, number, digits);
            overviewBlock.AddItem(new OverviewInfo(value));

            // The reset lets the deconstruction sentence be appended to an empty string when there
            // is no residual value. In that case the paragraph starts with a single space.
            value = "";

            // Bei Verkauf
            if (Project.HasResidual()) {
                // The residual value is rounded to zero decimals before it goes into the localized
                // sentence.
                number = DocDataControl.Decimal2String(Project.Installation.InvestmentCosts.Residual, 0);
                value = StringTable.GetString("STR_WDES_EXPL_RESIDUAL_VALUE");
                value = string.Format(value, number);
            }

            // Bei Rückbaukosten
            if (Project.HasDeconstruction() && Project.DeconstrYears() != 1) {
                int deek = Project.DeconstrYears();
                number = deek.ToString();
                digits = DocDataControl.Decimal2String(Project.Deconstruction(), 0);
                value = value + " " + string.Format(StringTable.GetString("STR_WDES_EXPL_DECONSTR_3"), number, digits);
            }

            // The residual/deconstruction paragraph is added when either option is present. The
            // check here tests only the two flags, not the year count used above.
            if (Project.HasResidual() || Project.HasDeconstruction()) {
                overviewBlock.AddItem(new OverviewInfo(value));
            }

            // Darlehensverzinsung
            value = StringTable.GetString("STR_WDES_EXPL_INTRO");
            // The intro sentence is always added. The fixed-interest sentence follows only for
            // credit interest. The rate is multiplied by 100 to give a percentage and is formatted
            // with plain ToString rather than Decimal2String.
            if (Project.HasCreditInterest()) {
                value = value + " " + string.Format(StringTable.GetString("STR_WDES_EXPL_INTEREST_FIXED"), (Project.Interest(InterestType.Credit) * 100).ToString());
            }
            overviewBlock.AddItem(new OverviewInfo(value));

            // Zusätzlicher Eigenkapitalbedarf
            decimal erNum = Project.AdditionalOwnCap();
            // Only a negative AdditionalOwnCap produces a paragraph, and the negative figure is
            // printed with its sign, rounded to whole units.
            if (erNum < 0) {
                digits = DocDataControl.Decimal2String(erNum, 0);
                value = string.Format(StringTable.GetString("STR_WDES_EXPL_CAP_NEW"), digits);
                overviewBlock.AddItem(new OverviewInfo(value));
            }

            // Mehrwertsteuer
            if (Project.HasVatPayment()) {
                // The VAT note is a fixed text with no figures in it.
                overviewBlock.AddItem(new OverviewInfo(StringTable.GetString("STR_WDES_EXPL_VAT_PAYMENT")));
            }

            return overviewBlock;

        }

        /// <summary>
        /// Technical data always lists type, size, profit, power loss, date and duration. These are
        /// followed by the EEG payment lines and an optional note.
        /// </summary>
        public OverviewBlock CreateTechDataBlock() {

            OverviewBlock overviewBlock = null;

            overviewBlock = new OverviewBlock(StringTable.GetString("LBL_OVERVIEW_BLOCK_TECH_DATA"));
            overviewBlock.AddItem(CreateInstType());

            overviewBlock.AddItem(CreateInstSize());

            overviewBlock.AddItem(CreateInstProfit());

            overviewBlock.AddItem(CreateInstPowerLoss());

            overviewBlock.AddItem(CreateInstDate());

            overviewBlock.AddItem(CreateInstDuration());

            List<OverviewValue> eegValues = CreateInstPaymentEegListe();

            // A non-empty EEG payment list replaces the two single payment lines. A null or empty
            // list falls back to one EEG payment line and one after-EEG payment line.
            if (eegValues != null && eegValues.Count > 0) {
                overviewBlock.AddRange(eegValues);
            } else {
                overviewBlock.AddItem(CreateInstPaymentEeg());

                overviewBlock.AddItem(CreateInstPaymentAfterEeg());
            }

            if (Project.HasDetailedProfit()) {
                overviewBlock.AddItem(new OverviewInfo(StringTable.GetString("LBL_OVERVIEW_DETAILS_INST_PAYMENT_CALC"), true));
            }

            return overviewBlock;
        }

        /// <summary>
        /// Financing items appear only for the parts that are actually used: subsidy, each usable
        /// credit, own capital and the interest lines.
        /// </summary>
        public OverviewBlock CreateFinancingBlock() {
            OverviewBlock overviewBlock = new OverviewBlock(StringTable.GetString("KEY_POTENTIAL_INVESTOR_BLOCK_FINANCING"));

            // The subsidy is hidden when the investment costs are entered as one total. This
            // mirrors the condition in CreateInvestmentBlock.
            if (Project.Installation.InvestmentCosts.Type != InvestmentCostType.Total) {
                overviewBlock.AddItem(CreateSubsidy());
            }

            // Credits are visited by index from 0 to CreditCount - 1. A credit is listed only when
            // both its Condition and its Variant are set, so an incomplete credit is skipped
            // silently.
            for (int i = 0; i < Project.CreditCount; i++) {
                Credit credit = Project.Financing.GetCredit(i);
                if (credit.Condition != null && credit.Variant != null) {
                    overviewBlock.AddItem(CreateCredit(credit));
                }
            }

            // Own capital of zero or less produces no line.
            if (Project.OwnCapital() > 0) {
                overviewBlock.AddItem(CreateOwnCapital());
            }

            // The general financing interest and the credit interest are separate items. Either,
            // both or neither may appear.
            if (Project.Financing.Interest > 0) {
                overviewBlock.AddItem(CreateInterest());
            }

            if (Project.Financing.HasCreditInterest) {
                overviewBlock.AddItem(CreateCreditInterest());
            }


            return overviewBlock;
        }

        /// <summary>
        /// Investment costs list the non-zero components, then always end with the total.
        /// </summary>
        public OverviewBlock CreateInvestmentBlock() {
            OverviewBlock overviewBlock = null;

            overviewBlock = new OverviewBlock(StringTable.GetString("KEY_INVESTMENT_BLOCK"), false);

            // With the Total cost type, the component lines are skipped entirely, and only the
            // total line below is shown.
            if (Project.Installation.InvestmentCosts.Type != InvestmentCostType.Total) {
                // Modul
                if (Project.Installation.InvestmentCosts.Generator > 0) {
                    overviewBlock.AddItem(CreateInvestGenerator());
                }

                // Wechselrichter
                if (Project.Installation.InvestmentCosts.Inverter > 0) {
                    overviewBlock.AddItem(CreateInvestInverter());
                }

                // Zähler
                if (Project.Installation.InvestmentCosts.Counter > 0) {
                    overviewBlock.AddItem(CreateInvestCounter());
                }

                // Netzanschluss
                if (Project.Installation.InvestmentCosts.Connection > 0) {
                    overviewBlock.AddItem(CreateInvestConnection());
                }

                // Anlage
                if (Project.Installation.InvestmentCosts.Installation > 0) {
                    overviewBlock.AddItem(CreateInvestInstallation());
                }

                // Rest
                if (Project.Installation.InvestmentCosts.Misc > 0) {
                    overviewBlock.AddItem(CreateInvestMisc());
                }
            }

            // Gesamtkosten
            overviewBlock.AddItem(CreateInvestTotCosts());

            return overviewBlock;
        }

        /// <summary>
        /// Running costs start with the total. After that comes either a single percentage line or
        /// the non-zero cost components, followed by the increase and reserve lines and the detail
        /// notes.
        /// </summary>
        public OverviewBlock CreateRunningCostsBlock() {
            OverviewBlock overviewBlock = null;

            overviewBlock = new OverviewBlock(StringTable.GetString("KEY_RUNNING_COSTS_BLOCK"), false);

            // Gesamt
            overviewBlock.AddItem(CreateCostsTotal());

            // Prozentuale Kosten
            if (Project.Installation.RunningCosts.Type == RunningCostsType.Percentage) {
                // With percentage-based running costs, the components are not shown individually;
                // the one percentage line stands for all of them.
                overviewBlock.AddItem(CreateCostsPercentage());
            } else {
                // Reparatur
                if (Project.Installation.RunningCosts.Repair > 0) {
                    overviewBlock.AddItem(CreateCostsRepair());
                }

                // Wartung
                if (Project.Installation.RunningCosts.Service > 0) {
                    overviewBlock.AddItem(CreateCostsService());
                }

                // Zählermiete
                if (Project.Installation.RunningCosts.Counter > 0) {
                    overviewBlock.AddItem(CreateCostsCounter());
                }

                // Dachmiete
                if (Project.Installation.RunningCosts.Rent > 0) {
                    overviewBlock.AddItem(CreateCostsRent());
                }

                // Versicherung
                if (Project.Installation.RunningCosts.Insurance > 0) {
                    overviewBlock.AddItem(CreateCostsInsurance());
                }

                // Verwaltung
                if (Project.Installation.RunningCosts.Administration > 0) {
                    overviewBlock.AddItem(CreateCostsAdmin());
                }

                // Sonstiges
                if (Project.Installation.RunningCosts.Misc > 0) {
                    overviewBlock.AddItem(CreateCostsMisc());
                }
            }

            // Jahreserhöhung
            if (Project.Installation != null && Project.Installation.RunningCosts != null && Project.Installation.RunningCosts.AnnualIncrease > 0) {
                // The annual increase line appears only when the increase is positive.
                overviewBlock.AddItem(CreateAnnualIncrease());
            }

            // Reparaturrücklage
            if (Project.Installation.RunningCosts.RepairReserve > 0) {
                // The repair reserve is listed independently of the cost type, whenever it is
                // positive.
                overviewBlock.AddItem(CreateRepairReserve());
            }

            // These notes are added only when detailed running costs or a detailed repair reserve
            // exist.
            if (Project.HasDetailedRunCosts()) {
                overviewBlock.AddItem(new OverviewInfo(StringTable.GetString("LBL_OVERVIEW_DETAILS_RUNCOSTS")));
            }

            if (Project.HasDetailedRepairRes()) {
                overviewBlock.AddItem(new OverviewInfo(StringTable.GetString("LBL_OVERVIEW_DETAILS_REPAIR_RES")));
            }

            return overviewBlock;
        }

        /// <summary>
        /// The tax block shows either the taxed details or a single no-tax line. It then adds the
        /// detailed-tax note if one applies.
        /// </summary>
        public OverviewBlock CreateTaxBlock() {

            OverviewBlock overviewBlock = null;

            overviewBlock = new OverviewBlock(StringTable.GetString("LBL_OVERVIEW_BLOCK_TAX"));
            // With tax, depreciation and customer type are always listed. Income tax is listed
            // only when its rate is positive.
            if (Project.Tax.HasTax) {
                overviewBlock.AddItem(CreateDepreciation());

                // Kundentyp
                overviewBlock.AddItem(CreateCustomerType());

                if (Project.Tax.IncomeTax > 0) {
                    overviewBlock.AddItem(CreateIncomeTax());
                }
            } else {
                overviewBlock.AddItem(CreateNoTax());
            }

            // This note is checked after the branch, so it can appear even for a project without
            // tax.
            if (Project.HasDetailedTax()) {
                overviewBlock.AddItem(new OverviewInfo(StringTable.GetString("LBL_OVERVIEW_TAX_INFO")));
            }

            return overviewBlock;
        }

        /// <summary>
        /// The climate block holds one sentence built from the project duration and a figure
        /// derived from total production.
        /// </summary>
        public OverviewBlock CreateClimateBlock() {
            OverviewBlock overviewBlock = null;

            string duration = DocDataControl.Decimal2String(Project.Duration(), 0);
            // Total production is multiplied by 0.0008 and rounded to zero decimals. For example,
            // a production sum of 250,000 gives 200.
            string co2Euro = DocDataControl.Decimal2String(Project.ProductionSum() * 0.0008m, 0);

            overviewBlock = new OverviewBlock(StringTable.GetString("KEY_VALUE_BLOCK_ENV"), false);
            // The format string receives the duration as its first argument and the derived figure
            // as its second, so the placeholder order in the resource must match.
            string value = String.Format(StringTable.GetString("STR_WDES_OVERVIEW_TECH_CO2_ESP"), duration, co2Euro);
            overviewBlock.AddItem(new OverviewInfo(value));

            return overviewBlock;
        }


        /// <summary>
        /// creates the overview
        /// </summary>
        protected override void Generate() {

            // Climate Block
            AddBlock(CreateClimateBlock());

            // Explanation Block
            AddBlock(CreateExplBlock());

            // Investment Block
            AddBlock(CreateInvestmentBlock());

            // Key Data Block
            AddBlock(CreateKeyDataBlock());

            // Technical Data Block
            AddBlock(CreateTechDataBlock());

            // Running Costs Block
            AddBlock(CreateRunningCostsBlock());

            // Financing Block
            AddBlock(CreateFinancingBlock());

            // Tax Block
            AddBlock(CreateTaxBlock());
        }
    }
}
