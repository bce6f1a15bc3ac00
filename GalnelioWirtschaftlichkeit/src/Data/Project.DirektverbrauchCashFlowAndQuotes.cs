/*
 * Computes the yearly economics of self-consumption ("Direktverbrauch") installations as part of
 * Project. It covers the gross liquidity cash flow, the net or gross investment costs, running
 * costs prorated over partial first and last years, break-even years, savings-plan payments and
 * the direct-marketing and feed-in quotas. Year 0 is the investment year and years 1 to LastYear
 * are the operating years; out-of-range years mostly yield 0. Installation, Eigenstromnutzung,
 * Financing and Tax are the shared state read throughout. The quota methods build a distribution
 * profile through MarktintegrationsmodelService, capped by MaxEinspeiseQuote.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Xml.Schema;
using Galnelio.Contracts;
using Galnelio.Helper;
using Galnelio.Wirtschaftlichkeit.enums;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    public partial class Project : Document
    {
        #region Methods

        /// <summary>
        /// Der Gros-Cashflow des Direktverbrauchs
        /// </summary>
        /// <param name="year"></param>
        /// <returns></returns>
        public decimal GrossCashFlowLiqDirektverbrauch(int year)
        {
            // The balance starts with the negative gross investment in year 0 only; later years
            // start from 0.
            decimal brutto;
            if (year == 0)
            {
                brutto = -InvestmentCostsGrossDirektverbrauch();
            }
            else
            {
                brutto = 0;
            }

            // Negative years and years after LastYear yield 0 even though year 0's investment was
            // already assigned above.
            if (year < 0)
            {
                return 0;
            }

            if (year <= LastYear)
            {
                // Incomes and avoided costs are added, and running costs, own-use operating costs
                // and EEG deductions are subtracted. RunningCostsLiq is used here, not
                // RunningCostsLiqDirektverbrauch.
                brutto = brutto
                         + IncomeFuerEinspeisungBeiEigennutzung(year)
                         + Direktverbauch(year)
                         - RunningCostsLiq(year)
                         - BetriebskostenEigenverbrauch(year)
                         + VermiedeneStrombezugskosten(year)
                         - get_EEGUmLAgeAbzuege(year)
                         + ErloeseDirektvermarktung(year);

            }
            else
            {
                return 0;
            }

            // Each credit's payment for this year is subtracted, one per index from 0 to
            // CreditCount - 1.
            for (int i = 0; i < CreditCount; i++)
            {
                brutto = brutto - CreditPayment(i, year);
            }

            // VAT payment is subtracted last, after the credits.
            brutto = brutto - VatPayment(year);

            return brutto;
        }

        /// <summary>
        /// Berechnung, ab welchem Jahr ein Eigenstromverbrauch sinnvoll ist
        /// </summary>
        /// <returns></returns>
        public int EigenstromnutzungSinvoll()
        {
            // Only indexes 0 to LastYear - 1 are checked; the first year whose profit per kWh is
            // zero or positive wins.
            for (int i = 0; i < LastYear; i++)
            {
                if ((GewinnVerlustEigennutzungProKWH(i) >= 0))
                {
                    return i;
                }
            }

            // int.MaxValue means no checked year breaks even, so callers must treat it as "never"
            // rather than as a year.
            return int.MaxValue;
        }

        /// <summary>
        /// Gibt die Investitionskosten des Direktverbrauchs zurück basierend auf der gesetzten SteuerRechnung
        /// </summary>
        /// <returns></returns>
        public decimal InvestmentCostsDirektverbrauch()
        {
            // The net basis (VAT deductible) selects the net costs, otherwise the gross costs.
            if (Tax.HasVAT)
            {
                return InvestmentCostsNetDirektverbrauch();
            }

            return InvestmentCostsGrossDirektverbrauch();
        }

        /// <summary>
        /// Berechnet aus den Investitionskosten und den einmaligen Kosten den gesamten Netto Preis der Anlagen
        /// </summary>
        /// <returns></returns>
        public decimal InvestmentCostsNetDirektverbrauch()
        {
            decimal kosten = 0;

            // Only the Total and Detailed types set a value; any other type leaves kosten at 0, so
            // only the one-off costs are returned.
            switch (Installation.InvestmentCosts.Type)
            {
                case InvestmentCostType.Total:
                    kosten = Installation.InvestmentCosts.Total;
                    break;
                case InvestmentCostType.Detailed:
                    // Example: Generator 10000, Inverter 2000, Subsidy 1000 and the other parts 0
                    // give 11000 before the one-off costs.
                    kosten = Installation.InvestmentCosts.Generator
                             + Installation.InvestmentCosts.Inverter
                             + Installation.InvestmentCosts.Connection
                             + Installation.InvestmentCosts.Counter
                             + Installation.InvestmentCosts.Installation
                             + Installation.InvestmentCosts.Misc
                             - Installation.InvestmentCosts.Subsidy;
                    break;
            }

            return kosten + EinmaligeKostenDirektverbrauch();
        }
        /// <summary>
        /// Gibt die laufenden Kosten des Direktverbrauchs für das Jahr zurück
        /// </summary>
        /// <returns></returns>
        public decimal RunningCostsLiqDirektverbrauch(int year)
        {
            // For the percentage type the year range checks below are not applied; the result
            // always comes from RunningCosts plus BetriebskostenEigenverbrauch.
            if (Installation.RunningCosts.Type == RunningCostsType.Percentage)
            {
                return RunningCosts(year) + BetriebskostenEigenverbrauch(year);
            }

            if (year < 0)
            {
                return 0;
            }

            if (year > LastYear)
            {
                return 0;
            }

            // Grid connection and setup are one-off costs that are spread over years 0 and 1 only.
            decimal einmaligeKosten = Installation.RunningCosts.Netzanschluss
                                      + Installation.RunningCosts.Einrichtung;

            decimal kosten = Installation.RunningCosts.Repair
                             + Installation.RunningCosts.Administration
                             + Installation.RunningCosts.Misc
                             + Installation.RunningCosts.Rent
                             + Installation.RunningCosts.Insurance
                             + BetriebskostenEigenverbrauch(year);

            // The year 0 and year 1 branches are tested before the LastYear branch, so with
            // LastYear 1 the year 1 proration is used.
            if (year == 0)
            {
                // The decimal is multiplied first, so the month factor is not cut to 0 by integer
                // division. Example: MonthBegin 4 charges 9/12 of the one-off costs now and 3/12
                // in year 1.
                return einmaligeKosten * (13 - MonthBegin()) / 12;
            }

            if (year == 1)
            {
                // Year 1 carries the share of the one-off costs that year 0 left, so they are
                // charged once in all, while the yearly costs are prorated with year 0's factor.
                return einmaligeKosten * (MonthBegin() - 1) / 12 + kosten * (13 - MonthBegin()) / 12;
            }

            // In the last year only MonthEnd months are charged. Example: MonthEnd 6 charges half
            // the yearly costs.
            if (year == LastYear)
            {
                return kosten * MonthEnd() / 12;
            }

            // Full middle years delegate to the general running costs plus own-use operating
            // costs.
            return RunningCosts(year) + BetriebskostenEigenverbrauch(year);
        }

        /// <summary>
        /// Berechnung der Einspeise- bzw. Zusatzleistungsvergütungen
        /// </summary>
        /// <param name="EigenverbrauchKleiner30kWp">Indirekter Eigenverbrauch bis 30 kWp</param>
        /// <param name="EigenverbrauchGroeßer30Kleiner100kWp">Indirekter Eigenverbrauch 30 - 100 kWp</param>
        /// <param name="EigenverbrauchGroeßer100Kleiner500kWp">Indirekter Eigenverbrauch 100 - 500 kWp</param>
        /// <param name="EigenverbrauchGroeßer500kWp">Indirekter Eigenverbrauch über 500 kWp</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private decimal BerechneVerguetung(decimal EigenverbrauchKleiner30kWp, decimal EigenverbrauchGroeßer30Kleiner100kWp, decimal EigenverbrauchGroeßer100Kleiner500kWp, decimal EigenverbrauchGroeßer500kWp)
        {
            decimal result;
            // The result is a size-weighted average of the band rates, using band widths of 30, 70
            // and 400 kWp plus the rest above 500.
            if (this.installation.Size > 500)
            {
                result = (30 * EigenverbrauchKleiner30kWp + 70 * EigenverbrauchGroeßer30Kleiner100kWp
                    + 400 * EigenverbrauchGroeßer100Kleiner500kWp + (this.installation.Size - 500) * EigenverbrauchGroeßer500kWp)
                    / this.installation.Size;
            }
            else if (this.installation.Size > 100)
            {
                // Example: Size 150 gives (30·a + 70·b + 50·c) / 150, where a, b and c are the
                // first three rates.
                result = (30 * EigenverbrauchKleiner30kWp + 70 * EigenverbrauchGroeßer30Kleiner100kWp
                    + (this.installation.Size - 100) * EigenverbrauchGroeßer100Kleiner500kWp) / this.installation.Size;
            }
            else if (this.installation.Size > 30)
            {
                result = (30 * EigenverbrauchKleiner30kWp
                    + (this.installation.Size - 30) * EigenverbrauchGroeßer30Kleiner100kWp) / this.installation.Size;
            }
            else
            {
                // Sizes up to and including 30 get the first rate unchanged, so no division
                // happens for size 0.
                result = EigenverbrauchKleiner30kWp;
            }
            return result;
        }

        /// <summary>
        /// Berechnung des Bausparers
        /// </summary>
        /// <param name="creditNum">Fallnummer</param>
        /// <param name="year">Das entsprechende Jahr</param>
        /// <returns>Summe des zu überweisenden Betrags</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal BausparerAnsparung(int creditNum, int year)
        {
            // A payment is returned only if the credit exists, has a nonzero amount and has a
            // condition of type Bausparer; every other case yields 0.
            var credit = Financing.GetCredit(creditNum);
            if (credit != null)
            {
                if (credit.Amount != 0)
                {
                    if (credit.Condition != null)
                    {
                        if (credit.Condition.ConditionTyp == CreditConditionTyp.Bausparer)
                        {
                            // MonthBegin is passed so the savings plan can account for a partial
                            // first year.
                            return credit.GetAnsparung(year, MonthBegin());
                        }
                    }
                }
            }

            return 0;
        }

        /// <summary>
        /// Berechnung des Amortisationsjahr der Zusatzinvestition
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public int ZusatzinvestAmortisationsJahr()
        {
            // quothe holds the amount still to be recovered; it starts with the up-front outlay
            // and shrinks by each year's benefit.
            decimal quothe = 0;

            // With extra investments the outlay is the sum of the yearly feed-in list entries;
            // otherwise the per-kWp value is added once per loop step while the counter is below
            // Size. Example: Size 10 adds it ten times.
            if (this.Eigenstromnutzung.Zusatzinvestitionen != null && this.Eigenstromnutzung.Zusatzinvestitionen.Count > 0)
            {
                for (int i = 0; i < this.Eigenstromnutzung.EnergieEinspeiseverguetungInFolgejahren.Count; i++)
                {
                    quothe = quothe + (decimal)this.Eigenstromnutzung.EnergieEinspeiseverguetungInFolgejahren[i];
                }
            }
            else
            {
                for (int i = 0; i < this.installation.Size; i++)
                {
                    quothe = quothe + this.Eigenstromnutzung.EnegieEinspeiseverguetungJeKWp;
                }
            }

            // The deduction after first feed-in is added to the outlay before any year is counted.
            quothe = quothe + this.Eigenstromnutzung.AbschlagNachErsterEinspeisung;

            // Years run from 1 up to 99 without regard to LastYear.
            for (var jahr = 1; jahr < 100; jahr++)
            {
                // Each year subtracts avoided purchase costs and direct use, and adds back EEG
                // deductions, as in the cash flow.
                quothe = quothe - this.VermiedeneStrombezugskosten(jahr);
                quothe = quothe + this.get_EEGUmLAgeAbzuege(jahr);
                quothe = quothe - this.Direktverbauch(jahr);

                if (quothe <= 0)
                {
                    // The first year in which the balance reaches zero or below is the payback
                    // year.
                    return jahr;
                }
            }
            // 100 means the outlay was not recovered within 99 years.
            return 100;
        }
        /// <summary>
        /// Berechnung der Direktvermarktungsquote
        /// </summary>
        /// <param name="p_Year"></param>
        /// <returns>Die Prozentuale Direktvermarktungsquote</returns>	
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal DirektvermarktungsQuote(int p_Year)
        {
            // Installations of this type have no direct marketing, so the quota is 0 in every
            // year.
            if (installation.Type == InstallationType.Inselanlagen_September2014)
            {
                return 0;
            }

            // Only operating years 1 to LastYear have a quota.
            if (p_Year <= 0)
            {
                return 0;
            }

            if (p_Year > LastYear)
            {
                return 0;
            }

            // The yearly values are only used when the list holds at least p_Year entries; year
            // p_Year is kept under key p_Year - 1.
            if (Eigenstromnutzung.DirektverbrauchDetail != null
                && Eigenstromnutzung.DirektverbrauchDetail.Count > 0
                && Eigenstromnutzung.DirektverbrauchDetail.Count >= p_Year)
            {
                var einspeiseQuote = MaxEinspeiseQuote(p_Year);

                // The self-consumption share only enters the profile in the years that
                // DirektverbauchsQuote gives one; before own use starts 0 is passed.
                var jahresProfil =
                    services.MarktintegrationsmodelService.Instance.CalcProzentualeVerteilungDerProduziertenEnergie(einspeiseQuote,
                                                                         Eigenstromnutzung.Direktverbrauch && DirektverbauchsQuote(p_Year) > 0
                                                                             ? (double)(decimal)
                                                                               Eigenstromnutzung.DirektverbrauchDetail[p_Year - 1]
                                                                             : 0,
                                                                         (double)
                                                                         Eigenstromnutzung.DirektvermarktungsQuote);

                // The profile gives a percentage and this method returns a fraction. Example: 25
                // becomes 0.25. EinspeiseQuote returns its value in percent.
                return (decimal)jahresProfil.DirektvermarktungInProzent / 100;
            }

            // Without enough yearly values, the single DirektverbrauchsQuote is used for every
            // year instead.
            var maxEinspeiseQuote = MaxEinspeiseQuote(p_Year);

            var profil =
                services.MarktintegrationsmodelService.Instance.CalcProzentualeVerteilungDerProduziertenEnergie(maxEinspeiseQuote,
                                                                     Eigenstromnutzung.Direktverbrauch && DirektverbauchsQuote(p_Year) > 0
                                                                         ? (double)
                                                                           Eigenstromnutzung.DirektverbrauchsQuote
                                                                         : 0,
                                                                     (double)
                                                                     Eigenstromnutzung.DirektvermarktungsQuote);

            return (decimal)profil.DirektvermarktungInProzent / 100;
        }

        /// <summary>
        /// berechnet die max. Einspeisequote
        /// </summary>
        /// <param name="p_Year"></param>
        /// <returns>
        /// <see cref="double"/>
        /// </returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private double MaxEinspeiseQuote(int p_Year)
        {
            // The legal maximum only applies to self-consumption installations up to year 21.
            // It is called with a zero-based year, so p_Year 1 becomes 0.
            if (this.Eigenstromnutzung.Direktverbrauch && p_Year <= 21)
            {
                // Size, commissioning year and month, and the path of the feed-in tariff file are
                // passed along with the zero-based year.
                return PaymentEeg.GetQuoteDerMaximalGesetzlichGefoerdertenEnergieFuerDeutschlandInProzent(
                    (double)this.Installation.Size, this.Installation.Year,
                    this.Installation.Month, p_Year - 1, (string)GetPfadEinspeiseverguetungsdatei(GetInitKlasse()));
            }

            // 100 puts no cap on the fed-in share.
            return 100;
        }

        /// <summary>
        /// Berechnung Einspeisequote
        /// </summary>
        /// <param name="p_Year"></param>
        /// <returns>EInspeiseQuote für das jeweilige Jahr</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal EinspeiseQuote(int p_Year)
        {
            // Year 0 and negative years have no feed-in quota, and years after LastYear also fall
            // through to 0 at the end.
            if (p_Year <= 0)
            {
                return 0;
            }

            if (p_Year <= LastYear)
            {
                // Yearly values count only if the list reaches index p_Year - 1, the same test as
                // in DirektvermarktungsQuote.
                bool jahresWerteVorhanden = Eigenstromnutzung.DirektverbrauchDetail != null
                                            && Eigenstromnutzung.DirektverbrauchDetail.Count > 0
                                            && Eigenstromnutzung.DirektverbrauchDetail.Count >= p_Year;

                // The calendar year is the installation year plus p_Year. Example: an installation
                // from 2012 uses the profile from year 2 (2014) and the simple rest rule in year 1
                // (2013).
                if (p_Year + Installation.Year >= 2014)
                {
                    if (jahresWerteVorhanden)
                    {
                        var maxEinspeiseQuote = MaxEinspeiseQuote(p_Year);

                        var profil =
                            services.MarktintegrationsmodelService.Instance.CalcProzentualeVerteilungDerProduziertenEnergie(maxEinspeiseQuote,
                                                                                 Eigenstromnutzung.Direktverbrauch && DirektverbauchsQuote(p_Year) > 0
                                                                                     ? (double)(decimal)
                                                                                       Eigenstromnutzung.DirektverbrauchDetail[p_Year - 1]
                                                                                     : 0,
                                                                                 (double)
                                                                                 Eigenstromnutzung.DirektvermarktungsQuote);

                        // The grid feed-in share is returned in percent, not divided by 100.
                        return (decimal)profil.NetzeinspeisungInProzent;
                    }
                    else
                    {
                        // Without yearly values, the single DirektverbrauchsQuote feeds the
                        // profile instead of a per-year entry.
                        var maxEinspeiseQuote = MaxEinspeiseQuote(p_Year);

                        var profil =
                            services.MarktintegrationsmodelService.Instance.CalcProzentualeVerteilungDerProduziertenEnergie(maxEinspeiseQuote,
                                                                                 Eigenstromnutzung.Direktverbrauch && DirektverbauchsQuote(p_Year) > 0
                                                                                     ? (double)
                                                                                       Eigenstromnutzung.DirektverbrauchsQuote
                                                                                     : 0,
                                                                                 (double)
                                                                                 Eigenstromnutzung.DirektvermarktungsQuote);

                        return (decimal)profil.NetzeinspeisungInProzent;
                    }
                }
                else
                {
                    if (jahresWerteVorhanden)
                    {
                        // Before 2014 the feed-in quota is whatever the direct-marketing share
                        // leaves over, in percent. Example: 30 gives 70. The yearly values are
                        // kept from key 0 for year 1.
                        return 100 - (decimal)Eigenstromnutzung.DirektverbrauchDetail[p_Year - 1];
                    }

                    // Without yearly values the rest is taken from DirektvermarktungsQuote.
                    // Example: 20 gives 80.
                    return 100 - Eigenstromnutzung.DirektvermarktungsQuote;
                }
            }

            // Years after LastYear have no feed-in quota.
            return 0;
        }
        #endregion
    }
}
