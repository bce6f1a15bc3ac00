/*
 * Builds the project summary by filling four titled blocks of overview items, with each block's
 * heading looked up in the string table. Technical data, key figures and tax each hold a fixed
 * list of items. The financing block varies with the project's credits. Generate adds the blocks
 * in one set order.
 */
using Galnelio.Wirtschaftlichkeit.Data;

namespace Galnelio.Wirtschaftlichkeit.Overview
{
  public class OverviewSummary : OverviewProject
  {
    public override string Title
    {
            get
            {
                return StringTable.GetString("txtProjectSummary");
            }
        }
    public OverviewSummary() { }

    private OverviewBlock CreateTechDataBlock()
    {
      OverviewBlock ret = new OverviewBlock(StringTable.GetString("overviewHead1"), true);

      ret.AddItem(CreateInstType());
      ret.AddItem(CreateInstSize());
      ret.AddItem(CreateInstProfit());
      ret.AddItem(CreateInstDate());
      ret.AddItem(CreateInstDuration());
      ret.AddItem(CreateInstPaymentEeg());
      ret.AddItem(CreateCostsTotal());

      return ret;
    }

    private OverviewBlock CreateFinancingBlock()
    {
      OverviewBlock ret = new OverviewBlock(StringTable.GetString("overviewHead2"), false);

      ret.AddItem(CreateInvestTotCosts());
      ret.AddItem(CreateInvestTotalPerSize());

      // Only credits that have both a Condition and a Variant get an item. They sit between the
      // per-size investment item and the own-capital item, in the order of their index from 0 to
      // CreditCount - 1.
      for (int i = 0; i < Project.CreditCount; i++)
      {
        Credit cr = Project.Financing.GetCredit(i);
        if (cr.Condition == null) { continue; }
        if (cr.Variant == null) { continue; }

        ret.AddItem(CreateCredit(cr));
      }

      ret.AddItem(CreateOwnCapital());

      return ret;
    }

    private OverviewBlock CreateKeyDataBlock()
    {
      OverviewBlock ret = new OverviewBlock(StringTable.GetString("overviewHead3"), true);

      ret.AddItem(CreateCapValue());
      ret.AddItem(CreateCapIkV());
      ret.AddItem(CreateDynamicAmort());

      return ret;
    }

    private OverviewBlock CreateTaxBlock()
    {
      OverviewBlock ret = new OverviewBlock(StringTable.GetString("overviewHead4"), true);

      ret.AddItem(CreateWithTax());

      return ret;
    }

    /// <summary>
    /// The blocks are added in the order technical data, key figures, financing, tax, so key
    /// figures come before financing in the output.
    /// </summary>
    protected override void Generate()
    {
      AddBlock(CreateTechDataBlock());
      AddBlock(CreateKeyDataBlock());
      AddBlock(CreateFinancingBlock());
      AddBlock(CreateTaxBlock());
    }
  }
}
