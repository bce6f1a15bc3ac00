/*
 * Computes a project's yearly cost and tax figures: investment cost per size, the residual value
 * and deconstruction costs booked in the closing years, depreciation schedules with residual book
 * values, own capital, and whether credit conditions or variants are in use. Depreciation and
 * ResidualValue fill the shared depreciation and residualValue arrays on first use through
 * CalcDepreciation, and nothing here clears them afterwards. Per-year deconstruction and residual
 * amounts are combined by DeconstrAndResidual for years 1 to LastYear. Own capital is derived from
 * investment costs and credit amounts, and additional own capital from the running Balance2 total.
 */
using System.Security.Cryptography;
using System.Windows.Forms;
using System.Runtime.CompilerServices;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	// ----------------------------------------------------------------------
	// class Project
	// ----------------------------------------------------------------------

    public partial class Project : Document
    {
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal InvestCostPerSize()
        {
            // A size of zero or below returns 0 instead of dividing by it.
            if (Installation.Size > 0)
                return InvestCostsWithoutSub() / Installation.Size;
            return 0;
        }
        
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool HasResidual()
        {
            return Installation.InvestmentCosts.Residual > 0;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Residual(int year)
        {
            // The residual is counted only in the final year, so every other year, including
            // out-of-range ones, gives 0.
            if (year == LastYear)
                return Installation.InvestmentCosts.Residual;
            else
                return 0;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool HasDeconstruction()
        {
            // True in reserve mode with a positive reserve, and also whenever the direct
            // deconstruction amount is positive, whichever mode is set.
            return
                (Installation.InvestmentCosts.WithReserve && Installation.InvestmentCosts.DeconstrReserve > 0) ||
                (Installation.InvestmentCosts.Deconstruction > 0);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Deconstruction(int year)
        {
            decimal value = 0;
            // Years outside 1 to LastYear contribute nothing.
            if (year <= 0 || year > LastYear)
                return 0;
            // Amounts are returned negative because they are costs. In reserve mode with LastYear
            // 20 and Years 3, years 18, 19 and 20 each get minus DeconstrReserve. Without a
            // reserve, only year 20 gets minus Deconstruction.
            if (Installation.InvestmentCosts.WithReserve)
            {
                // The deconstruction costs fall into each of the collection years before the end
                if (LastYear - year < Installation.InvestmentCosts.Years)
                    value = -Installation.InvestmentCosts.DeconstrReserve;
            }
            else if (year == LastYear)
                value = -Installation.InvestmentCosts.Deconstruction;
            return value;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public int DeconstrYears()
        {
            // This is the number of years over which the amount from Deconstruction() is booked.
            if (Installation.InvestmentCosts.WithReserve) return Installation.InvestmentCosts.Years;
            return 1;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Deconstruction()
        {
            // Unlike Deconstruction(year), this returns the per-year amount as a positive value.
            if (Installation.InvestmentCosts.WithReserve)
                return Installation.InvestmentCosts.DeconstrReserve;
            return Installation.InvestmentCosts.Deconstruction;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool HasDeconstrAndResidual()
        {
            return HasResidual() || HasDeconstruction();
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal DeconstrAndResidual(int year)
        {
            decimal value;
            if (year <= 0 || year > LastYear)
                return 0;
            // In the last year both can apply: the negative deconstruction cost and the positive
            // residual are netted.
            value = Deconstruction(year) + Residual(year);
            return value;
        }

        public int CreditCount
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return Financing.CreditCount;
            }
        }

        /// <summary>
        /// Both arrays have DepreciationDuration + 2 slots: index 0 is the starting balance, 1 to
        /// Duration are the tax years, and the last slot takes the months of the first year that
        /// were not depreciated.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        void CalcDepreciation()
        {
            //declining depreciation changes to linear depreciation once the linear amount is reached
            bool linear = false;
            decimal residual, amount = 0, res;
            int i;

            // With null arrays, Depreciation and ResidualValue return 0 and call this method again
            // on every request.
            if (!Tax.HasTax || Tax.DepreciationDuration == 0)
            {
                depreciation = null;
                residualValue = null;
                return;
            }

            residualValue = new decimal[Tax.DepreciationDuration + 2];
            depreciation = new decimal[Tax.DepreciationDuration + 2];

            DepreciationType type = Tax.DepreciationType;
            switch (type)
            {
                case DepreciationType.Linear:
                    // Example: investment 100000, duration 20, MonthBegin 4. The yearly amount is
                    // 5000, so year 1 gets 5000 * 9 / 12 = 3750.
                    res = InvestmentCosts() / Tax.DepreciationDuration;

                    //array index 0 is for the starting balance, therefore set to zero
                    depreciation[0] = 0;
                    residualValue[0] = InvestmentCosts();

                    //In the first year, the company does not own the installation over the whole year,
                    //but is entitled to pro-rated depreciation. In the first year, depreciation is
                    //therefore 13 minus month of setup, divided by 12, times the yearly amount
                    depreciation[1] = res * (13 - MonthBegin()) / 12.0M;
                    residualValue[1] = residualValue[0] - depreciation[1] - SpecialDepreciation(1);

                    for (i = 2; i <= Tax.DepreciationDuration; i++)
                    {
                        //after the fifth year the remaining book value is spread over the remaining period
                        if (i == 6)
                        {
                            // Only slots 0 to 5 are filled at this point, so the sum covers the
                            // first five years. The remaining book value, less all special
                            // depreciation, is spread over Duration - 5 years plus the unused
                            // first-year months. Continuing the example: 76250 remaining / 15.25
                            // gives 5000 again, and 3750 + 19 * 5000 + 1250 = 100000.
                            decimal special = SpecialDepreciation();
                            decimal sum = 0;
                            foreach (decimal value in depreciation)
                                sum += value;
                            decimal remaining = InvestmentCosts() - (sum + special);
                            decimal percent = 0;
                            // With zero investment the percentage stays 0 and later years
                            // depreciate nothing.
                            if (InvestmentCosts() > 0)
                                percent = remaining / (InvestmentCosts() / 100) /
                                          (Tax.DepreciationDuration - 5 + (MonthBegin() - 1) / 12.0M);
                            res = InvestmentCosts() * (percent / 100);
                        }
                        depreciation[i] = res;
                        residualValue[i] = residualValue[i - 1] - depreciation[i] - SpecialDepreciation(i);
                    }

                    //the months of the first year not depreciated follow after the last year
                    depreciation[Tax.DepreciationDuration + 1] = res * (MonthBegin() - 1) / 12.0M;
                    // The final book value is set to zero directly rather than derived from the
                    // previous year.
                    residualValue[Tax.DepreciationDuration + 1] = 0;
                    break;

                case DepreciationType.Declining:
                    // Tax.Depreciation is a percentage, so 20 gives a rate of 0.2 applied to each
                    // year's opening book value.
                    res = Tax.Depreciation / 100;

                    depreciation[0] = 0;
                    residualValue[0] = InvestmentCosts();
                    residual = residualValue[0];

                    // The first year is pro-rated by months, as in the linear case.
                    depreciation[1] = residual * res * (13 - MonthBegin()) / 12.0M;
                    residualValue[1] = residual - depreciation[1] - SpecialDepreciation(1);

                    for (i = 2; i <= Tax.DepreciationDuration; i++)
                    {
                        residual = residualValue[i - 1];
                        if (!linear)
                        {
                            // The linear amount spreads the current book value over the years left
                            // plus the unused first-year months. Once it reaches the declining
                            // amount, the switch is permanent and the amount is frozen. Example:
                            // book value 40000 with 4 years left and a 20% rate gives 10000
                            // against 8000, so 10000 is used each year from then on.
                            amount = residual / (Tax.DepreciationDuration - i + 1 + (MonthBegin() - 1) / 12.0M);
                            if (amount >= residual * res)
                                linear = true;
                        }
                        if (linear)
                            depreciation[i] = amount;
                        else
                            depreciation[i] = residual * res;
                        residualValue[i] = residual - depreciation[i] - SpecialDepreciation(i);
                    }

                    // Whatever book value is left after the last tax year is depreciated in the
                    // extra slot, which brings it to zero.
                    depreciation[Tax.DepreciationDuration + 1] = residualValue[Tax.DepreciationDuration];
                    residualValue[Tax.DepreciationDuration + 1] = 0;
                    break;

                default:
                    // Unknown types depreciate nothing and keep the full investment as book value.
                    // The extra last slot stays 0 from array creation.
                    for (i = 0; i <= Tax.DepreciationDuration; i++)
                    {
                        depreciation[i] = 0;
                        residualValue[i] = InvestmentCosts();
                    }
                    break;
            }
        }

        /// Returns the special depreciation possible for the investment
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal SpecialDepreciation()
        {
            // This is the total special depreciation over all years, and it does not check
            // Tax.HasTax.
            if (!Tax.SpecialDepreciation)
                return 0;
            return this.InvestmentCosts() * Tax.SpecDeprPer / 100;
        }

        /// Returns the special depreciation possible during the stated year
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal SpecialDepreciation(int year)
        {
            if (!Tax.HasTax ||
                                    !Tax.SpecialDepreciation ||
                                    year <= 0 ||
                                    year > Tax.DepreciationDuration)
                return 0M;
            // GetSpecDeprDivision is indexed from zero and gives the percentage of the total that
            // falls into this year.
            return SpecialDepreciation() * Tax.GetSpecDeprDivision(year - 1) / 100M;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal ResidualValue(int year)
        {
            if (!Tax.HasTax)
                return 0.0M;
            // Year 0 is accepted here and returns the starting book value, unlike Depreciation,
            // which starts at year 1.
            if (year < 0 || year > Tax.DepreciationDuration + 1)
                return 0.0M;
            if (residualValue == null)
                CalcDepreciation();
            // Checked again because CalcDepreciation may leave the arrays null.
            if (residualValue == null)
                return 0.0M;
            return residualValue[year];
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Depreciation(int year)
        {
            if (!Tax.HasTax)
                return 0.0M;
            if (year <= 0 || year > Tax.DepreciationDuration + 1)
                return 0.0M;
            if (depreciation == null)
                CalcDepreciation();
            if (depreciation == null)
                return 0.0M;
            return depreciation[year];
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal FixedOwnCapital(int year)
        {
            // The balance method is chosen by whether eigenstromnutzung is set, and the result is
            // negated.
            if (eigenstromnutzung == null)
                return -AccountBalanceAfterIntTax(year);
            else
                return -AccountBalanceAfterIntTaxDirektverbrauch(year);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal OwnCapital()
        {
            decimal capital;
            int i;

            // Own capital is what remains of the investment (net of its subsidy) after all credit sums,
            // and is never below zero.
            capital = InvestmentCosts();

            // Example: investment 100000 with credits of 60000 and 50000 gives -10000, which is
            // raised to 0.
            for (i = 0; i < CreditCount; i++)
            {
                capital -= financing.GetCredit(i).Amount;
            }
            if (capital < 0)
                capital = 0;
            return capital;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal AdditionalOwnCap()
        {
            int year;
            decimal capital = 0, lastBalance = 0;
            for (year = 1; year <= LastYear; year++)
            {
                // Balance2 values are summed year by year, so lastBalance tracks the running
                // balance and a deficit shows as a negative amount.
                lastBalance += Balance2(year);

                // capital starts at 0 and keeps the lowest running balance. For Balance2 values of
                // -5000, +2000 and -4000, the running totals are -5000, -3000 and -7000, and the
                // result is 7000. If the balance never goes negative, the result is 0.
                if (capital >= lastBalance)
                    capital = lastBalance;
            }
            return -capital;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool IsConditionUsed(CreditCondition condition)
        {
            int i;
            Credit credit = null;

            // Without financing, no condition counts as used.
            if (Financing == null)
                return false;

            //iterate over all credits
            for (i = 0; i < Financing.CreditCount; i++)
            {
                //get credit object
                credit = Financing.GetCredit(i);

                //is this credit object missing?
                if (credit == null)
                    continue;

                //is this the correct condition?
                if (credit.Condition != condition)
                    continue;

               // The first non-null credit with this condition is enough.
               return true;
            }
            return false;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool IsVariantUsed(CreditCondition condition, CreditVariant variant)
        {
            int i;
            Credit credit = null;

            //iterate over all credits
            for (i = 0; i < Financing.CreditCount; i++)
            {
                //get credit object
                credit = Financing.GetCredit(i);

                //is this credit object missing?
                if (credit == null)
                    continue;

                //is this the correct condition?
                if (credit.Condition != condition)
                    continue;

                //is this the correct variant?
                if (credit.Variant != variant)
                    continue;

                // A credit counts only when both its condition and its variant match. Null entries
                // are skipped.
                return true;
            }
            return false;
        }
    }   // Project

}   // namespace
