/*
 * Computes investment figures for a plant: present values of yearly returns, internal rate of
 * return, payback year, net present value, annualised equity return and debt-service coverage. The
 * class is a singleton that is created lazily and reached through Instance. It holds no other
 * state, so each method works only on its arguments. CalcInternerZinsfuss alone relies on another
 * service, which supplies the number of years to evaluate, and passes the surpluses to
 * Economic.ikv_prozent. Failures inside try blocks become 0 or NaN instead of exceptions.
 */
using System;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Wirtschaftlichkeit.Helper;
namespace Galnelio.Wirtschaftlichkeit.services
{
	public class BetriebswirtschaftlicheKennzahlenService
	{
		private static BetriebswirtschaftlicheKennzahlenService s_Instance;
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		private BetriebswirtschaftlicheKennzahlenService()
		{
			
		}
		
		public static BetriebswirtschaftlicheKennzahlenService Instance
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			get { return s_Instance ?? (s_Instance = new BetriebswirtschaftlicheKennzahlenService()); }
		}
		
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public double[] CalcBarwertDerRueckfluesse(double[] p_RueckflussProJahr, double p_KalkulationszinsfussInProzent)
		{
			if (p_RueckflussProJahr == null)
			{
				return null;
			}
			if (p_RueckflussProJahr.Length <= 0)
			{
				return new double[0];
			}
			double[] result = new double[p_RueckflussProJahr.Length];
			for (int i = 0; i < result.Length; ++i)
			{
				// The first entry is discounted over one full year; for example, at 5 percent the
				// factors are 1/1.05 ≈ 0.952 for index 0 and 1/1.1025 ≈ 0.907 for index 1.
				double faktorAbzinsung = 1d / Math.Pow(1d + p_KalkulationszinsfussInProzent/100, (i + 1));
				result[i] = faktorAbzinsung * p_RueckflussProJahr[i];
			}
			return result;
		}
		
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public double CalcInternerZinsfuss(DateTime p_Inbetriebnahmedatum, Startgenauigkeit p_Startgenauigkeit, double p_Investitionssumme, double[] p_ArrJaehrlicherUeberschuss)
		{
			if (p_Investitionssumme <= 0)
			{
				return 0;
			}
			double rendite;
			try
			{
				int anzahlJahre = EinspeiseverguetungService.Instance.GetZeitraumDerGesetzlichenFoerderunginJahren(p_Inbetriebnahmedatum, p_Startgenauigkeit);
				// The surpluses are fitted to the subsidy period: years with no entry, or a null
				// input, count as 0, and entries beyond the period are ignored.
				double[] ArrJaehrlicherUeberschuss = new double[anzahlJahre];
				for (int i = 0; i < anzahlJahre; i++)
				{
					if (p_ArrJaehrlicherUeberschuss == null || i >= p_ArrJaehrlicherUeberschuss.Length)
					{
						ArrJaehrlicherUeberschuss[i] = 0;
					}
					else
					{
						ArrJaehrlicherUeberschuss[i] = p_ArrJaehrlicherUeberschuss[i];
					}
				}
				try
				{
					rendite = Economic.ikv_prozent(p_Investitionssumme, ArrJaehrlicherUeberschuss);
				}
				catch (Exception)
				{
					return double.NaN;
				}

				if (p_Inbetriebnahmedatum.Month != 1)
				{
					// This is the share of the first calendar year still to run, counting the
					// start month; an April start gives (13 - 4) / 12 = 0.75.
					double teilanteil = (13d - p_Inbetriebnahmedatum.Month) / 12;
					double zinssatz = (rendite / 100);
					// The first year's surplus is discounted with simple interest over that share;
					// at 8 percent and 0.75 the divisor is 1.06.
					double rueckZeitwert = ArrJaehrlicherUeberschuss[0] * Math.Pow(1 + zinssatz * teilanteil, -1);
					double[] Restwerte = new double[anzahlJahre - 1];

					for (int i = 1; i < anzahlJahre; i++)
					{
						Restwerte[i - 1] = ArrJaehrlicherUeberschuss[i] * Math.Pow(1 + zinssatz * teilanteil, -1);
					}

					if (p_Startgenauigkeit == Startgenauigkeit.Tagesgenau)
					{
						// For a day-precise start, the last remaining year is kept undiscounted.
						// With a single year this index is -1, and the outer catch then returns
						// NaN.
						Restwerte[anzahlJahre - 2] = ArrJaehrlicherUeberschuss[anzahlJahre - 1];
					}

					rendite = Economic.ikv_prozent(-1 * (-1 * p_Investitionssumme + rueckZeitwert), Restwerte);
				}
			}
			catch (Exception)
			{
				return double.NaN;
			}

			return rendite;
		}

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public int CalcDynamischeAmortisation(double p_Investitionssumme, double[] p_ArrJaehrlicherUeberschuss)
		{
			if (p_ArrJaehrlicherUeberschuss == null) return 0;
			if (p_ArrJaehrlicherUeberschuss.Length <= 0) return 0;
			try
			{
				double aktuellerWert = -p_Investitionssumme;
				// Loop runs from 1 through Length, so every year's surplus is added; the
				// result is the 1-based year in which the running sum first turns
				// positive, or 0 if it never does.
				for (int pos = 1; pos <= p_ArrJaehrlicherUeberschuss.Length; pos++)
				{
					aktuellerWert += p_ArrJaehrlicherUeberschuss[pos - 1];
					if (aktuellerWert > 0)
					{
						return pos;
					}
				}
			}
			catch (Exception)
			{
				return 0;
			}
			return 0;
		}

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public double CalcKapitalwert(DateTime p_Inbetriebnahmedatum, double p_Investitionssumme, double[] p_ArrJaehrlicherUeberschuss, double p_KalkulationszinsfussInProzent = 0)
		{
			if (p_ArrJaehrlicherUeberschuss == null) return 0;
			if (p_ArrJaehrlicherUeberschuss.Length <= 0) return 0;
			try
			{
				double kapitalwert;

				double teilanteil = (13d - p_Inbetriebnahmedatum.Month) / 12;
				kapitalwert = -p_Investitionssumme + (-p_Investitionssumme * p_KalkulationszinsfussInProzent / 100 * teilanteil) + p_ArrJaehrlicherUeberschuss[0];
				for (int pos = 1; pos < p_ArrJaehrlicherUeberschuss.Length; ++pos)
				{
					kapitalwert += kapitalwert * p_KalkulationszinsfussInProzent / 100 + p_ArrJaehrlicherUeberschuss[pos];
				}
				int betrachtungszeitraum = p_ArrJaehrlicherUeberschuss.Length - 1;
				while (betrachtungszeitraum > 0)
				{
					kapitalwert /= 1 + p_KalkulationszinsfussInProzent / 100;
					betrachtungszeitraum -= 1;
				}
				kapitalwert /= 1 + p_KalkulationszinsfussInProzent / 100 * teilanteil;
				return kapitalwert;
			}
			catch (Exception)
			{
				return 0;
			}
		}

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public double CalcEigenkapitalRenditeInProzent(double p_Eigenkapital, double p_GewinnZumEndeDesBetrachtungszeitraums, int p_BetrachtungszeitsraumInJahren)
		{
			if (p_Eigenkapital <= 0)
			{
				return double.NaN;
			}

			if (p_BetrachtungszeitsraumInJahren <= 0)
			{
				return double.NaN;
			}

			// This is the compound annual growth rate; 100 growing to 200 over 10 years gives
			// 2^0.1 - 1 ≈ 7.18 percent. A negative ratio over more than one year makes Math.Pow
			// return NaN.
			return (Math.Pow((p_GewinnZumEndeDesBetrachtungszeitraums / p_Eigenkapital), (1d / p_BetrachtungszeitsraumInJahren))-1) * 100;
		}
		
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		public double CalcSchuldendienstdeckungsgradInProzent(double p_Ebitda, double p_Zinsaufwendungen, double p_Tilgungszahlungen)
		{
			double nenner = p_Zinsaufwendungen + p_Tilgungszahlungen;
			// When interest plus repayment is close to zero, the method returns 100. Otherwise
			// EBITDA 150 against 100 gives 150.
			if (Math.Abs(nenner) > 0.0001)
			{
				return (p_Ebitda / nenner) * 100;
			}

			return 100;
		}
	}
}
