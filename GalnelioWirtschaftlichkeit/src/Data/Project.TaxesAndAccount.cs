/*
 * Computes a project's yearly taxes, interest and account balances for year indices 0 to LastYear,
 * and returns 0 for years outside that range. Taxable income minus result plan expenses gives
 * BalanceBeforeTax, which drives the business tax, while income tax is taken from BalanceAfterTax
 * at a per-year rate. Their total, TaxSum, is paid one year later by TaxPayment. The account view
 * adds Balance2 cash flow and interest on the prior balance, charged at the credit or debit rate,
 * then subtracts TaxSum; the results go into the accountBalance cache, which is built on first use
 * and then reused.
 */
using Galnelio.Helper;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    public partial class Project : Document
    {
        #region Taxes


        /// <summary>
        /// Business tax applies only to companies with taxes enabled, and only for years 1 through
        /// LastYear; the balance before tax times the combined rate is then divided by that rate's
        /// Inverse().
        /// </summary>
        public decimal TaxBusiness( int year )
        {
            if ( this.Tax.HasTax && this.Tax.CustomerType == CustomerType.Company && year > 0 && year <= LastYear )
            {
                // Both inputs are percentages, so for example BusinessTax 50 and BusinessTax2 10
                // give 50 / 100 * 10 / 100 = 0.05.
                decimal ertragssteuerprozent =
                    ( this.Tax.BusinessTax / 100 * this.Tax.BusinessTax2 )
                    / 100;
                return ( this.BalanceBeforeTax( year ) * ertragssteuerprozent ) / ertragssteuerprozent.Inverse();
            }
            return 0;
        }

        /// <summary>
        /// A year's entry in Tax.IncomeTaxDetail overrides the flat Tax.IncomeTax, which applies to
        /// every year without an entry.
        /// </summary>
        public decimal TaxIncomePer(int year)
        {
            if ( Tax.IncomeTaxDetail.ContainsKey( year ) )
            {
                return (decimal)Tax.IncomeTaxDetail[year];
            }
            return Tax.IncomeTax;
        }

        /// <summary>
        /// Picks the English label for the income tax line by customer type; any type other than
        /// Person or Company yields an empty string.
        /// </summary>
        public string GetIncomeTaxName()
        {
            if ( this.Tax.CustomerType == CustomerType.Person )
            {
                return StrTaxIncomePerPerson[StrEn];
            }
            else
                if ( this.Tax.CustomerType == CustomerType.Company )
                {
                    return StrTaxIncomePerCompany[StrEn];
                }
            return "";
        }

        /// <summary>
        /// Income tax is BalanceAfterTax times the year's percentage from TaxIncomePer, so 10,000
        /// at 25 gives 2,500; unlike TaxBusiness, it applies to any customer type.
        /// </summary>
        public decimal TaxIncome( int year )
        {
            if ( Tax.HasTax
                && year >= 1
                && year <= LastYear )
            {
                return ( this.BalanceAfterTax( year ) * TaxIncomePer( year ) ) / 100;
            }
            return 0;
        }




        #endregion

        #region Taxes Payment


        /// <summary>
        /// sum of taxes
        /// </summary>
        public bool HasTaxSum()
        {
            return HasTaxPayment();
        }

        /// <summary>
        /// sum of taxes
        /// </summary>
        /// <param name="year">index</param>
        public decimal TaxSum( int year )
        {
            //B8+F8
            return TaxIncome( year ) + TaxBusiness( year );
        }

        /// <summary>
        /// if tax info by detail given
        /// </summary>
        public bool HasDetailedTax()
        {
            // Detailed tax needs taxes to be enabled and at least one year-specific income tax
            // rate to be set.
            return Tax.HasTax && Tax.IncomeTaxDetail.Count != 0;
        }
        /// <summary>
        /// if tax payment is part of this project
        /// </summary>
        public bool HasTaxPayment()
        {
            // A project whose business tax is set but whose flat income tax rate is 0 reports
            // false here, and so through HasTaxSum as well.
            return Tax.HasTax && Tax.IncomeTax != 0;
        }
        /// <summary>
        /// Tax payment
        /// </summary>
        public decimal TaxPayment( int year )
        {
            decimal val = 0;
            // Taxes are paid one year after they arise, so years 0 and 1 pay nothing and year 2
            // pays TaxSum(1); with LastYear 20, year 20 pays TaxSum(19).
            if ( year > 1 && year <= LastYear )
            {
                val = this.TaxSum( year - 1 );
                // No later year remains to pay the last year's taxes, so that year adds
                // CalculativeInterest on its own income tax, at the credit rate if the tax is
                // negative and at the debit rate otherwise.
                if ( year == LastYear )
                {
                    val += CalculativeInterest( TaxIncome( year ), year );
                }
            }
            return val;
        }
        /// <summary>
        /// total tax payment to this year
        /// </summary>
        public decimal TaxPaymentSum( int year )
        {
            decimal val = 0;
            if ( year >= 0 && year <= LastYear )
            {
                // Starting at 0 adds nothing extra, since TaxPayment returns 0 for years 0 and 1.
                for ( int i = 0; i <= year; i++ )
                {
                    val += this.TaxPayment( i );
                }
                return val;
            }
            return 0;
        }

        /// <summary>
        /// tax payment to this year incl. accrued interest
        /// </summary>
        public decimal TaxPaymentSumAccrued( int year )
        {
            if ( year < 0 || year > LastYear )
            {
                return 0;
            }
            // Starts from year 0's payment, which is 0 under TaxPayment's rule. Each year, the
            // running total is scaled by the Inverse() of that year's credit rate before the
            // year's payment is added, so earlier payments pass through more of these factors.
            decimal val = TaxPayment( 0 );
            for ( int i = 1; i <= year; i++ )
            {
                val = val * this.Interest( InterestType.Credit, i ).Inverse();
                val = val + TaxPayment( i );
            }

            return val;
        }

        #endregion

        #region Balance

        public decimal Balance2(int year)
        {
            decimal val = 0;
            if ( year >= 0 && year <= LastYear )
            {
                // A year's cash flow is the balance plus deconstruction and residual value, minus
                // the payment on every credit from 0 to CreditCount - 1; year 0 also bears the
                // investment costs.
                val = this.Balance( year ) + this.DeconstrAndResidual( year );
                for ( int i = 0; i < CreditCount ; i++ )
                {
                    val = val - this.CreditPayment( i, year );
                }
                if ( year == 0 )
                {
                    val = val - this.InvestmentCosts();
                }
            }
            return val;
        }

        #endregion

        #region Account

        public bool HasCreditInterest()
        {
            return Financing.HasCreditInterest;
        }

        public decimal Interest( InterestType type )
        {
            // Only a Credit request with HasCreditInterest set uses the separate credit rate;
            // Debit requests, and Credit requests without that flag, fall back to
            // Financing.Interest. Stored percentages are divided by 100, so 3.5 becomes 0.035.
            if ( Financing.HasCreditInterest && type == InterestType.Credit )
            {
                return Financing.CreditInterest / 100m;
            }
            else
            {
                return Financing.Interest / 100m;
            }

        }
        public decimal Interest( InterestType type, int year )
        {
            // The rate is chosen as in the overload above, but a year-specific entry in
            // CreditInterestDetail or InterestDetail takes precedence over the flat rate; years
            // outside 0..LastYear give a rate of 0.
            if ( year >= 0 && year <= LastYear )
            {
                if ( Financing.HasCreditInterest && type == InterestType.Credit )
                {
                    if ( Financing.CreditInterestDetail.ContainsKey( year ) )
                    {
                        return ( decimal ) Financing.CreditInterestDetail[ year ] / 100;
                    }
                    return Financing.CreditInterest / 100m;
                }
                else
                {
                    if ( Financing.InterestDetail.ContainsKey( year ) )
                    {
                        return ( decimal ) Financing.InterestDetail[ year ] / 100;
                    }
                    return Financing.Interest / 100m;
                }

            }
            else
            {
                return 0;
            }
        }

        public decimal CalculativeInterest( decimal val, int year )
        {
            if ( year >= 0 && year <= LastYear )
            {
                // A negative value is charged at the credit rate and a zero or positive value at
                // the debit rate, so -1,000 at 0.05 gives -50.
                if ( val < 0 )
                {
                    return val * Interest( InterestType.Credit, year );
                }
                else
                {
                    return val * Interest( InterestType.Debit, year );
                }
            }
            else
            {
                return 0;
            }
            
        }

        private void CalcAccountValues()
        {
            // The array is assigned before the loop because AccountInterest(i) reads
            // AccountBalance(i - 1), and that reads accountBalance[i - 2]; filling the entries in
            // ascending order ensures that entry is already set. Each entry is the previous one
            // plus the year's cash flow and interest, minus that year's TaxSum.
            accountBalance = new decimal[ LastYear + 1 ];
            accountBalance[0] = Balance2( 0 );
            for ( int i = 1; i <= LastYear; i++ )
            {
                accountBalance[i] = accountBalance[i - 1] + Balance2( i ) + AccountInterest( i ) - TaxSum( i );
            }
        }

        public decimal AccountBalance( int year )
        {
            if ( year >= 0 && year <= LastYear )
            {
                // Year 0 is computed directly and never touches the cache.
                if ( year == 0 )
                {
                    return Balance2( year );
                }
                if ( accountBalance == null )
                {
                    CalcAccountValues();
                }
                if ( accountBalance == null )
                {
                    return 0;
                }
                // Unlike the cached entry for the same year, this result does not subtract that
                // year's TaxSum, and the next year's interest is computed on it.
                return accountBalance[year - 1] + Balance2( year ) + AccountInterest( year );
            }
            return 0;

        }

        public bool HasAccountInterest()
        {
            // Returns true if any rate CalculativeInterest could use is nonzero, whether flat or
            // year-specific; the credit rates count only when HasCreditInterest is set.
            return ( Financing.HasCreditInterest
                    && ( Financing.CreditInterest != 0 || Financing.CreditInterestDetail.Count != 0 ) )
                || Financing.Interest != 0
                || Financing.InterestDetail.Count != 0;
        }

        public decimal AccountInterest( int year )
        {
            decimal val;
            if ( year > 0 && year <= LastYear )
            {
                val = CalculativeInterest( AccountBalance( year - 1 ), year );
                // The first year is prorated by the months from the installation month through
                // December: installation in April gives 13 - 4 = 9, which is passed through
                // Divider() and then divided by 12.
                if ( year == 1 )
                {
                    return ( ( val * ( 13 - Installation.Month ).Divider() ) / 12 );
                }
                // The last year is prorated by MonthEnd() through Divider() over 12, except when
                // Installation.Month is 1, in which case the full interest applies.
                if ( year == LastYear && Installation.Month != 1 )
                {
                    return ( ( val * MonthEnd().Divider() ) / 12 );
                }
                return val;
            }
            return 0;
        }

        public decimal AccountBalanceAfterIntTax(int year)
        {
            if ( year < 0 || year > LastYear )
            {
                return 0;
            }

            // Builds the cache on first use; the returned value includes the year's interest and
            // has its TaxSum subtracted, unlike AccountBalance.
            if ( accountBalance == null )
            {
                CalcAccountValues();
            }
            if ( accountBalance == null )
            {
                return 0;
            }

            return accountBalance[year];
        }
        #endregion

        #region Income / Expenses for tax      T88/T98

        /// <summary>
        /// income value for tax calculation summand of modified result value
        /// </summary>
        public decimal IncomeForTax( int year )
        {
            if ( year < 0 || year > LastYear )
            {
                return 0;
            }
            // Taxable income is the sum of five income parts for the year.
            return
                IncomeFuerEinspeisungBeiEigennutzung( year )
                + Residual( year )
                + Direktverbauch( year )
                + EntnahmeStromBewertet( year )
                + ErloeseDirektvermarktung( year );
        }
        /// <summary>
        /// expense value for tax calculation summand of modified result value
        /// </summary>
        public decimal ExpensesForTax( int year )
        {
            decimal expenses = 0;
            if ( year >= 0 && year <= LastYear )
            {
                // Deconstruction is negated before it is added, so its sign is the reverse of the
                // other cost parts; interest on every credit from 0 to CreditCount - 1 is then
                // added.
                expenses = this.RunningCosts( year )
                    + RepairReserve( year )
                    + ( Deconstruction( year ) * -1 )
                    + Depreciation( year )
                    + SpecialDepreciation( year );
                for ( int i = 0; i < CreditCount; i++ )
                {
                    expenses += CreditInterest( i, year );
                }
            }
            return expenses;
        }
        /// <summary>
        /// expense value for tax calculation summand of modified result value
        /// </summary>
        public decimal ExpensesForTax_ResultPlan( int year )
        {
            decimal expenses = 0;
            if ( year >= 0 && year <= LastYear )
            {
                // Differs from ExpensesForTax only in two ways: it adds
                // BetriebskostenEigenverbrauch when Eigenstromnutzung.Direktverbrauch is set, and
                // it uses CreditInterest_ResultPlan for credit interest.
                expenses = this.RunningCosts( year )
                    + RepairReserve( year )
                    + ( Deconstruction( year ) * -1 )
                    + Depreciation( year )
                    + SpecialDepreciation( year );

                if ( Eigenstromnutzung.Direktverbrauch )
                {
                    expenses += BetriebskostenEigenverbrauch( year );
                }

                for ( int i = 0; i < CreditCount; i++ )
                {
                    expenses += CreditInterest_ResultPlan( i, year );
                }
            }
            return expenses;
        }

        /// <summary>
        /// result before tax
        /// </summary>
        public decimal BalanceBeforeTax( int year )
        {
            if ( year < 0 || year > LastYear )
            {
                return 0;
            }
            // Uses the result plan expenses rather than ExpensesForTax, so this value, and the
            // TaxBusiness built on it, include the result plan's credit interest and own-use
            // operating costs.
            return IncomeForTax( year ) - ExpensesForTax_ResultPlan( year );
        }


        #endregion
    }
}
