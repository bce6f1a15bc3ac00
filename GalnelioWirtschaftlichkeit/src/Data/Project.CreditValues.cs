using System;
using Galnelio.Practices;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	public partial class Project : Document
	{
		/// <summary>
		/// + First period of nominal interest
		/// </summary>
		private int PeriodStart(Credit credit, int year)
		{
			if (credit == null)
				return 0;
			else if (credit.Variant == null)
				return 0;
			else if (credit.Condition == null)
				return 0;
			else if (year <= credit.Year)
				return 0;
			else if (year > CreditLastYear(credit))
				return 0;
			else {
				int creditYear = year - credit.Year;
				// From the start month (1..12): 13 - month is the months
				// left in the first year, divided by the period length in years. Example: month 4,
				// quarterly (Period 0.25): 9 / 12 / 0.25 = 3 periods.
				decimal periodStartS = (13 - this.Installation.Month) / 12.0m / credit.Condition.AmortisationFreq;
				// The second year starts after the whole periods of the first, see PeriodCount.
				int periodStart = (int)Math.Floor(periodStartS) + 1;
				if (creditYear != 1) {
					// From the second credit year on, each year adds 1 / Period whole periods to
					// the first-year offset; year one always starts at period 1.
					return ((int)(1 / credit.Condition.AmortisationFreq)) * (creditYear - 2) + periodStart;
				} else {
					return 1;
				}
			}
		}

		private int PeriodCount(Credit credit, int year)
		{
			if (credit == null)
				return 0;
			if (credit.Variant == null)
				return 0;
			if (credit.Condition == null)
				return 0;
			if (year <= credit.Year)
				return 0;
			if (year > CreditLastYear(credit))
				return 0;
			// A start in month 1 means every year holds full periods and no extra partial year is
			// appended.
			if (Installation.Month == 1)
				return (int)(1.0m / credit.Condition.AmortisationFreq);
			if (year == credit.Year + 1) {
				// First year gets only whole periods falling after the start month, so the value
				// is floored; month 4 with monthly periods gives 9.
				decimal periodCountS = (13 - this.Installation.Month) / 12.0m / credit.Condition.AmortisationFreq;
				return (int)Math.Floor(periodCountS);
			}
			if (year == CreditLastYear(credit)) {
				// The last year takes the remaining months before the start month, rounded up to
				// the periods the first year left; month 4 with monthly periods gives 3, so first
				// and last years together make one full year.
				decimal periodCountS = (this.Installation.Month - 1) / 12.0m / credit.Condition.AmortisationFreq;
				return (int)Math.Ceiling(periodCountS);
			}
			return (int)(1.0m / credit.Condition.AmortisationFreq);
		}

		private int CreditLastYear(Credit credit)
		{
			// A start after month 1 spreads the term over one more calendar year to hold the
			// trailing partial periods.
			return credit.Year + credit.Variant.Period + (Installation.Month == 1 ? 0 : 1);
		}

		public decimal CreditCosts(int creditNum, int year)
		{
			return CreditAmortisation(creditNum, year) + CreditInterest(creditNum, year);
		}

		public decimal CreditAmortisation(int creditNum, int year)
		{
			// Berechnet die Tilgung des Kredits für das gegebene Jahr

			Credit credit = Financing.GetCredit(creditNum);
			if (credit == null || credit.Variant == null || credit.Condition == null)
				return 0;
			if (credit.Condition.ConditionTyp != CreditConditionTyp.Kredit) {
				if (credit.Condition.ConditionTyp == CreditConditionTyp.Bausparer)
					return credit.GetTilgung(year, MonthBegin());
				return 0;
			}
			// The tables are built lazily; a second check covers CalcCredits leaving this credit
			// without a table.
			if (creditAmortisation == null || creditAmortisation [creditNum] == null)
				CalcCredits();
			if (creditAmortisation == null || creditAmortisation [creditNum] == null)
				return 0;
			decimal result = 0;

			// Index 0 of the amortisation table holds no repayment; period i repays entry i, so
			// the year's periods are read from PeriodStart on.
			int periodStart = PeriodStart(credit, year);
			int periodCount = PeriodCount(credit, year);
			for (int i = periodStart; i < creditAmortisation [creditNum].Length; i++) {
				// Stops after this year's periods even when the table has more entries.
				if (i - periodStart >= periodCount)
					break;
				result += creditAmortisation [creditNum] [i];
			}
			return result;
		}

		public decimal CreditInterest_ResultPlan(int creditNum, int year)
		{
			Credit credit = Financing.GetCredit(creditNum);
			if (credit == null || credit.Variant == null || credit.Condition == null)
				return 0;
			if (credit.Condition.ConditionTyp != CreditConditionTyp.Kredit) {
				if (credit.Condition.ConditionTyp != CreditConditionTyp.Bausparer)
					return 0;
				decimal result1 = 0;
				result1 += credit.GetZinsen(year, MonthBegin());
				if (year == credit.Year + 1)
					result1 += credit.Amount / credit.Condition.Payout * (100 - credit.Condition.Payout);
				return result1;
			}
			if (creditResidualDebt == null || creditResidualDebt [creditNum] == null)
				CalcCredits();
			if (creditResidualDebt == null || creditResidualDebt [creditNum] == null)
				return 0;
			decimal result = 0;
			int periodCount = PeriodCount(credit, year);
			int period = PeriodStart(credit, year);
			int creditYear = year - credit.Year - 1;
			for (int i = 0; i < periodCount; i++, period++) {
				if (period > creditResidualDebt [creditNum].Length || period <= 0)
					break;
				// In the final partial year, periods from the start month on use the next year's
				// nominal rate.
				if (creditYear == credit.Variant.Period + credit.Year && i >= MonthBegin() - 1) {
					// Like CreditInterest, this reads the residual debt of the period before, hence the period
					// - 1 index and the bound allowing period equal to the length.
					result += creditResidualDebt [creditNum] [period - 1]
						* CreditNominalInterest(creditNum, creditYear + 1);
				} else {
					result += creditResidualDebt [creditNum] [period - 1]
						* CreditNominalInterest(creditNum, creditYear);
				}
			}
			if (year == credit.Year + 1) {
				// Disagio is the amount grossed up by the payout percentage minus the amount;
				// Payout 96 on 10000 gives about 416.67.
				decimal disagio = credit.Amount / (credit.Condition.Payout / 100) - credit.Amount;
				// The summed per-period debt times rate is scaled by Period to turn an annual rate
				// into a per-period charge.
				return result * credit.Condition.AmortisationFreq + disagio;
			}
			return result * credit.Condition.AmortisationFreq;
		}

		public decimal CreditInterest(int creditNum, int year)
		{
			Credit credit = Financing.GetCredit(creditNum);
			if (credit == null || credit.Variant == null || credit.Condition == null)
				return new decimal(0);
			if (credit.Condition.ConditionTyp != CreditConditionTyp.Kredit) {
				if (credit.Condition.ConditionTyp != CreditConditionTyp.Bausparer)
					return new decimal(0);
				return Math.Abs(credit.GetZinsen(year, MonthBegin()));
			}
			if (creditResidualDebt == null || creditResidualDebt [creditNum] == null)
				CalcCredits();
			if (creditResidualDebt == null || creditResidualDebt [creditNum] == null)
				return new decimal(0);
			decimal result = 0;
			int periodCount = PeriodCount(credit, year);
			int period = PeriodStart(credit, year);
			int creditYear = year - credit.Year - 1;
			for (int i = 0; i < periodCount; i++, period++) {
				// Interest of a period is charged on the residual debt at its start, the entry of
				// the period before.
				if (period > creditResidualDebt [creditNum].Length || period <= 0)
					break;
				if (creditYear == credit.Variant.Period + credit.Year && i >= MonthBegin() - 1) {
					result += creditResidualDebt [creditNum] [period - 1]
						* CreditNominalInterest(creditNum, creditYear + 1);
				} else {
					result += creditResidualDebt [creditNum] [period - 1]
						* CreditNominalInterest(creditNum, creditYear);
				}
			}
			// Here the disagio is booked in YearBegin itself, one year earlier than in
			// CreditInterest_ResultPlan.
			if (year == credit.Year) {
				decimal disagio = credit.Amount / (credit.Condition.Payout / 100) - credit.Amount;
				return result * credit.Condition.AmortisationFreq + disagio;
			}
			return result * credit.Condition.AmortisationFreq;
		}

		public decimal CreditResidualDebt(int creditNum, int year)
		{
			Credit credit = Financing.GetCredit(creditNum);
			if (credit == null || credit.Variant == null || credit.Condition == null)
				return 0;
			if (credit.Condition.ConditionTyp != CreditConditionTyp.Kredit) {
				if (credit.Condition.ConditionTyp == CreditConditionTyp.Bausparer)
					return credit.GetRestschuld(year, MonthBegin());
				return 0;
			}
			if (creditResidualDebt == null || creditResidualDebt [creditNum] == null)
				CalcCredits();
			if (creditResidualDebt == null || creditResidualDebt [creditNum] == null)
				return new decimal(0);
			if (year < credit.Year)
				return 0;
            if (year > CreditLastYear(credit)) {
                return 0;
            }
            // Index 0 holds the full initial debt, returned for the begin year and when no period
            // applies.
            if (year == credit.Year) {
                return creditResidualDebt [creditNum] [0];
            }
			int period = PeriodStart(credit, year);
			if (period == 0) {
				return creditResidualDebt [creditNum] [0];
			}
			// The debt at year end is the entry of the year's last period.
			period += PeriodCount(credit, year) - 1;
			if (period >= creditResidualDebt [creditNum].Length)
				return new decimal(0);
			return creditResidualDebt [creditNum] [period];
		}

		public decimal CreditCapital(int year)
		{
			// Berechtnet das Kapital das benötigt wird um die Kredite für das gegebene Jahr zu tilgen

			if (year < 0)
				return new decimal(0);
			decimal result = new decimal(0);
			for (int j = 0; j < CreditCount; j++) {
				if (year > LastYear)
					continue;
				result += CreditResidualDebt(j, year);
			}
			return result;
		}

		public bool HasTaxBusiness()
		{
			return (Tax != null && Tax.CustomerType == CustomerType.Company);
		}
	}
}
