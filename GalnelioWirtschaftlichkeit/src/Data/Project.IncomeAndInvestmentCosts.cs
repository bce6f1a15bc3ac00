/*
 * Computes the yearly money and energy figures of a project: running costs and the repair reserve,
 * production after power loss, feed-in payment and income, the yearly balance, and investment
 * costs on a net or gross basis. Years run from 1 to LastYear, and every yearly method returns 0
 * outside that range. The exception is RunningCostsLiq, which also has a year 0 for one-time
 * costs. The first and last years are prorated using MonthBegin and MonthEnd. Income chains
 * Production and Payment together, and Balance adds Income to the other yearly revenues and
 * subtracts the costs. Tax.HasVAT decides whether costs are taken net or with VAT added.
 */
using System;
using System.Runtime.CompilerServices;
using Galnelio.Contracts;
using Galnelio.Helper;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Hauptklasse zur Berechnung eines Projekt
    /// </summary>
    public partial class Project : Document
    {
        /// <summary>
        /// Laufende Kosten (Liquidität)
        /// Jahr 0: einmalige Kosten anteilig
        /// Jahr 1: einmalige Kosten und jährliche Kosten anteilig
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal RunningCostsLiq(int year)
        {
            // Percentage-based running costs have no one-time part, so the liquidity view is just
            // RunningCosts, and that includes year 0.
            if (Installation.RunningCosts.Type == RunningCostsType.Percentage)
                return RunningCosts(year);

            // Year 0 is valid here and holds the prorated one-time costs, so only negative years
            // are rejected.
            if (year < 0)
                return 0;
            if (year > LastYear)
                return 0;

            //Einmalige Kosten
            decimal einmaligeKosten = Installation.RunningCosts.Netzanschluss +
                                      Installation.RunningCosts.Einrichtung;

            //Jährliche Kosten
            decimal runningCosts = Installation.RunningCosts.Insurance +
                                   Installation.RunningCosts.Repair +
                                   Installation.RunningCosts.Counter +
                                   Installation.RunningCosts.Rent +
                                   Installation.RunningCosts.Administration;

            //mit Mehrwertsteuer
            if (!Tax.HasVAT)
                runningCosts = decimal.Multiply(runningCosts, (1 + Tax.VAT / 100));

            //Jahr 0
            if (year == 0)
                return einmaligeKosten * (13m - MonthBegin()) / 12;
            //Kosten des 1.Jahres
            else if (year == 1)
                return einmaligeKosten * (MonthBegin() - 1) / 12 + runningCosts * (13m - MonthBegin()) / 12;
            else
                return RunningCosts(year);
        }

        /// <summary>
        /// Repairreserve aktiv
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool HasRepairReserve()
        {
            // A reserve of zero or less counts as inactive.
            return Installation.RunningCosts.RepairReserve > 0;
        }

        /// <summary>
        /// Repairreserve aktiv
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool HasDetailedRepairRes()
        {
            // A non-empty detail table means yearly amounts were entered by hand. In RepairReserve
            // those amounts override the flat reserve.
            return Installation.RunningCosts.RepairReserveDetail.Count != 0;
        }

        /// <summary>
        /// Reparatuer Kosten je Jahr
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal RepairReserve(int year)
        {
            // The reserve starts in year 1, so year 0 and negative years return 0.
            if (year <= 0)
                return 0;
            if (year > LastYear)
                return 0;

            //Reparaturkosten nach Jahren
            if (Installation.RunningCosts.RepairReserveDetail.ContainsKey(year))
                return (decimal)Installation.RunningCosts.RepairReserveDetail[year];

            //Erstes Jahr anteilig
            if (year == 1)
                return Installation.RunningCosts.RepairReserve * (13m - MonthBegin()) / 12;
            //Letztes Jahr anteilig
            else if (year == LastYear)
                return Installation.RunningCosts.RepairReserve * MonthEnd() / 12;

            // A year with a detail entry takes that amount in full, without proration. Otherwise,
            // with a reserve of 1200 and MonthBegin 4, year 1 gets 900. The last year gets
            // MonthEnd/12 of the reserve, and every other year gets all 1200.
            return Installation.RunningCosts.RepairReserve;
        }


        /// <summary>
        /// Gibt an, ob es eine Detaillierte Einnahmenbasis existiert.
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool HasDetailedProfit()
        {
            // A non-empty table means Production takes the yield per kWp for those years from the
            // table instead of Installation.Profit.
            return Installation.ProfitDetail.Count != 0;
        }

        /// <summary>
        /// Gesamproduktion
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal ProductionSum()
        {
            // The sum starts at year 0, but Production returns 0 for it, so only years 1 through
            // LastYear contribute.
            var sum = new decimal(0);

            //Produktion anstzen
            for (var i = 0; i <= LastYear; i++)
                sum = sum + Production(i);

            return sum;
        }

        /// <summary>
        /// Produktion mit Leistungsminderung berechnen
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Production(int year)
        {
            //Berechnungsergebnis
            decimal production = 0;

            //Ertrag je kWp
            decimal ertrag = 0;

            //Summe der Leistungsminderung
            decimal minderung;

            // Production starts in year 1, so year 0 and negative years return 0.
            if (year <= 0) return 0;

            if (year > LastYear) return 0;

            //Ertrag des Jahres
            if (Installation.ProfitDetail.Contains(year))
                ertrag = (decimal)Installation.ProfitDetail[year];
            else
                ertrag = Installation.Profit;

            //Leistungnminderung
            ArtLeistungsminderungTyp artLeistungsminderung = Installation.ArtLeistungsminderung;

            // Any loss type not listed here leaves production at 0.
            switch (artLeistungsminderung)
            {
                //keine Leistungsminderung
                case ArtLeistungsminderungTyp.keine:
                    // With no power loss, production is the yield per kWp times the installed
                    // size.
                    production = ertrag * Installation.Size;
                    break;
                //Leistungsminderung in Gesamt
                case ArtLeistungsminderungTyp.gesamt:
                    // The total loss is spread linearly over Duration(), and year 1 has no loss.
                    // With PowerLoss 20, a Duration of 20 and year 11, the factor is 1 -
                    // 20*10/100/20 = 0.9.
                    production = ertrag * Installation.Size *
                                 (1 - Installation.PowerLoss * (year - 1) / 100 / Duration());
                    break;
                //Leistungsminderung per Anno
                case ArtLeistungsminderungTyp.perAnno:
                    if (installation.PowerLossDetail != null && installation.PowerLossDetail.Count != 0)
                    {
                        // The yearly loss percentages are summed as lost kWp from index 0 to
                        // year-1, so year 1 already carries the loss at index 0. The remaining
                        // size is clamped at 0 so production never turns negative.
                        minderung = 0;
                        for (int i = 0; i < year; i++)
                            minderung = minderung + Installation.Size * (decimal)installation.PowerLossDetail[i] / 100;

                        production = ertrag * System.Math.Max(Installation.Size - minderung, 0);
                    }
                    else
                    {
                        // Without a detail table the loss compounds from year 2 on. With PowerLoss
                        // 0.5 and year 3, the factor is 0.995^2 = 0.990025. The factor is computed
                        // in double and converted back to decimal.
                        production = ertrag * Installation.Size *
                                     (decimal)System.Math.Pow(1d - (double)Installation.PowerLoss / 100d, year - 1d);
                    }
                    // Year 1 is checked before the last year, so a project with LastYear 1 only
                    // gets the start-month share. The last year is only cut down when the project
                    // did not start in January.
                    break;
            }

            //Erstes Jahr anteilig
            if (year == 1)
                return production * GetMonthProfit(MonthBegin(), 12);

            //Letztes Jahr anteilig
            if (year == LastYear && MonthBegin() != 1)
                return production * GetMonthProfit(1, MonthEnd());

            return production;
        }

        /// <summary>
        /// Vergütung je Monat für 1 Jahr
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal PaymentEegSum()
        {
            //Gesamtbezagt
            var curYear = 0;
            // Income returns 0 for year 0, so this sums years 1 to 20 for a January start, and
            // years 1 to 21 otherwise. The extra year covers a partial first year.
            var maxYears = MonthBegin() != 1 ? 22 : 21;

            var paymentSum = new decimal(0);
            for (var i = curYear; i < maxYears; i++)
                paymentSum = paymentSum + Income(i);

            return paymentSum;
        }

        /// <summary>
        /// Vergütung je Monat für 1 Jahr
        /// zeitanteiliche Vergütungssatz
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Payment(int year)
        {
            //Bezahlung
            decimal payment = 0;

            // No payment exists outside years 1 to LastYear.
            if (year <= 0) return 0;

            if (year > LastYear) return 0;

            //Vergütung für bestimmtes Jahr
            if (installation.PaymentDetail != null && installation.PaymentDetail.ContainsKey(year - 1))
            {
                // PaymentDetail uses zero-based keys (year - 1), unlike PaymentAfterEegDetails.
                // The value is parsed from its text form, and if parsing fails TryParse leaves
                // payment at 0.
                decimal.TryParse(installation.PaymentDetail[year - 1].ToString(), out payment);
                return payment;
            }

            //Vergütung nach 21 Jahren
            if (year > 21)
            {
                // After year 21 the after-EEG tariff applies. Its detail table uses the one-based
                // year as the key, and PaymentAfterEeg is the fallback.
                if (installation.PaymentAfterEegDetails != null && installation.PaymentAfterEegDetails.Count > 0 &&
                    installation.PaymentAfterEegDetails.ContainsKey(year))
                    return (decimal)installation.PaymentAfterEegDetails[year];

                return Installation.PaymentAfterEeg;
            }

            // Detail entries take priority over the flat tariff in every year, including years
            // after 21.
            return Installation.Payment;
        }

        /// <summary>
        /// Gibt die Einnahmen einer Anlage zum entsprechenden Jahr zurück.
        /// Bezahlung = (Jahreseinspeisung * (Vergütungssatz + Zuschlag)) *
        /// Einspeisequote / 100.
        /// </summary>
        /// <param name="year">Das betroffene Jahr.</param>
        /// <returns>Gibt die Einnahmen zurück.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Income(int year)
        {
            // Income starts in year 1; year 0 and negative years earn nothing.
            if (year <= 0) return new decimal(0);

            // A zero payment also zeroes the surcharge, so no income is booked for that year at
            // all. Otherwise, with production 10000, payment 0.12, surcharge 0.01 and a feed-in
            // quota of 80, income is 10000*0.13*80/100 = 1040.
            if (year <= LastYear && Payment(year) != 0)
            {
                //Aktuelle Zuschlag nach Monat der Leistung
                decimal umlage = get_PaymentZuschlag_FuerEEGUmlageUndEigenverbrauch(year);

                //Vergütung bestimmer Monat Jahreseinspeisung
                return (((Production(year))*(Payment(year) + umlage))*EinspeiseQuote(year))/100;
            }
            else return new decimal(0);
        }

        /// <summary>
        /// Betrag je kWp
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal AmountPerKWP()
        {
            // Guards against dividing by zero when no size is set. InvestmentCosts follows the
            // same net-or-gross choice used everywhere else.
            if (Installation.Size == 0) return 0;
            else return InvestmentCosts() / Installation.Size;
        }
        /// <summary>
        /// Kontoverlauf errechnen
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal Balance(int year)
        {

            // Balance uses RunningCosts rather than RunningCostsLiq, so the one-time costs of year
            // 0 never appear here.
            if (year <= 0) return 0;

            if (year > LastYear) return 0;
            else
                return Income(year) - RunningCosts(year) - RepairReserve(year) +
                       ErloeseDirektvermarktung(year) + VermiedeneStrombezugskosten(year) -
                       get_EEGUmLAgeAbzuege(year) +
                       Direktverbauch(year);
        }

        /// <summary>
        /// Investitionskosten Netto.
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal InvestmentCostsNet()
        {
            decimal result;

            // Investment cost types other than Detailed and Total yield 0.
            switch (Installation.InvestmentCosts.Type)
            {
                default:
                    result = 0;
                    break;
                case InvestmentCostType.Detailed:
                    // The net sum subtracts the subsidy but, unlike the gross variants, does not
                    // include EinmaligeKostenDirektverbrauch.
                    result = Installation.InvestmentCosts.Generator +
                             Installation.InvestmentCosts.Inverter +
                             Installation.InvestmentCosts.Connection +
                             Installation.InvestmentCosts.Counter +
                             Installation.InvestmentCosts.Installation +
                             Installation.InvestmentCosts.Misc -
                             Installation.InvestmentCosts.Subsidy;
                    break;
                case InvestmentCostType.Total:
                    // The Total amount is taken as is, with no subsidy deducted.
                    result = Installation.InvestmentCosts.Total;
                    break;

            }
            return result;
        }
        /// <summary>
        /// Investitionskosten Brutto
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal InvestmentCostsGross()
        {
            //Prämienkosten Netto
            decimal result;

            // Investment cost types other than Detailed and Total yield 0.
            switch (Installation.InvestmentCosts.Type)
            {
                default:
                    result = 0;
                    break;
                case InvestmentCostType.Detailed:
                    // VAT is applied to the components before the subsidy is subtracted, so the
                    // subsidy is never grossed up. With components of 10000, VAT 19 and a subsidy
                    // of 1000, the result is 11900 - 1000 = 10900.
                    result = Installation.InvestmentCosts.Generator +
                             Installation.InvestmentCosts.Inverter +
                             Installation.InvestmentCosts.Connection +
                             Installation.InvestmentCosts.Counter +
                             Installation.InvestmentCosts.Installation +
                             EinmaligeKostenDirektverbrauch() +
                             Installation.InvestmentCosts.Misc;

                    //Mehrwertsteuer
                    result = decimal.Multiply(result, (1 + Tax.VAT / 100));

                    //Zuschuss abziehen
                    result = result - Installation.InvestmentCosts.Subsidy;
                    break;
                case InvestmentCostType.Total:
                    // For Total, only VAT is added; no subsidy and no direct-use costs are
                    // included.
                    result = decimal.Multiply(Installation.InvestmentCosts.Total, (1 + Tax.VAT / 100)); //Diese geht voll in den Ansatz!
                    break;

            }

            return result;
        }

        /// <summary>
        /// Investitionskosten mit Brutto
        /// Direktverbauch
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal InvestmentCostsGrossDirektverbrauch()
        {
            //Prämienkosten Netto
            decimal result;

            switch (Installation.InvestmentCosts.Type)
            {
                default:
                    result = 0;
                    break;
                case InvestmentCostType.Total:
                    // Unlike InvestmentCostsGross, the Total case here adds
                    // EinmaligeKostenDirektverbrauch before VAT is applied. The Detailed case is
                    // the same as in InvestmentCostsGross.
                    result = decimal.Multiply(Installation.InvestmentCosts.Total + EinmaligeKostenDirektverbrauch(), (1 + Tax.VAT / 100)); //Diese geht voll in den Ansatz!
                    break;
                case InvestmentCostType.Detailed:
                    result = Installation.InvestmentCosts.Generator +
                             Installation.InvestmentCosts.Inverter +
                             Installation.InvestmentCosts.Connection +
                             Installation.InvestmentCosts.Counter +
                             Installation.InvestmentCosts.Installation +
                             EinmaligeKostenDirektverbrauch() +
                             Installation.InvestmentCosts.Misc;

                    //Mehrwertsteuer
                    result = decimal.Multiply(result, (1 + Tax.VAT / 100));

                    //Zuschuss abziehen
                    result = result - Installation.InvestmentCosts.Subsidy;
                    break;

            }

            return result;
        }
        /// <summary>
        /// Investitionskosten mit Brutto
        /// Direktverbauch
        /// Keine Zuschläge
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal InvestCostsWithoutSub()
        {
            // Only the Detailed type deducts a subsidy, so only there is it added back. Because
            // the net and gross variants both subtract the subsidy last, adding it back restores
            // their sum before the deduction.
            if (Installation.InvestmentCosts.Type == InvestmentCostType.Detailed)
            {
                return InvestmentCosts() + Installation.InvestmentCosts.Subsidy;
            }
            else return InvestmentCosts();
        }

        /// <summary>
        /// Investitionskosten
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public decimal InvestmentCosts()
        {
            //Wenn Netto Grundlage benutzt wird.
            if (Tax.HasVAT)
            {
                // HasVAT means the VAT can be reclaimed, so costs are taken net. RunningCostsLiq
                // uses the same flag and only adds VAT when it is false.
                return InvestmentCostsNet();
            }
            //Ansonsten Brutto
            else
            {
                return InvestmentCostsGross();
            }
        }
    }
}
