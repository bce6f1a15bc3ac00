/*
 * Derives credit figures for a project from its Financing: lookups that treat a credit lacking
 * Condition or Variant as absent, the nominal interest rate for a credit year, the yearly payment,
 * and per-period amortisation and residual-debt schedules. CalcCredits walks each credit index,
 * sizes two arrays for every Kredit-type credit and fills them through CalcCreditAnnuity or
 * CalcCreditRetainage according to the amortisation method, storing the results in
 * creditAmortisation and creditResidualDebt. Both calculators share one layout: index 0 holds the
 * starting nominal debt with zero amortisation, and each later index is one amortisation period. A
 * credit whose schedule cannot be built is left with null entries.
 */
using System;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    public partial class Project : Document
    {
        #region Methods

        public Credit GetCredit(int creditNum)
        {
            Credit credit = Financing.GetCredit(creditNum);

            // A credit only counts as usable when both its Condition and its Variant are set, so
            // callers can dereference them without further checks.
            if (credit == null || credit.Condition == null || credit.Variant == null)
                return null;

            return credit;
        }

        public string GetCreditName(int creditNum)
        {
            Credit credit = Financing.GetCredit(creditNum);

            if (credit == null || credit.Condition == null || credit.Variant == null)
                return "";

            // Bausparer credits are named by their condition alone, while other types append the
            // variant name in parentheses.
            if (GetCredit(creditNum).Condition.ConditionTyp == CreditConditionTyp.Bausparer)
                return credit.Condition.Name;

            return credit.Condition.Name + " (" + credit.Variant.Name + ")";
        }


        private decimal CreditNominalInterest(Credit credit, int yearCredit)
        {
            if (credit == null || credit.Condition == null || credit.Variant == null)
                return 0;

            // Years outside 0 through CreditLastYear yield a rate of zero rather than an error.
            if (yearCredit < 0 || yearCredit > CreditLastYear(credit))
                return 0;

            // Returns a fraction, not a percentage: with Interest 3.5, InterestInc 1 and
            // InterestBinding 10, year 10 gives 0.035 and year 11 gives 0.045.
            if (!credit.Condition.HasInterestInc || yearCredit <= credit.Variant.InterestBinding)
                return credit.Variant.Interest / 100;

            return (credit.Variant.Interest + credit.Condition.InterestInc) / 100;
        }


        private decimal CreditNominalInterest(int creditNum, int yearCredit)
        {
            Credit credit = Financing.GetCredit(creditNum);
            if (null == credit)
                return 0;

            return CreditNominalInterest(credit, yearCredit);
        }


        public decimal CreditPayment(int creditNum, int year)
        {
            decimal payment = 0;
            Credit credit = Financing.GetCredit(creditNum);

            if (credit == null || credit.Condition == null || credit.Variant == null)
                return 0;

            if (year < 0 || year > LastYear)
                return 0;

            switch (credit.Condition.ConditionTyp)
            {
                case CreditConditionTyp.Kredit:
                    payment = CreditCosts(creditNum, year);
                    // In the credit's own start year the payment is the credit amount instead of
                    // its costs, so the payout shows up in that year.
                    if (year == credit.Year)
                        payment = Common.Zero(credit.Amount);
                    break;

                case CreditConditionTyp.Bausparer:
                    // Bausparer payments come from the credit itself, using the project's starting
                    // month.
                    payment = Common.Zero(credit.GetBausparer(year, MonthBegin()));
                    break;
            }

            return payment;
        }

        #endregion


        #region Credit Computation

        /// <summary>
        /// Berechnung Annuitätendarlehen
        /// </summary>
        /// <param name="credit">Kredit</param>
        private bool CalcCreditAnnuity(Credit credit, decimal[] amort, decimal[] resDebt)
        {
            int i, fixedEnd, year, last;
            decimal interest = 0, interestAdjusted = 0, factor = 0, factorAdjusted = 0;

            if (credit == null || credit.Condition == null || credit.Variant == null)
                return false;

            if (AmortisationMethod.Annuity != credit.Condition.AmortisationMethod)
                return false;

            // AmortisationFreq is the length of one period in years, so Period 10 with frequency
            // 0.5 gives last = 20 periods and arrays of at least 21 entries.
            last = Common.Int(credit.Variant.Period / credit.Condition.AmortisationFreq);
            if (amort.Length < last || resDebt.Length < last || last < 1)
                return false;

            // The yearly rate is scaled to one period: 4 percent with frequency 0.5 becomes 0.02
            // per period.
            interest = credit.Variant.Interest / 100 * credit.Condition.AmortisationFreq;
            // The annuity factor covers only the periods after the amortisation-free phase.
            factor = Annuity(interest, (credit.Variant.Period - credit.Variant.PeriodAmortisationFree) / credit.Condition.AmortisationFreq);

            if (credit.Condition.HasInterestInc)
            {
                interestAdjusted = interest + credit.Condition.InterestInc / 100 * credit.Condition.AmortisationFreq;
                // After the interest binding the rate rises by InterestInc, and a new factor is
                // taken over the periods left after both binding and the amortisation-free phase.
                factorAdjusted = Annuity(interestAdjusted, (credit.Variant.Period - Math.Max(credit.Variant.InterestBinding, credit.Variant.PeriodAmortisationFree)) / credit.Condition.AmortisationFreq);
            }

            fixedEnd = Common.Int(credit.Variant.InterestBinding / credit.Condition.AmortisationFreq);

            amort[0] = 0;
            // The debt is grossed up by the payout percentage: Amount 95000 at Payout 95 gives a
            // nominal debt of 100000.
            resDebt[0] = credit.Amount * 100 / credit.Condition.Payout;

            for (i = 1; i < last; i++)
            {
                // Maps a period index to its credit year: with frequency 0.5, indices 1 and 2 give
                // year 1 and index 3 gives year 2.
                year = (int)((i - 1) * (double)credit.Condition.AmortisationFreq) + 1;

                if (year <= credit.Variant.PeriodAmortisationFree)
                {
                    amort[i] = 0;
                    resDebt[i] = resDebt[i - 1];
                }
                else if (credit.Condition.HasInterestInc && year > credit.Variant.InterestBinding)
                {
                    // After the binding, the constant rate is recomputed from the debt left at the
                    // end of the binding; the interest share on the previous debt is subtracted to
                    // get the repayment.
                    amort[i] = factorAdjusted * resDebt[fixedEnd] - resDebt[i - 1] * interestAdjusted;
                    resDebt[i] = resDebt[i - 1] - amort[i];
                }
                else
                {
                    // The constant annuity on the nominal debt minus the interest on the previous
                    // debt gives the repayment part of the period.
                    amort[i] = factor * credit.Amount * 100 / credit.Condition.Payout - resDebt[i - 1] * interest;
                    resDebt[i] = resDebt[i - 1] - amort[i];
                }
            }

            // The final period repays the whole remaining debt, so the schedule ends at zero
            // regardless of rounding.
            amort[last] = resDebt[last - 1];
            resDebt[last] = 0;

            return true;
        }


        /// <summary>
        /// Berechnung Bausparer
        /// </summary>
        /// <param name="credit">Bausparer</param>
        private bool CalcCreditRetainage(Credit credit, decimal[] amort, decimal[] resDebt)
        {
            int i, year, last;
            decimal periods;

            if (credit == null || credit.Condition == null || credit.Variant == null)
                return false;

            if (AmortisationMethod.Retainage != credit.Condition.AmortisationMethod)
                return false;

            last = Common.Int(credit.Variant.Period / credit.Condition.AmortisationFreq);
            if (amort.Length < last || resDebt.Length < last)
                return false;

            // Retainage repays equal shares: nominal 100000, Period 10, two free years and
            // frequency 1 give 8 periods of 12500 each.
            periods = (credit.Variant.Period - credit.Variant.PeriodAmortisationFree) / credit.Condition.AmortisationFreq;

            amort[0] = 0;
            resDebt[0] = credit.Amount * 100 / credit.Condition.Payout;

            for (i = 1; i <= last; i++)
            {
                year = (int)((i - 1) * (double)credit.Condition.AmortisationFreq) + 1;

                if (year > credit.Variant.PeriodAmortisationFree)
                {
                    amort[i] = credit.Amount * 100 / credit.Condition.Payout / periods;
                    resDebt[i] = resDebt[i - 1] - amort[i];
                }
                else
                {
                    amort[i] = 0;
                    resDebt[i] = resDebt[i - 1];
                }
            }

            if (periods != 0)
            {
                // The last period repays whatever debt is left, so rounding in the shares never
                // leaves a remainder.
                amort[amort.Length - 1] = resDebt[amort.Length - 2];
                resDebt[amort.Length - 1] = 0;
            }

            return true;
        }


        //Berechnung der Kredite und Darlehn
        private void CalcCredits()
        {
            int i, count;
            bool success;
            Credit credit;

            // Rebuilt on each call; entries for credits of another type stay at the default null
            // because the loop skips them.
            creditAmortisation = new decimal[CreditCount][];
            creditResidualDebt = new decimal[CreditCount][];

            for (i = 0; i < CreditCount; i++)
            {
                credit = Financing.GetCredit(i);

                if (credit == null || credit.Condition == null || credit.Variant == null)
                {
                    creditAmortisation[i] = null;
                    creditResidualDebt[i] = null;
                    continue;
                }

                if (CreditConditionTyp.Kredit != credit.Condition.ConditionTyp)
                    continue;

                count = Common.Int(credit.Variant.Period / credit.Condition.AmortisationFreq);
                // One extra slot holds the starting state at index 0 ahead of the count periods.
                creditAmortisation[i] = new decimal[count + 1];
                creditResidualDebt[i] = new decimal[count + 1];

                if (AmortisationMethod.Annuity == credit.Condition.AmortisationMethod)
                    success = CalcCreditAnnuity(credit, creditAmortisation[i], creditResidualDebt[i]);
                else if (AmortisationMethod.Retainage == credit.Condition.AmortisationMethod)
                    success = CalcCreditRetainage(credit, creditAmortisation[i], creditResidualDebt[i]);
                else
                    success = false;

                // A failed calculation leaves no partially filled schedule behind.
                if (!success)
                {
                    creditAmortisation[i] = null;
                    creditResidualDebt[i] = null;
                }
            }
        }

        #endregion
    }
}
