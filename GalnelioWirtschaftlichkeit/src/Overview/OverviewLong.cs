/*
 * Builds a long project overview as a series of OverviewBlock sections filled with labelled
 * OverviewValue and OverviewInfo items, with labels and units looked up from StringTable by key.
 * Generate adds five top-level blocks in a fixed order: technical data, investment costs,
 * financing, running costs and taxes. The financing block nests one block per credit and an
 * own-capital block. Per-year detail tables held in Hashtables are rendered by AddDetailValues,
 * which sorts their entries with this class's own IComparer implementation so that the years
 * appear in ascending order. Most figures come from the shared Project data and are formatted to a
 * fixed number of decimal places before display.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using Galnelio.Wirtschaftlichkeit.Controls;
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Overview
{
  /// <summary>
	///   Projektübersicht.
	/// </summary>
	public class OverviewLong : OverviewProject, IComparer
	{
    /// <summary>
		///   Ruft den Titel ab.
		/// </summary>
		public override string Title
    {
      // The title is looked up in the string table on every read rather than being cached.
      get { return StringTable.GetString("041055"); }
    }


    /// <summary>
		///   Erstellt eine Übersicht beim Aufrufen.
		/// </summary>
		public OverviewLong()
    {
    }

    #region Methoden
    /// <summary>
    /// Adds the detail values.
    /// </summary>
    /// <param name="table">The table.</param>
    /// <param name="title">The title.</param>
    /// <param name="unit">The unit.</param>
    /// <param name="block">The block.</param>
    private void AddDetailValues(Hashtable table, string title, string unit, OverviewBlock block)
    {
      string key;
      string value;
      IEnumerator enu;

      // Copying the Hashtable into an ArrayList gives DictionaryEntry elements, because that is
      // what enumerating a Hashtable yields. Hashtable order is undefined, so sorting with this
      // class's Compare puts the int keys in ascending order before they are displayed.
      ArrayList list = new ArrayList(table);
      list.Sort(this);
      enu = list.GetEnumerator();
      while (enu.MoveNext())
      {
        DictionaryEntry kvp = (DictionaryEntry) enu.Current;
        // Entries whose value is zero are skipped, so a table holding only zeros adds nothing to
        // the block. Unboxing with the decimal cast throws if a value was stored as any other
        // numeric type.
        if (((decimal)kvp.Value) != 0)
        {
          // The key is treated as a one-based year index relative to the installation year. With
          // installation year Y, key 1 is labelled Y and key 3 is labelled Y + 2. The label is the
          // title followed by two string-table fragments that surround the year.
          key = title + StringTable.GetString("011670") + ((int)kvp.Key + Project.Installation.Year - 1).ToString() +
                StringTable.GetString("012760");
          // Every detail value is shown with two decimals, and the caller's unit key is passed
          // through unchanged.
          value = DocDataControl.Decimal2String((decimal)kvp.Value, 2);
          block.AddItem(new OverviewValue(key, value, unit));
        }
      }
    }
    #endregion

    #region Block Kennzahlen
    /// <summary>
    /// Erstellt den Kennzahlen-Block.
    /// </summary>
    /// <returns>Der erstellte Block.</returns>
    public OverviewBlock CreateKeyDataBlock()
    {
      // Six key figures are added in a fixed order, each built by a Create helper. No condition
      // decides whether an item is included.
      OverviewBlock block = new OverviewBlock(StringTable.GetString("040588"));

      block.AddItem(CreateCapValue());
      block.AddItem(CreateCapIkV());
      block.AddItem(CreateDynamicEKR());
      block.AddItem(CreateDynamicROI());
      block.AddItem(CreateDynamicAmort());
      block.AddItem(CreateOwnConsumption());

      return block;
    }
    #endregion

    #region Block Technische Auswertung (für Solaranlagen)
    /// <summary>
    /// Erstellt den Technische-Auswertungs-Block.
    /// </summary>
    /// <returns>Der erstellte Block.</returns>
    private OverviewBlock CreateTechDataBlock()
    {
      var block = new OverviewBlock(StringTable.GetString("040608"));

      block.AddItem(CreateInstType());
      block.AddItem(CreateInstSize());
      block.AddItem(CreateInstProfit());
      // The power-loss row appears only when an installation exists and its PowerLoss is positive.
      // The other rows in this block are added unconditionally.
      if (Project.Installation != null)
      {
        if (Project.Installation.PowerLoss > 0)
        {
          block.AddItem(CreateInstPowerLoss());
        }
      }
      block.AddItem(CreateInstDate());
      block.AddItem(CreateInstDuration());
      block.AddItem(CreateInstPaymentEeg());
      block.AddItem(CreateInstPaymentAfterEeg());
      block.AddItem(CreateInstPaymentEegSum());
      // These two dynamic figures also appear in the key-data block, so the same values can show
      // up in both places.
      block.AddItem(CreateDynamicEKR());
      block.AddItem(CreateDynamicROI());
      // The trailing note is added only when the project has detailed profit data. It is passed
      // true as its second argument.
      if (Project.HasDetailedProfit())
      {
        block.AddItem(new OverviewInfo(StringTable.GetString("040622"), true));
      }
      return block;
    }
    #endregion

    #region Block Kreditaufnahme
    /// <summary>
    /// Erstellt einen Darlehen-Block.
    /// </summary>
    /// <param name="project">Das Projekt.</param>
    /// <param name="creditNum">Die Nummer des Darlehens.</param>
    /// <returns>Der erstellte Block oder <c>null</c>.</returns>
    private OverviewBlock CreateCreditBlock(Project project, int creditNum)
    {
      OverviewBlock block;
      string value;
      string value2;
      int year;

      // This method returns null for a missing project, credit, variant or condition. In each of
      // these cases the caller receives null instead of an exception.
      if (project == null)
      {
        return null;
      }

      Credit creditCondition = project.Financing.GetCredit(creditNum);

      if (creditCondition == null)
      {
        return null;
      }
      if (creditCondition.Variant == null)
      {
        return null;
      }
      if (creditCondition.Condition == null)
      {
        return null;
      }
      // The block title is the credit's name as resolved by the project for this index.
      block = new OverviewBlock(project.GetCreditName(creditNum));

      value = creditCondition.Variant.Interest.ToString();
      block.AddItem(new OverviewValue(StringTable.GetString("011934"), value, StringTable.GetString("011940")));

      // The start year is the credit's Year offset added to the installation year. An offset of 0
      // gives the installation year itself, unlike AddDetailValues, which subtracts 1 from its
      // key.
      year = creditCondition.Year + Project.Installation.Year;
      value = year.ToString();
      block.AddItem(new OverviewValue(StringTable.GetString("011848"), value));

      // The payout is shown with one decimal and the amount with none, each with its own unit key.
      value = Decimal2String(creditCondition.Condition.Payout, 1);
      block.AddItem(new OverviewValue(StringTable.GetString("011880"), value, StringTable.GetString("011940")));

      value = Decimal2String(creditCondition.Amount, 0);
      block.AddItem(new OverviewValue(StringTable.GetString("011956"), value, StringTable.GetString("012222")));

      // An amortisation method other than these two produces an empty value, but the row is still
      // added.
      if (creditCondition.Condition.AmortisationMethod == AmortisationMethod.Annuity)
      {
        value = StringTable.GetString("011920");
      }
      else if (creditCondition.Condition.AmortisationMethod == AmortisationMethod.Retainage)
      {
        value = StringTable.GetString("011922");
      }
      else
      {
        value = "";
      }
      block.AddItem(new OverviewValue(StringTable.GetString("011904"), value));

      // Decimal equality is exact, so the frequency must equal one of these literals exactly to
      // get a text. Any other value, such as 0.2m, yields an empty value while the row is still
      // added.
      if (creditCondition.Condition.AmortisationFreq == 0.0833333333333333333333333333m)
      {
        value = StringTable.GetString("011878");
      }
      else if (creditCondition.Condition.AmortisationFreq == 0.25m)
      {
        value = StringTable.GetString("011918");
      }
      else if (creditCondition.Condition.AmortisationFreq == (decimal) 0.5)
      {
        value = StringTable.GetString("011928");
      }
      else if (creditCondition.Condition.AmortisationFreq == 1)
      {
        value = StringTable.GetString("011876");
      }
      else
      {
        value = "";
      }
      block.AddItem(new OverviewValue(StringTable.GetString("011916"), value));


      // The interest-increase row is added only when HasInterestInc is set. Its label comes from a
      // format string filled with InterestBinding plus the installation year, so a binding of 10
      // and installation year Y gives Y + 10.
      if (creditCondition.Condition.HasInterestInc)
      {
        year = creditCondition.Variant.InterestBinding + Project.Installation.Year;
        value = string.Format(StringTable.GetString("012838"), year);
        value2 = creditCondition.Condition.InterestInc.ToString();
        block.AddItem(new OverviewValue(value, value2, StringTable.GetString("011940")));
      }


      // Both periods are shown as raw integer text with the same unit key, without decimal
      // formatting.
      value = creditCondition.Variant.Period.ToString();
      block.AddItem(new OverviewValue(StringTable.GetString("011964"), value, StringTable.GetString("010016")));

      value = creditCondition.Variant.PeriodAmortisationFree.ToString();
      block.AddItem(new OverviewValue(StringTable.GetString("012190"), value, StringTable.GetString("010016")));

      // A description becomes an info line only when it is neither null nor empty.
      if (creditCondition.Condition.Description != null)
      {
        if (creditCondition.Condition.Description != "")
        {
          block.AddItem(new OverviewInfo(creditCondition.Condition.Description));
        }
      }
      return block;
    }
    #endregion

    #region Block Investitionskosten
    /// <summary>
    /// Erstellt den Investitionskosten-Block.
    /// </summary>
    /// <returns>Der erstellte Block.</returns>
    private OverviewBlock CreateInvestmentBlock()
    {
      string value;

      OverviewBlock block = new OverviewBlock(StringTable.GetString("011638"));

      // A Total cost type shows one total line, and a Detailed type shows its individual
      // components. Any other type shows neither before the residual and deconstruction lines.
      if (Project.Installation.InvestmentCosts.Type == InvestmentCostType.Total)
      {
        value = Decimal2String(Project.Installation.InvestmentCosts.Total, 2);
        block.AddItem(new OverviewValue(StringTable.GetString("011705"), value, StringTable.GetString("012222")));
      }
      else if (Project.Installation.InvestmentCosts.Type == InvestmentCostType.Detailed)
      {
        value = Decimal2String(Project.Installation.InvestmentCosts.Generator, 2);
        // Each component is listed only if its formatted text is non-empty and its amount is
        // positive, so zero or negative components are omitted.
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Generator > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012124"), value, StringTable.GetString("012222")));
        }

        value = Decimal2String(Project.Installation.InvestmentCosts.Inverter, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Inverter > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012118"), value, StringTable.GetString("012222")));
        }

        value = Decimal2String(Project.Installation.InvestmentCosts.Counter, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Counter > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("010728"), value, StringTable.GetString("012222")));
        }

        value = Decimal2String(Project.Installation.InvestmentCosts.Connection, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Connection > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("011874"), value, StringTable.GetString("012222")));
        }

        value = Decimal2String(Project.Installation.InvestmentCosts.Installation, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Installation > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("011866"), value, StringTable.GetString("012222")));
        }

        value = Decimal2String(Project.Installation.InvestmentCosts.Misc, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Misc > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012110"), value, StringTable.GetString("012222")));
        }

        value = Decimal2String(Project.Installation.InvestmentCosts.Subsidy, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Subsidy > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("011908"), value, StringTable.GetString("012222")));
        }
      }

      // The residual and deconstruction lines are evaluated for every cost type, after the
      // type-specific lines.
      value = Decimal2String(Project.Installation.InvestmentCosts.Residual, 2);
      if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Residual > 0)
      {
        block.AddItem(new OverviewValue(StringTable.GetString("012094"), value, StringTable.GetString("012222")));
      }

      // With a reserve, the reserve amount and its number of years are shown. The years row is
      // added even when the value is zero. Without a reserve, a single deconstruction cost is
      // shown.
      if (Project.Installation.InvestmentCosts.WithReserve)
      {
        value = Decimal2String(Project.Installation.InvestmentCosts.DeconstrReserve, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.DeconstrReserve > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012106"), value, StringTable.GetString("012222")));
        }

        int years = Project.Installation.InvestmentCosts.Years;
        value = years.ToString();
        block.AddItem(new OverviewValue(StringTable.GetString("012860"), value, StringTable.GetString("010016")));
      }
      else
      {
        value = Decimal2String(Project.Installation.InvestmentCosts.Deconstruction, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.InvestmentCosts.Deconstruction > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012092"), value, StringTable.GetString("012222")));
        }
      }
      return block;
    }
    #endregion

    #region Block Eigenkapital
    /// <summary>
    /// Erstellt den Eigenkapital-Block.
    /// </summary>
    /// <returns>Der erstellte Block.</returns>
    private OverviewBlock CreateOwnCapitalBlock()
    {
      OverviewBlock block = new OverviewBlock(StringTable.GetString("011674"));

      // The own-capital row comes first. The VAT-on-investment row follows only when the project's
      // tax settings have VAT.
      block.AddItem(CreateOwnCapital());
      if (Project.Tax.HasVAT)
      {
        block.AddItem(CreateInvestCostsVat());
      }
      block.AddItem(CreateAddOwnCapital());

      if (Project.Financing != null)
      {
        // The flat interest row is shown only for a positive rate. The per-year rates from
        // InterestDetail follow it, and each year appears only if its value is non-zero.
        if (Project.Financing.Interest > 0)
        {
          block.AddItem(CreateInterest());
        }
      }

      AddDetailValues(Project.Financing.InterestDetail, StringTable.GetString("040688"), StringTable.GetString("011940"), block);

      // Credit interest follows the same pattern: a summary row when the project reports credit
      // interest, then any non-zero per-year entries.
      if (Project.HasCreditInterest())
      {
        block.AddItem(CreateCreditInterest());
      }

      AddDetailValues(Project.Financing.CreditInterestDetail, StringTable.GetString("040699"), StringTable.GetString("011940"), block);
      return block;
    }
    #endregion

    #region Block Finanzierung
    /// <summary>
    /// Erstellt den Finanzierung-Block.
    /// </summary>
    /// <returns>Der erstellte Block.</returns>
    private OverviewBlock CreateFinancingBlock()
    {
      int i;
      OverviewBlock block = new OverviewBlock(StringTable.GetString("012902"));

      // The subsidy row belongs here only in detailed investment mode, matching where the
      // investment block lists a subsidy.
      if (Project.Installation.InvestmentCosts.Type == InvestmentCostType.Detailed)
      {
        block.AddItem(CreateSubsidy());
      }

      // One nested credit block is created for each index from 0 to CreditCount - 1, in index
      // order.
      for (i = 0; i < Project.CreditCount; i++)
      {
        block.AddItem(CreateCreditBlock(Project, i));
      }

      // The own-capital block is nested after all credit blocks, so it appears below them.
      block.AddItem(CreateOwnCapitalBlock());

      if (Project.HasResidual())
      {
        block.AddItem(CreateResidual());
      }

      // The deconstruction rows depend on both HasDeconstruction and WithReserve. This mirrors the
      // reserve-or-cost choice in the investment block.
      if (Project.HasDeconstruction())
      {
        if (Project.Installation.InvestmentCosts.WithReserve)
        {
          block.AddItem(CreateDeconstrRes());
          block.AddItem(CreateDeconstrResYears());
        }
        else
        {
          block.AddItem(CreateDeconstr());
        }
      }
      return block;
    }
    #endregion

    #region Block Laufende Kosten
    /// <summary>
    /// Erstellt die Laufenden Kosten-Block.
    /// </summary>
    /// <returns>Der erstellte Block.</returns>
    private OverviewBlock CreateRunningCostsBlock()
    {
      string value;
      OverviewBlock block;
      block = new OverviewBlock(StringTable.GetString("041054"));

      // Detailed running costs list each positive item. Percentage mode shows one rate with one
      // decimal. Any other type skips straight to the total.
      if (Project.Installation.RunningCosts.Type == RunningCostsType.Detailed)
      {
        value = Decimal2String(Project.Installation.RunningCosts.Repair, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.RunningCosts.Repair > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012178"), value, StringTable.GetString("011868")));
        }

        value = Decimal2String(Project.Installation.RunningCosts.Service, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.RunningCosts.Service > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012198"), value, StringTable.GetString("011868")));
        }

        value = Decimal2String(Project.Installation.RunningCosts.Insurance, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.RunningCosts.Insurance > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("011916"), value, StringTable.GetString("011868")));
        }

        value = Decimal2String(Project.Installation.RunningCosts.Counter, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.RunningCosts.Counter > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012152"), value, StringTable.GetString("011868")));
        }

        value = Decimal2String(Project.Installation.RunningCosts.Rent, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.RunningCosts.Rent > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012170"), value, StringTable.GetString("011868")));
        }

        value = Decimal2String(Project.Installation.RunningCosts.Administration, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.RunningCosts.Administration > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("012146"), value, StringTable.GetString("011868")));
        }

        value = Decimal2String(Project.Installation.RunningCosts.Misc, 2);
        if (!string.IsNullOrEmpty(value) && Project.Installation.RunningCosts.Misc > 0)
        {
          block.AddItem(new OverviewValue(StringTable.GetString("040626"), value, StringTable.GetString("011868")));
        }
      }
      else if (Project.Installation.RunningCosts.Type == RunningCostsType.Percentage)
      {
        value = Decimal2String(Project.Installation.RunningCosts.Percentage, 1);
        block.AddItem(new OverviewValue(StringTable.GetString("012066"), value, StringTable.GetString("012840")));
      }

      // The cost total is always added, followed by its non-zero per-year entries from
      // TotalCostsDetail.
      block.AddItem(CreateCostsTotal());

      AddDetailValues(Project.Installation.RunningCosts.TotalCostsDetail, StringTable.GetString("040611"), StringTable.GetString("011868"), block);

      if (Project.Installation != null)
      {
        if (Project.Installation.RunningCosts != null)
        {
          // The annual-increase and repair-reserve summary rows are shown only for positive
          // values. Each is followed by its own per-year detail table with the unit key passed
          // here.
          if (Project.Installation.RunningCosts.AnnualIncrease > 0)
          {
            block.AddItem(CreateAnnualIncrease());
          }
        }
      }

      AddDetailValues(Project.Installation.RunningCosts.AnnualIncreaseDetail, StringTable.GetString("040610"), StringTable.GetString("012840"), block);

      if (Project.Installation != null)
      {
        if (Project.Installation.RunningCosts != null)
        {
          if (Project.Installation.RunningCosts.RepairReserve > 0)
          {
            block.AddItem(CreateRepairReserve());
          }
        }
      }

      AddDetailValues(Project.Installation.RunningCosts.RepairReserveDetail, StringTable.GetString("040621"), StringTable.GetString("012222"), block);
      return block;
    }
    #endregion

    #region Block Steuern
    /// <summary>
    /// Erstellt den Steuern-Block.
    /// </summary>
    /// <returns>Der erstellte Block.</returns>
    private OverviewBlock CreateTaxBlock()
    {
      int num;
      OverviewBlock block;

      block = new OverviewBlock(StringTable.GetString("040588"));

      // The VAT and tax rows are always present. The depreciation, customer-type and income-tax
      // rows are added only when HasTax is true.
      block.AddItem(CreateVat());
      block.AddItem(CreateTax());

      if (Project.Tax.HasTax)
      {
        block.AddItem(CreateDeprType());

        if (Project.Tax != null)
        {
          // The declining-depreciation row is added only for the Declining depreciation type.
          if (Project.Tax.DepreciationType == DepreciationType.Declining)
          {
            block.AddItem(CreateDeprTypeDeclining());
          }
        }

        block.AddItem(CreateDeprDur());

        if (Project.Tax.SpecialDepreciation == true)
        {
          block.AddItem(CreateSpecialDepr());

          // One row is added for each special-depreciation division whose value is positive,
          // passing that division's index. Zero divisions are skipped.
          for (num = 0; num < Project.Tax.SpecDeprDivisionCount; num++)
          {
            if (Project.Tax.GetSpecDeprDivision(num) > 0)
            {
              block.AddItem(CreateSpecialDeprVal(num));
            }
          }
        }

        block.AddItem(CreateCustomerType());

        if (Project.Tax.IncomeTax > 0)
        {
          block.AddItem(CreateIncomeTax());
        }

        // The per-year income-tax entries follow the summary row, and each year appears only if
        // its value is non-zero.
        AddDetailValues(Project.Tax.IncomeTaxDetail, StringTable.GetString("040881"), StringTable.GetString("011940"), block);

        // Company customers get an info line followed by the business tax, second business tax and
        // allowance rows.
        if (Project.Tax.CustomerType == CustomerType.Company)
        {
          block.AddItem(new OverviewInfo(StringTable.GetString("011906")));
          block.AddItem(CreateBusinessTax());
          block.AddItem(CreateBusiness2Tax());
          block.AddItem(CreateTaxAllowance());
        }
      }

      return block;
    }
    #endregion

    #region Project Generation
    /// <summary>
    /// Erstellt die Projektdaten.
    /// </summary>
    protected override void Generate()
    {
      // The blocks appear in the order they are added here, because each AddBlock call appends one
      // block.
      AddBlock(CreateTechDataBlock());
      AddBlock(CreateInvestmentBlock());
      AddBlock(CreateFinancingBlock());
      AddBlock(CreateRunningCostsBlock());
      AddBlock(CreateTaxBlock());
    }
    #endregion

    #region IComparer Member
    /// <summary>
    ///   Vergleicht zwei Objekte miteinander.
    /// </summary>
    /// <param name="x">Das erste Objekt.</param>
    /// <param name="y">Das zweite Objekt.</param>
    /// <returns>Die Vergleichsgröße der beiden Objekte.</returns>
    public int Compare(object x, object y)
    {
      // Compare orders entries by their int keys in ascending order, so keys 2 and 5 give -1 and
      // equal keys give 0. If either argument is not a DictionaryEntry, or either key is not an
      // int, it returns 0 and treats the pair as equal. ArrayList.Sort is not stable, so entries
      // ranked equal may end up in any order.
      if (x is DictionaryEntry && y is DictionaryEntry)
      {
        DictionaryEntry dex = (DictionaryEntry)x;
        DictionaryEntry dey = (DictionaryEntry) y;
        if (dex.Key is int && dey.Key is int)
        {
          int numx = (int) dex.Key;
          int numy = (int) dey.Key;

          if (numx < numy)
          {
            return -1;
          }
          else if (numx == numy)
          {
            return 0;
          }
          else
          {
            return 1;
          }
        }
      }
      return 0;
    }
    #endregion
  }
}
