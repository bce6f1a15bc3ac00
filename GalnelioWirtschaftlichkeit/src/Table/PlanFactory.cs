namespace Galnelio.Wirtschaftlichkeit.Table
{
    // The factories of the three plans. The colour of a plan is the colour of the table that
    // draws it (TableFactory), so a plan itself takes none.

    public static class FinanceplanFactory
    {
        public static FinancePlan CreateFinanceplan(TableColor p_TableColor)
        {
            return new FinancePlan();
        }
    }

    public static class ResultPlanFactory
    {
        public static ResultPlan CreateResultplan(TableColor p_TableColor)
        {
            return new ResultPlan();
        }
    }

    public static class LiquidityPlanFactory
    {
        public static LiquidityPlan CreateLiquidityPlan(TableColor p_TableColor)
        {
            return new LiquidityPlan();
        }
    }
}
