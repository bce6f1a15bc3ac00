/*
 * Computes the per-kWh payment for self-consumed power, the yearly direct-consumption share and a
 * yearly account series for the self-consumption case. The account series is cached in
 * accountBalanceDirektverbrauch and filled lazily on first read. Each year's entry adds that
 * year's Balance2Direktverbrauch and interest to the previous entry and subtracts TaxSum. The
 * capital value is taken from the last cached year. The amortisation year is the first year in
 * which the cached balance crosses CreditCapital.
 */
using System;
using System.Linq;
using System.Xml.XPath;
using Galnelio.Practices;
using Galnelio.Wirtschaftlichkeit.models;
using System.Runtime.CompilerServices;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	public partial class Project : Document
    {
		[MethodImpl(MethodImplOptions.NoInlining)]
		public decimal VerguetungFuerEigennutzungProkWh()
		{
			var year = this.installation.Year;
			var month = this.installation.Month;
			decimal verguetungBis30Prozent;
			decimal verguetungUeber30Prozent;

			// Only installation years 2009 to 2012 get a rate; any other year returns 0. In 2009
			// and in the first half of 2010, only plants of size 30 or less get a flat rate, with
			// no split by quota.
			switch (year)
			{
				case 2009:
					if (this.installation.Size <= 30)
					{
						return 0.2501m;
					}
					return 0;
				case 2010:
					if (month <= 6)
					{
						if (this.installation.Size <= 30)
						{
							return 0.2276m;
						}
						return 0;
					}
					if (month < 10)
					{
						if (this.installation.Size > 500)
						{
							return 0;
						}
						// Each BerechneVerguetung result is clamped at zero. A quota of 30 or less
						// returns this lower rate on its own.
						verguetungBis30Prozent = Math.Max(BerechneVerguetung(0.1767m, 0.1601m, 0.1427m, 0m), 0m);
						if (this.Eigenstromnutzung.DirektverbrauchsQuote <= 30)
						{
							return verguetungBis30Prozent;
						}
						verguetungUeber30Prozent = Math.Max(BerechneVerguetung(0.2205m, 0.2039m, 0.1865m, 0m), 0m);
					}
					else
					{
						if (this.installation.Size > 500)
						{
							return 0;
						}
						verguetungBis30Prozent = Math.Max(BerechneVerguetung(0.1665m, 0.1504m, 0.1335m, 0m), 0m);
						if (this.Eigenstromnutzung.DirektverbrauchsQuote <= 30)
						{
							return verguetungBis30Prozent;
						}
						verguetungUeber30Prozent = Math.Max(BerechneVerguetung(0.2103m, 0.1942m, 0.1773m, 0m), 0m);
					}
					break;
				case 2011:
					if (this.installation.Size > 500)
					{
						return 0;
					}
					verguetungBis30Prozent = Math.Max(BerechneVerguetung(0.1236m, 0.1096m, 0.0949m, 0m), 0m);
					if (this.Eigenstromnutzung.DirektverbrauchsQuote <= 30)
					{
						return verguetungBis30Prozent;
					}
					verguetungUeber30Prozent = Math.Max(BerechneVerguetung(0.1674m, 0.1534m, 0.1387m, 0m), 0m);
					break;
				case 2012:
					// In 2012, only installation months 1 to 3 get a payment.
					if (month > 3)
					{
						return 0;
					}
					if (this.installation.Size > 500)
					{
						return 0;
					}
					verguetungBis30Prozent = Math.Max(BerechneVerguetung(0.0805m, 0.0685m, 0.056m, 0m), 0m);
					if (this.Eigenstromnutzung.DirektverbrauchsQuote <= 30)
					{
						return verguetungBis30Prozent;
					}
					verguetungUeber30Prozent = Math.Max(BerechneVerguetung(0.1243m, 0.1123m, 0.0998m, 0m), 0m);
					break;
				default:
					return 0;
			}

			// Mixes the two rates by quota share, so the first 30 points earn the lower rate and
			// the rest earn the higher one. For example, with quota 40, lower rate 0.10 and higher
			// rate 0.15, the result is (3 + 1.5) / 40 = 0.1125.
			return (30 * verguetungBis30Prozent
				+ (this.Eigenstromnutzung.DirektverbrauchsQuote - 30) * verguetungUeber30Prozent)
				/ this.Eigenstromnutzung.DirektverbrauchsQuote;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public decimal DirektverbauchsQuote(int p_Year)
		{
			// Off-grid installations count as fully self-consumed in every year.
			if (installation.Type == InstallationType.Inselanlagen_September2014)
			{
				return 100;
			}

			if (p_Year < 1)
				return 0;

			if (p_Year > LastYear)
				return 0;

			if (!eigenstromnutzung.Direktverbrauch)
				return 0;

			// Years before direct consumption starts yield 0. For an installation year of 2010
			// with DirektverbrauchJahr 2012, p_Year 1 and 2 return 0.
			if (p_Year <= this.Eigenstromnutzung.DirektverbrauchJahr - this.Installation.Year)
				return 0;

			IProzentualeVerteilungDerProduziertenEnergie result; 

			// A per-year list is used only when it holds at least p_Year entries; year p_Year is
			// kept under key p_Year - 1.
			if (eigenstromnutzung.DirektverbrauchDetail != null
				&& eigenstromnutzung.DirektverbrauchDetail.Count > 0
				&& eigenstromnutzung.DirektverbrauchDetail.Count >= p_Year)
			{
				double maxEinspeiseQuote = MaxEinspeiseQuote(p_Year);
				result = services.MarktintegrationsmodelService.Instance.CalcProzentualeVerteilungDerProduziertenEnergie(maxEinspeiseQuote, (double)(decimal)eigenstromnutzung.DirektverbrauchDetail[p_Year - 1], (double)eigenstromnutzung.DirektvermarktungsQuote);
			}
			else
			{
				double maxEinspeiseQuote = MaxEinspeiseQuote(p_Year);
				result = services.MarktintegrationsmodelService.Instance.CalcProzentualeVerteilungDerProduziertenEnergie(maxEinspeiseQuote, (double)eigenstromnutzung.DirektverbrauchsQuote, (double)eigenstromnutzung.DirektvermarktungsQuote);
			}

			// Only the own-consumption percentage of the computed split is returned.
			return (decimal)(double)result.EigenverbrauchInProzent;

		}

		#region CapitalValueEigenstromNutzung

		/// <summary>
		/// Calculates the capital value of the investment.
		/// </summary>
		/// <returns>the capital value of the investment.</returns>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public decimal CapitalValueEigenstromNutzung()
		{
			try
			{
				// If an OverflowException occurs anywhere in the balance chain, the capital value
				// falls back to 0.
				return CompoundInterest(AccountBalanceAfterIntTaxDirektverbrauch(LastYear), LastYear, 0);
			}
			catch (OverflowException)
			{
				return 0;
			}
		}

		#endregion

		#region AccountBalanceAfterIntTaxDirektverbrauch

		/// <summary>
		/// the calculated account balance after interest tax direktverbrauch
		/// </summary>
		/// <param name="year">year of calculation</param>
		/// <returns>the account balance after interest tax</returns>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public decimal AccountBalanceAfterIntTaxDirektverbrauch(int year)
		{
			if (year < 0)
				return 0;
			if (year > LastYear)
				return 0;

			// The whole series is computed once and then reused, so later reads are plain array
			// lookups.
			if (accountBalanceDirektverbrauch == null)
				CalcAccountValuesDirektverrbauch();
			if (accountBalanceDirektverbrauch != null)
				return accountBalanceDirektverbrauch[year];
			else
				return 0;
		}

		#endregion

		#region AccountInterest
		[MethodImpl(MethodImplOptions.NoInlining)]
		public decimal AccountInterestDirektverbrauch(int year)
		{
			if (year == 0 || year < 0)
				return 0;
			if (year > LastYear)
				return 0;

			// Interest is charged on the previous year's balance. For year 1 that is the
			// Balance2Direktverbrauch(0) value.
			decimal interest = CalculativeInterest(AccountBalanceDirektverbrauch(year - 1), year);
			// Prorates the first year by the months remaining. For installation month 4, the
			// interest is multiplied by 9/12.
			if (year == 1)
				return interest * (13 - this.Installation.Month) / 12;
			// The last year is prorated by MonthEnd() months unless the installation started in
			// January.
			if (year == LastYear && this.Installation.Month != 1)
				return interest * MonthEnd() / 12;
			return interest;
		}


		#endregion

		#region AccountBalance

		/// <summary>
		/// Calculates the account balance for a requested year.
		/// </summary>
		/// <param name="year">the calculated year</param>
		/// <returns>the account balance of the calculated year</returns>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public decimal AccountBalanceDirektverbrauch(int year)
		{
			if (year < 0)
				return 0;
			if (year > LastYear)
				return 0;
			// Year 0 has no predecessor, so it equals Balance2Direktverbrauch(0), the same value
			// as the first cache entry.
			if (year == 0)
				return Balance2Direktverbrauch(year);

			if (accountBalanceDirektverbrauch == null)
				CalcAccountValuesDirektverrbauch();
			// Unlike the cached series, this sum does not subtract TaxSum.
			if (accountBalanceDirektverbrauch != null)
				return accountBalanceDirektverbrauch[year - 1]
					+ Balance2Direktverbrauch(year)
					+ AccountInterestDirektverbrauch(year);
			else
				return 0;
		}
		#endregion

		#region CalcAccountValuesDirektverrbauch

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void CalcAccountValuesDirektverrbauch()
		{
			// The array is assigned before the loop. The AccountInterestDirektverbrauch calls
			// inside the loop therefore find it non-null and read entries already filled, rather
			// than starting another build.
			accountBalanceDirektverbrauch = new decimal[LastYear + 1];
			accountBalanceDirektverbrauch[0] = Balance2Direktverbrauch(0);
			for (int i = 1; i <= LastYear; i++)
			{
				// Interest for year i is based on AccountBalanceDirektverbrauch(i - 1), which
				// reads cache entry i - 2 that is already set.
				accountBalanceDirektverbrauch[i] = accountBalanceDirektverbrauch[i - 1] + Balance2Direktverbrauch(i) + AccountInterestDirektverbrauch(i) - TaxSum(i);
			}
		}
		#endregion

		#region DynamicAmortisationDirektverbrauch

		/// <summary>
		/// Calculates the dynamic amortisation of the investment.
		/// </summary>
		/// <returns>the amortisation of the investment (year).</returns>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public decimal DynamicAmortisationDirektverbrauch()
		{
			decimal credit = CreditCapital(0);
			decimal balance = AccountBalanceAfterIntTaxDirektverbrauch(0);
			// Records on which side of the credit year 0 lies. The loop returns the first year
			// that lands on the other side. For example, if year 0 is 100 below and year 5 is 20
			// above, the result is 5.
			bool startCondition = balance - credit <= 0;
			for (int i = 1; i <= LastYear; i++)
			{
				credit = CreditCapital(i);
				balance = AccountBalanceAfterIntTaxDirektverbrauch(i);

				var compare = balance - credit;
				if ((compare <= 0) != startCondition)
				{
					return i;
				}
			}
			// If the balance never crosses the credit within LastYear years, an exception is
			// thrown.
			throw new Exception();
		}
		#endregion
	}
}
