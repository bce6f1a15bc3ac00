using System;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    public partial class Project : Document
    {
        #region Methods

        public Credit GetCredit(int creditNum)
        {
            Credit credit = (Credit)Financing.GetCondition(creditNum);

            if (credit == null || credit.Condition == null || credit.Credit == null)
                return null;

            return credit;
        }

        public string GetCreditName(int creditNum)
        {
            Credit credit = (Credit)Financing.GetCondition(creditNum);

            if (credit == null || credit.Condition == null || credit.Credit == null)
                return "";

            // Building-savings contracts show only the condition name; other kinds add the credit
            // name in brackets.
            if (GetCredit(creditNum).Condition.Typ == CreditConditionTyp.Bausparer)
                return credit.Condition.Name;

            return credit.Condition.Name + " (" + credit.Credit.Name + ")";
        }


        private decimal CreditNominalInterest(Credit credit, int yearCredit)
        {
            if (credit == null || credit.Condition == null || credit.Credit == null)
                return 0;

            // Years outside the credit's term carry no interest.
            if (yearCredit < 0 || yearCredit > CreditLastYear(credit))
                return 0;

            // The surcharge applies only when interest adjustment is on and the fixed-interest
            // period has passed.
            if (!credit.Condition.InterestAdjustment || yearCredit <= credit.Credit.FixedInterestPeriod)
                return credit.Credit.InterestRateNominal / 100;

            return (credit.Credit.InterestRateNominal + credit.Condition.InterestSurcharge) / 100;
        }


        private decimal CreditNominalInterest(int creditNum, int yearCredit)
        {
            Credit credit = (Credit)Financing.GetCondition(creditNum);
            if (null == credit)
                return 0;

            return CreditNominalInterest(credit, yearCredit);
        }


        public decimal CreditPayment(int creditNum, int year)
        {
            decimal payment = 0;
            Credit credit = (Credit)Financing.GetCondition(creditNum);

            if (credit == null || credit.Condition == null || credit.Credit == null)
                return 0;

            if (year < 0 || year > LastYear)
                return 0;

            switch (credit.Condition.Typ)
            {
                case CreditConditionTyp.Kredit:
                    payment = CreditCosts(creditNum, year);
                    // In the payout year the payment is the credit amount instead of the costs.
                    if (year == credit.PaymentYear)
                        payment = Common.Zero(credit.Amount);
                    break;

                case CreditConditionTyp.Bausparer:
                    payment = Common.Zero(credit.Payment(year, MonthBegin()));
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

            if (credit == null || credit.Condition == null || credit.Credit == null)
                return false;

            if (AmortisationMethod.Annuity != credit.Condition.AmortisationMethod)
                return false;

            last = Common.Int(credit.Credit.Duration / credit.Condition.Period);
            // The arrays are indexed up to last, so the callers allocate last + 1 entries.
            if (amort.Length < last || resDebt.Length < last || last < 1)
                return false;

            // Converts the yearly percentage into a rate per period, e.g. 4 % with a period of 0.5
            // years gives 0.02.
            interest = credit.Credit.InterestRateNominal / 100 * credit.Condition.Period;
            // The annuity runs only over the periods after the repayment-free time.
            factor = Common.AnnuityFactor(interest, (credit.Credit.Duration - credit.Credit.RepaymentFreePeriod) / credit.Condition.Period);

            if (credit.Condition.InterestAdjustment)
            {
                interestAdjusted = interest + credit.Condition.InterestSurcharge / 100 * credit.Condition.Period;
                // The adjusted annuity covers the periods after both the fixed-interest and the
                // repayment-free time, whichever ends later.
                factorAdjusted = Common.AnnuityFactor(interestAdjusted, (credit.Credit.Duration - Math.Max(credit.Credit.FixedInterestPeriod, credit.Credit.RepaymentFreePeriod)) / credit.Condition.Period);
            }

            fixedEnd = Common.Int(credit.Credit.FixedInterestPeriod / credit.Condition.Period);

            amort[0] = 0;
            // Gross loan before the payout deduction, e.g. an amount of 9,500 at a payout rate of
            // 95 gives a starting debt of 10,000.
            resDebt[0] = credit.Amount * 100 / credit.Condition.PayoutRate;

            for (i = 1; i < last; i++)
            {
                // First year covered by period i, counting from 1; with a period of 0.5, periods 1
                // and 2 both fall into year 1.
                year = (int)((i - 1) * (double)credit.Condition.Period) + 1;

                if (year <= credit.Credit.RepaymentFreePeriod)
                {
                    amort[i] = 0;
                    resDebt[i] = resDebt[i - 1];
                }
                else if (credit.Condition.InterestAdjustment && year > credit.Credit.FixedInterestPeriod)
                {
                    // After the fixed-interest period the annuity is recomputed from the debt left
                    // at the end of that period (resDebt[fixedEnd]) at the surcharged rate, so the
                    // payment changes once and then stays constant.
                    amort[i] = factorAdjusted * resDebt[fixedEnd] - resDebt[i - 1] * interestAdjusted;
                    resDebt[i] = resDebt[i - 1] - amort[i];
                }
                else
                {
                    // Annuity phase: the constant payment is the factor times the gross loan;
                    // subtracting this period's interest on the previous debt leaves the repayment
                    // share.
                    amort[i] = factor * credit.Amount * 100 / credit.Condition.PayoutRate - resDebt[i - 1] * interest;
                    resDebt[i] = resDebt[i - 1] - amort[i];
                }
            }

            // The last period repays whatever debt is left, so rounding in the factor never leaves
            // a remainder.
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

            if (credit == null || credit.Condition == null || credit.Credit == null)
                return false;

            if (AmortisationMethod.Retainage != credit.Condition.AmortisationMethod)
                return false;

            last = Common.Int(credit.Credit.Duration / credit.Condition.Period);
            if (amort.Length < last || resDebt.Length < last)
                return false;

            periods = (credit.Credit.Duration - credit.Credit.RepaymentFreePeriod) / credit.Condition.Period;

            amort[0] = 0;
            resDebt[0] = credit.Amount * 100 / credit.Condition.PayoutRate;

            for (i = 1; i <= last; i++)
            {
                year = (int)((i - 1) * (double)credit.Condition.Period) + 1;

                if (year > credit.Credit.RepaymentFreePeriod)
                {
                    // Retainage: equal repayment shares, the gross loan spread over the periods
                    // after the repayment-free time.
                    amort[i] = credit.Amount * 100 / credit.Condition.PayoutRate / periods;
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
                // The last entry is overwritten with the whole gross loan, which is due in one sum
                // at the end.
                amort[amort.Length - 1] = credit.Amount * 100 / credit.Condition.PayoutRate;
                resDebt[amort.Length - 1] = resDebt[amort.Length - 2] - amort[amort.Length - 1];
            }

            return true;
        }


        //Berechnung der Kredite und Darlehn
        private void CalcCredits()
        {
            int i, count;
            bool success;
            Credit credit;

            // Both tables get one slot per credit; a slot stays null when the credit is missing,
            // incomplete, not of kind Kredit or its schedule fails.
            creditAmortisation = new decimal[CreditCount][];
            creditResidualDebt = new decimal[CreditCount][];

            for (i = 0; i < CreditCount; i++)
            {
                credit = (Credit)Financing.GetCondition(i);

                if (credit == null || credit.Condition == null || credit.Credit == null)
                {
                    creditAmortisation[i] = null;
                    creditResidualDebt[i] = null;
                    continue;
                }

                if (CreditConditionTyp.Kredit != credit.Condition.Typ)
                    continue;

                // Number of periods over the term; the schedule needs one extra entry for the
                // start at index 0.
                count = Common.Int(credit.Credit.Duration / credit.Condition.Period);
                creditAmortisation[i] = new decimal[count + 1];
                creditResidualDebt[i] = new decimal[count + 1];

                if (AmortisationMethod.Annuity == credit.Condition.AmortisationMethod)
                    success = CalcCreditAnnuity(credit, creditAmortisation[i], creditResidualDebt[i]);
                else if (AmortisationMethod.Retainage == credit.Condition.AmortisationMethod)
                    success = CalcCreditRetainage(credit, creditAmortisation[i], creditResidualDebt[i]);
                else
                    success = false;

                // A failed calculation leaves no partial schedule behind.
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
