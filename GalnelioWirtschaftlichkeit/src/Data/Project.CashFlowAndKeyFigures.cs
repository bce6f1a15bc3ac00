using System;
using System.Linq;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Represents a project.
    /// </summary>
    public partial class Project : Document
    {
        #region Private methods (4)

        /// <summary>
        /// Calculates the compound interest of a value from the start year to the end year.
        /// </summary>
        /// <returns>The value compounded forward, or discounted back if the end year lies before the start year.</returns>
        private decimal CompoundInterest(decimal val, int startYear, int endYear)
        {
            // CompoundInterest: the sign of the value picks the rate. Negative balances accrue at
            // the debit rate and others at the regular rate, for the whole span, even if
            // compounding would change the sign.
            decimal interest = 0;
            InterestType interestType = InterestType.Credit;
            bool forward = startYear <= endYear;
            
            if (val < 0)
            {
                interestType = InterestType.Debit;
            }
            else
            {
                interestType = InterestType.Credit;
            }
            
            // Both ends are inclusive in either direction. Discounting from LastYear back to 0
            // divides once for every year, including LastYear itself and year 0, which has a zero
            // rate.
            for (int y = startYear; forward ? y <= endYear : y >= endYear; y += forward ? 1 : -1)
            {
                interest = this.Interest(interestType, y);
                
                // The last year is checked before year 1, so a project whose last year is year 1
                // gets only the MonthEnd fraction. Example: a 6% rate with MonthEnd 6 applies 3%.
                if (y == this.LastYear)
                {
                    // if its the last year count only for this last months the interest percentage
                    interest *= this.MonthEnd() / (decimal)12;
                }
                else if (y == 1)
                {
                    // the first year we count only the months from the begin of operation
                    interest *= (13 - this.MonthBegin()) / (decimal)12;
                }
                else if (y <= 0)
                {
                    // the investment year has no interest
                    interest = 0;
                }
                
                // calculate compound interest (forward) or discount it (backward)
                if (forward)
                {
                    // Interest gives the rate as a fraction, so 0.05 means a factor of 1.05.
                    val *= 1 + interest;
                }
                else
                {
                    val /= 1 + interest;
                }
            }
            
            return val;
        }
        
        /// <summary>
        /// Gets the ending rate (EIL - start rate + EV)
        /// </summary>
        /// <returns>The ending rate we have to pay</returns>
        private decimal ENT() 
        {
            decimal start = 0, val = 0;
            
            // ENT: only years with a negative Balance2 count. Each one is compounded forward to
            // the last year, so the result is zero or negative.
            for (int i = 1; i <= this.LastYear; i++) 
            {
                start = this.Balance2(i);
                if (start < 0) 
                {
                    val += this.CompoundInterest(start, i, this.LastYear);
                }
            }
            
            return val;
        }
        
        /// <summary>
        /// Gets the start rate (WFK + Schuldenstand aus Festgeldkonto) (EIL - reinvest)
        /// </summary>
        /// <returns>The start rate, we need for the financing</returns>
        private decimal EIL() 
        {
            decimal start = 0, val = 0;
            
            // EIL: the same negative years are discounted back to year 0 instead of forward.
            for (int i = 1; i <= this.LastYear; i++) 
            {
                start = this.Balance2(i);
                if (start < 0)         
                {
                    val += this.CompoundInterest(start, i, 0);
                }
            }
            
            return val;
        }
        
        /// <summary>
        /// Gets the ending value of a credit (end starting rate + earnings)
        /// </summary>
        /// <returns>The ending value</returns>
        private decimal EV()
        {
            decimal val = 0, yearValue = 0;
            
            for (int y = 1; y <= this.LastYear; y++)
            {
                yearValue = this.Balance(y) 
                         + this.Residual(y) 
                         + this.Deconstruction(y) 
                         - this.TaxPayment(y);
                // Compounding starts at y + 1 so a year's value earns no interest in its own year.
                // The last year's value is added unchanged (CompoundInterest would discount it).
                val += y < this.LastYear ? this.CompoundInterest(yearValue, y + 1, this.LastYear) : yearValue;
            }
            
            return val;
        }
        
        #endregion
        
        #region Interface methods

        /// <summary>
        /// Gets the project cashflow after tax for a year.
        /// </summary>
        /// <param name="year">The year.</param>
        /// <returns>The cash flow value.</returns>
        public decimal BalanceAfterTax(int year)
        {
            if (year < 0 || year > this.LastYear)
            {
                return decimal.Zero;
            }

            return this.BalanceBeforeTax(year) - this.TaxBusiness(year);
        }
        
        /// <summary>
        /// Determines whether project has a vat payment.
        /// </summary>
        /// <returns>True if its a vat payment, otherwise false.</returns>
        public bool HasVatPayment()
        {
            return this.tax.HasVAT;
        }
        
        /// <summary>
        /// Gets the vat payment of a specific year.
        /// </summary>
        /// <param name="year">The year.</param>
        /// <returns>The vat payment of the specific year</returns>
        public decimal VatPayment(int year)
        {
            // The refund only ever falls in year 1, and only when the tax settings ask for it.
            if (year < 0 || year > this.LastYear || year == 0)
            {
                return decimal.Zero;
            }
            else if (year != 1 || !this.tax.HasVAT)
            {
                return decimal.Zero;
            }
            
            // The value is negative, so subtracting it in the cash flows adds the refund. Example:
            // net costs 100000 at 19% give -19000, and year 1 gains 19000.
            return -this.InvestmentCostsNet() * this.Tax.VAT / 100;
        }
        
        /// <summary>
        /// Gets the gross cash flow. (Before Tax)
        /// </summary>
        /// <param name="year">The specific year.</param>
        /// <returns>The gross cash flow of the given year.</returns>
        public decimal GrossCashFlow(int year)
        {
            if (year < 0 || year > this.LastYear)
            {
                return decimal.Zero;
            }
            
            decimal val = 0;
            
            // Only year 0 carries the gross investment. Income and costs are still added for year
            // 0 as for every other year.
            if (year == 0)
            {
                val = -this.InvestmentCostsGross();
            }
            else
            {
                val = 0;
            }
            
            val += this.Income(year) - this.RunningCosts(year) + this.ErloeseDirektvermarktung(year);
            
            for (int i = 0; i < this.CreditCount; i++)
            {
                val -= this.CreditPayment(i, year);
            }
            
            val -= this.VatPayment(year);

            return val;
        }
        
        /// <summary>
        /// Gets the net cash flow. (After Tax)
        /// </summary>
        /// <param name="year">The specific year.</param>
        /// <returns>The net cash flow of the given year.</returns>
        public decimal NetCashFlow(int year)
        {
            if (year < 0 || year > this.LastYear)
            {
                return decimal.Zero;
            }
            
            return this.GrossCashFlow(year) - this.TaxPayment(year);
        }

        /// <summary>
        /// Gets the gross cash flow liq. (Before Tax)
        /// </summary>
        /// <param name="year">The specific year.</param>
        /// <returns>The gross cash flow of the given year.</returns>
        public decimal GrossCashFlowLiq(int year)
        {
            decimal val;
            
            if (year < 0 || year > this.LastYear)
            {
                return decimal.Zero;
            }

            if (year == 0)
            {
                val = -this.InvestmentCostsGross();
            }
            else
            {
                val = 0;
            }
            
            // This matches GrossCashFlow except for RunningCostsLiq, which is the liquidity view
            // of the running costs.
            val += this.Income(year) - this.RunningCostsLiq(year) + this.ErloeseDirektvermarktung(year);
            
            for (int i = 0; i < this.CreditCount; i++)
            {
                val -= this.CreditPayment(i, year);
            }

            val -= this.VatPayment(year);

            return val;
        }
        
        /// <summary>
        /// Gets the net cash flow liq. (After Tax)
        /// </summary>
        /// <param name="year">The specific year.</param>
        /// <returns>The net cash flow of the given year, but for liquidity only.</returns>
        public decimal NetCashFlowLiq(int year)
        {
            if (year < 0 || year > this.LastYear)
            {
                return decimal.Zero;
            }
            
            return this.GrossCashFlowLiq(year) - this.TaxPayment(year);
        }

        /// <summary>
        /// Calculates the liquidity for a specific year.
        /// </summary>
        /// <param name="year">The year.</param>
        /// <returns>The liquidity.</returns>
        public decimal Liquidity(int year)
        {
            if (year < 0 || year > this.LastYear)
            {
                return decimal.Zero;
            }
            
            return this.NetCashFlowLiq(year) - this.RepairReserve(year) + this.DeconstrAndResidual(year);
        }
        
        /// <summary>
        /// Gets the accumulated liquidity of different years.
        /// </summary>
        /// <param name="year">The year.</param>
        /// <returns>The accumulated liquidity.</returns>
        public decimal LiquidityAcc(int year)
        {
            decimal result = 0;
            // The flag is shared project state and is changed for the whole loop. Keep the restore
            // below on every normal path, or later calculations will run without own consumption.
            bool hasEigenstromnutzung = this.Eigenstromnutzung.Direktverbrauch;
            
            // the feed-in tariff we will not receive, but need this for
            // our calculation so we have to avoid this by set 
            // "Eigenstrom Active" to false during the accumulation
            this.Eigenstromnutzung.Direktverbrauch = false;
            
            for (int i = 0; i <= year; i++)
            {
                // A year past LastYear yields zero rather than a partial sum. A negative year
                // skips the loop and also yields zero.
                if (year > this.LastYear)
                {
                    result = 0;
                    break;
                }
                
                result += this.Liquidity(i);
            }
            
            // restore the former state
            this.Eigenstromnutzung.Direktverbrauch = hasEigenstromnutzung;
            
            return result;
        }
        
        /// <summary>
        /// Gets the capital value.
        /// </summary>
        /// <returns>The capital value.</returns>
        public decimal CapitalValue()
        {
            try
            {
                // The account balance of the last year is discounted back to year 0 at the
                // year-dependent rates.
                decimal val = this.CompoundInterest(this.AccountBalanceAfterIntTax(this.LastYear), this.LastYear, 0);
                
                return val;
            }
            catch (OverflowException)
            {                
                return decimal.Zero;
            }
        }
        
        /// <summary>
        /// Gets the capital ikv. (Internal calculation rate)
        /// </summary>
        /// <returns>The capital ikv (like Excel+ := IKV()).</returns>
        public decimal CapitalIKV()
        {
            try
            {
                return this.IrrSimulation();
            }
            catch (OverflowException)
            {                
                return decimal.Zero;
            }
        }

        /// <summary>
        /// Gets the dynamic ekr.
        /// </summary>
        /// <returns>The dynamic ekr.</returns>
        public decimal DynamicEKR()
        {
            double amortisation, val, invest, k;
            
            amortisation = (double)this.Duration();
            k = (double)this.EIL();
            val = (double)this.ENT();
            invest = (double)this.AccountBalanceAfterIntTax(0);
            
            try
            {
                // This is the n-th root of the final value over the discounted start need, scaled
                // by 100. Example: 150000 over 100000 for 10 years gives 1.5^0.1 ≈ 1.0414, so
                // 104.14. The result is a growth factor in percent, not the rate alone.
                if (invest + k != -1d)
                {
                    // A zero duration or a zero denominator returns 0 instead of dividing by zero.
                    if (amortisation != 0 && invest + k != 0)
                    {
                        // If the base is negative, Math.Pow gives NaN. The decimal cast then
                        // throws OverflowException, which the catch turns into zero.
                        return (decimal)Math.Pow(val / (-(invest + k)), (double)1.0d / amortisation) * 100;
                    }
                }
                
                // the return that will have no data
                return 0;
            }
            catch (OverflowException)
            {                
                return decimal.Zero;
            }
        }

        /// <summary>
        /// Gets the dynamic roi.
        /// </summary>
        /// <returns>The dynamic roi.</returns>
        public decimal DynamicROI()
        {
            decimal invest;
            double amortisation;
            
            invest = this.InvestmentCosts();
            amortisation = (double)this.Duration();
            
            // With no positive investment, no return is computed.
            if (invest > 0)
            {
                if (amortisation != 0)
                {
                    try
                    {
                        // This is the same root form as DynamicEKR, based on EV over the
                        // investment costs. A result of 100 means no growth.
                        return (decimal)Math.Pow((double)(this.EV() / invest), (double)1.0d / amortisation) * 100;
                    }
                    catch (OverflowException)
                    {                
                        return decimal.Zero;
                    }
                }
            }
            
            return 0;
        }
        
        /// <summary>
        /// Gets the dynamic amortisation.
        /// </summary>
        /// <returns>The dynamic amortisation.</returns>
        public decimal DynamicAmortisation()
        {
            bool vz = false;
            int i = 0;
            decimal val = 0, acc = 0;
            
            do
            {
                // Year 0 only sets the starting sign of credit capital plus balance. Every later
                // year is compared with that sign.
                if (i == 0) // the investment year
                {
                    val = -this.CreditCapital(0);
                }
                else if (i > this.LastYear)
                {
                    // If the sign never changes up to LastYear, a plain Exception is thrown.
                    // Callers must expect this when a project never pays back.
                    throw new Exception();
                }
                else
                {
                    val = -this.CreditCapital(i);
                }
                
                acc = this.AccountBalanceAfterIntTax(i);
                
                if (i == 0)
                {
                    // the first year we have no vz, we continue with the next 
                    // year
                    vz = ((val + acc) >= 0);

                    i = 1;
                }
                else if (vz == ((val + acc) >= 0))
                {
                    // years that have not reached 0 or cross it for the first 
                    // time
                    i++;
                }
                else
                {
                    // if we cross 0, the current year is the amortisation year
                    return i;
                }
            } while (true);
        }
        #endregion
    }
}
