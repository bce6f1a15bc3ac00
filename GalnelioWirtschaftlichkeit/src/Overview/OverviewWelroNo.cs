/*
 * Builds the yield overview of a project as a set of titled blocks. Each block method reads
 * figures from the inherited Project and adds a value or info line only when the data calls for
 * it, such as a positive cost, a credit with its condition and variant set, or tax being enabled.
 * Generate is the entry point: it puts the climate block in the footer and the explanation block
 * in the header, then adds the technical, investment, key data, running costs, financing and tax
 * blocks in that order.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Controls;

namespace Galnelio.Wirtschaftlichkeit.Overview
{
    /// <summary>
    /// Projektübersicht Rendite
    /// </summary>
    public class OverviewWelroNo : OverviewProject
    {
        /// <summary>
        /// The title is looked up in the string table on every access rather than stored.
        /// </summary>
        public override string Title { get { return StringTable.GetString("ModuleNameWelroNo"); } }

        /// <summary>
        /// Standardkonstruktor
        /// </summary>
        public OverviewWelroNo()
            : base()
        {
        }

        /// <summary>
        /// Zusammenfassungsblock erstellen
        /// </summary>
        /// <returns>Übersichtsblock Zusammenfassung</returns>
        public OverviewBlock CreateKeyDataBlock()
        {
            // Items appear in the order they are added: the four capital and return figures and
            // amortisation first, then own consumption and direct marketing.
            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewKeyDataTitle"), false);
            block.AddItem(CreateCapValue());
            block.AddItem(CreateCapIkV());
            block.AddItem(CreateDynamicEKR());
            block.AddItem(CreateDynamicROI());
            block.AddItem(CreateDynamicAmort());

            block.AddItem(CreateOwnConsumption());
            block.AddItem(CreateDirektVermartkung());

            return block;
        }

        /// <summary>
        /// Abrechnungsblock (Explanation) erstellen
        /// </summary>
        /// <returns>Übersichtsblock Zusammenfassung</returns>
        private OverviewBlock CreateExplBlock()
        {
            // These four strings are reused for different texts further down, so each one must be
            // set again before it is used a second time.
            string name = "";
            string val = "";
            string bz = "";
            string val1 = "";

            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewExplanationTitle"), 3);

            // Abschlagszahlungen
            for (int i = 1; i < Project.Installation.PaymentDetail.Count; i++)
            {
                // Finds the first payment detail whose text differs from entry 0, which is why the
                // loop starts at index 1. Details A, A, B give val = "2". If all entries match, or
                // there is at most one, val stays empty.
                if (!Project.Installation.PaymentDetail[0].ToString().Equals(Project.Installation.PaymentDetail[i].ToString()))
                {
                    val = i.ToString(CultureInfo.InvariantCulture);
                    break;
                }
            }

            // Counts the months from the installation month to the end of the year, inclusive.
            // Month 4 gives "9" and month 12 gives "1".
            bz = (13 - Project.Installation.Month).ToString();

            // EEG
            val1 = DocDataControl.Decimal2String(Project.PaymentEegSum(), 0);

            // The format string gets three values: the index of the first differing payment, the
            // remaining months, and the EEG payment sum rounded to whole units.
            name = String.Format(StringTable.GetString("Invest.Prep.Payment.EegPayment"), val, bz, val1);

            block.AddItem(new OverviewInfo(name));

            // capital is set only in the residual branch here, and is later reused for the
            // additional own capital.
            decimal capital;
            if (Project.HasResidual())
            {
                capital = Project.Installation.InvestmentCosts.Residual;
                bz = DocDataControl.Decimal2String(capital, 0);
                name = StringTable.GetString("InfoResidual");
                name = String.Format(name, bz);
            }
            else
            {
                // Without a residual, name is cleared so that the deconstruction text below is
                // appended to an empty string, which leaves it with a leading space.
                name = "";
            }

            // The deconstruction text is added only when the number of deconstruction years is not
            // 1. The line is still added below whenever a residual or deconstruction exists, so
            // one deconstruction year with no residual gives an empty info line.
            if (Project.HasDeconstruction() && Project.DeconstrYears() != 1)
            {
                int perYear = Project.DeconstrYears();
                bz = DocDataControl.Decimal2String(Project.Deconstruction(), 0);
                name = name + " " + String.Format(StringTable.GetString("InfoDeconstruction"), perYear.ToString(), bz);

            }
            if (Project.HasResidual() || Project.HasDeconstruction())
            {
                block.AddItem(new OverviewInfo(name));
            }

            // The interest line is always added. The rate is appended only when credit interest
            // exists.
            name = StringTable.GetString("InfoInterest");
            if (Project.HasCreditInterest())
            {
                // The interest is multiplied by 100 so that a fraction such as 0.035 shows as 3.5.
                // ToString without a culture uses the current culture's formatting.
                name = name + " " + String.Format(StringTable.GetString("Invest.Prep.Interest.InterestPercent"), (Project.Interest(InterestType.Credit) * 100).ToString());
            }
            block.AddItem(new OverviewInfo(name));

            capital = Project.AdditionalOwnCap();
            // Only a negative additional own capital produces a line, formatted without decimals.
            // Zero or a positive value adds nothing.
            if (capital < 0)
            {
                val = DocDataControl.Decimal2String(capital, 0);
                name = String.Format(StringTable.GetString("InfoAdditionalOwnCap"), val);
                block.AddItem(new OverviewInfo(name));
            }

            if (Project.HasVatPayment())
            {
                block.AddItem(new OverviewInfo(StringTable.GetString("InfoContactVat")));
            }

            return block;
        }

        /// <summary>
        /// Basisdatenblock erstellen
        /// </summary>
        /// <returns>Übersichtsblock Basisdaten</returns>
        public OverviewBlock CreateTechDataBlock()
        {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewTechDeclTitle"));

            block.AddItem(CreateInstType());
            block.AddItem(CreateInstSize());
            block.AddItem(CreateInstProfit());
            block.AddItem(CreateInstPowerLoss());
            block.AddItem(CreateInstDate());
            block.AddItem(CreateInstDuration());
            // A non-empty list of EEG payment values replaces the single EEG and after-EEG lines.
            // A null or empty list falls back to those two lines.
            List<OverviewValue> flist = CreateInstPaymentEegListe();
            if (flist != null && flist.Count > 0)
            {
                block.AddRange(flist);
            }
            else
            {
                block.AddItem(CreateInstPaymentEeg());
                block.AddItem(CreateInstPaymentAfterEeg());
            }
            // The hint about payment after the EEG period appears whenever detailed profit data
            // exists, whichever payment lines were added above.
            if (Project.HasDetailedProfit())
            {
                block.AddItem(new OverviewInfo(@StringTable.GetString("EEGPaymentAfterPeriodeType"),true));
            }
            return block;
        }

        /// <summary>
        /// Finanzierungsblock erstellen
        /// </summary>
        /// <returns>Übersichtsblock Finanzierung</returns>
        public OverviewBlock CreateFinancingBlock()
        {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewFinancingTitle"));

            Credit cre;
            // Credits are read by index up to CreditCount. A credit missing either its condition
            // or its variant is left out without a line.
            for (int i = 0; Project.CreditCount > i; i++)
            {
                cre = Project.Financing.GetCredit(i);

                if (cre.Condition != null && cre.Variant != null)
                {
                    block.AddItem(CreateCredit(cre));
                }
            }

            // Own capital, the interest rate and the credit interest each get a line only when
            // positive or flagged, so a block with no usable credits can end up with only a title.
            if (Project.OwnCapital() > 0)
            {
                block.AddItem(CreateOwnCapital());
            }

            if (Project.Financing.Interest > 0)
            {
                block.AddItem(CreateInterest());
            }

            if (Project.Financing.HasCreditInterest)
            {
                block.AddItem(CreateCreditInterest());
            }

            return block;
        }

        /// <summary>
        /// Investitionsblock erstellen
        /// </summary>
        /// <returns>Übersichtsblock Investition</returns>
        public OverviewBlock CreateInvestmentBlock()
        {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewInvestTitle"));

            // Single cost items are listed only for the detailed cost type, and only those above
            // zero. The total is added in every case.
            if (Project.Installation.InvestmentCosts.Type == InvestmentCostType.Detailed)
            {
                if (Project.Installation.InvestmentCosts.Generator > 0)
                {
                    block.AddItem(CreateInvestGenerator());
                }
                if (Project.Installation.InvestmentCosts.Inverter > 0)
                {
                    block.AddItem(CreateInvestInverter());
                }
                if (Project.Installation.InvestmentCosts.Counter > 0)
                {
                    block.AddItem(CreateInvestCounter());
                }
                if (Project.Installation.InvestmentCosts.Connection > 0)
                {
                    block.AddItem(CreateInvestConnection());
                }
                if (Project.Installation.InvestmentCosts.Installation > 0)
                {
                    block.AddItem(CreateInvestInstallation());
                }
            }

            block.AddItem(CreateInvestTotCosts());

            return block;
        }

        /// <summary>
        /// Kostenblock erstellen
        /// </summary>
        /// <returns>Übersichtsblock Zusammenfassung</returns>
        public OverviewBlock CreateRunningCostsBlock()
        {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewCostTitle"));

            // The total always comes first, followed by either the detailed items or the
            // percentage line.
            block.AddItem(CreateCostsTotal());

            switch (Project.Installation.RunningCosts.Type)
            {
                case RunningCostsType.Detailed:
                    if (Project.Installation.RunningCosts.Repair > 0)
                    {
                        block.AddItem(CreateCostsRepair());
                    }
                    if (Project.Installation.RunningCosts.Service > 0)
                    {
                        block.AddItem(CreateCostsService());
                    }
                    if (Project.Installation.RunningCosts.Counter > 0)
                    {
                        block.AddItem(CreateCostsCounter());
                    }
                    if (Project.Installation.RunningCosts.Rent > 0)
                    {
                        block.AddItem(CreateCostsRent());
                    }
                    if (Project.Installation.RunningCosts.Insurance > 0)
                    {
                        block.AddItem(CreateCostsInsurance());
                    }
                    if (Project.Installation.RunningCosts.Administration > 0)
                    {
                        block.AddItem(CreateCostsAdmin());
                    }
                    break;
                // Any type other than Detailed shows the costs as a percentage line instead of
                // single items.
                default:
                    block.AddItem(CreateCostsPercentage());
                    break;
            }

            // The annual increase line is added only when it is above zero.
            if (Project.Installation != null && Project.Installation.RunningCosts != null && Project.Installation.RunningCosts.AnnualIncrease > 0)
            {
                block.AddItem(CreateAnnualIncrease());
            }

            if (Project.Installation.RunningCosts.RepairReserve > 0)
            {
                block.AddItem(CreateRepairReserve());
            }

            // The two hints are independent and can both appear after the cost lines.
            if (Project.HasDetailedRunCosts())
            {
                block.AddItem(new OverviewInfo(StringTable.GetString("InfoDetailedRunCosts")));
            }

            if (Project.HasDetailedRepairRes())
            {
                block.AddItem(new OverviewInfo(StringTable.GetString("InfoDetailedRepairRes")));
            }

            return block;
        }

        /// <summary>
        /// Steuerblock erstellen
        /// </summary>
        /// <returns>Übersichtsblock Steuern</returns>
        public OverviewBlock CreateTaxBlock()
        {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewTaxTitle"));

            // With tax enabled, depreciation and customer type are always shown and income tax
            // only when positive. Without tax, a single no-tax line is shown instead.
            if (Project.Tax.HasTax)
            {
                block.AddItem(CreateDepreciation());

                block.AddItem(CreateCustomerType());

                if (Project.Tax.IncomeTax > 0)
                {
                    block.AddItem(CreateIncomeTax());
                }
            }
            else
            {
                block.AddItem(CreateNoTax());
            }

            // The decline note depends only on HasDetailedTax, so it can appear even when tax is
            // disabled.
            if (Project.HasDetailedTax())
            {
                block.AddItem(new OverviewInfo(@StringTable.GetString("OverviewTaxDecline")));
            }
            return block;
        }

        public OverviewBlock CreateClimateBlock()
        {
            OverviewBlock block = new OverviewBlock(StringTable.GetString("OverviewClimateTitle"), 3);
            string val = DocDataControl.Decimal2String(Project.Duration(),0);
            // The production sum is multiplied by 0.0008 and rounded to whole units. A sum of
            // 50000 gives "40", which goes into the text together with the duration.
            string val1 = DocDataControl.Decimal2String((Project.ProductionSum() * 0.0008m), 0);
            string name = String.Format(StringTable.GetString("OverviewClimateBlockLine1"), val, val1);

            block.AddItem(new OverviewInfo(name));

            return block;
        }

        #region Hilfsmethoden

        /// <summary>
        /// The climate and explanation blocks are placed with their own foot and head methods. The
        /// other six are added in this order, which sets the order they appear in.
        /// </summary>
        protected override void Generate()
        {
            AddBlockFoot(CreateClimateBlock());
            AddBlockHead(CreateExplBlock());
            AddBlock(CreateTechDataBlock());
            AddBlock(CreateInvestmentBlock());
            AddBlock(CreateKeyDataBlock());
            AddBlock(CreateRunningCostsBlock());
            AddBlock(CreateFinancingBlock());
            AddBlock(CreateTaxBlock());
        }

        #endregion
    }
}
