using System;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Projekt des Wirtschaftlichkeitsrechners
    /// </summary>
    public partial class Project : Document
    {
        #region Berechnungen

        #region Berechnet werte auf ein Jahr bezogen

        #region Wirtschaftlichkeitsberechnung
        #region IRR (Interner Ertraggsfuß)
        /// <summary>
        /// Simuliert den IRR
        /// </summary>
        /// <returns></returns>
        public decimal IrrSimulation()
        {
            // i is the rate as a fraction; the account runs at i for every balance while the
            // search lasts (Financing.Interest in percent, no separate credit rate), and the
            // financing's own rates are restored at the end.
            decimal interest = this.Financing.Interest;
            bool hasCreditInterest = this.Financing.HasCreditInterest;
            decimal i = interest / 100m;
            bool found = false;

            this.Financing.HasCreditInterest = false;

            // Search direction: a positive balance in the last year pushes the rate up, a negative
            // one pushes it down. The first step is 0.0001 either way.
            decimal balance = AccountBalanceAfterIntTax(LastYear); // Satz für Anfang des letzten Jahres
            decimal olddif = balance;

            if (balance > 0)
            {
                i += 0.0001m;
            }
            else
            {
                i -= 0.0001m;
            }

            // The loop ends after at most 100 steps, or once the balance stops moving toward zero.
            // The step size grows as the relative change gets smaller: 0.01 below 1 %, 0.001 up to
            // 10 %, otherwise 0.0001.
            for (int count = 0; count < 100 && !found; count++)
            {
                // The balance is read again each round at the rate i; setting the rate drops the
                // cached balances.
                this.Financing.Interest = i * 100m;
                balance = AccountBalanceAfterIntTax(LastYear);   // Satz für Anfang des letzten Jahres

                if (balance > 0)
                {
                    if (balance < olddif)
                    {
                        // Relative change against the previous balance. Example: olddif 100 and
                        // balance 95 give 5 / 95 ≈ 0.053, which selects the 0.001 step.
                        decimal change = (olddif - balance) / balance;
                        olddif = balance;

                        if (change < 0.01m)
                            i += 0.01m;
                        else if (change <= 0.1m)
                            i += 0.001m;
                        else
                            i += 0.0001m;
                    }
                    else
                    {
                        found = true;
                    }
                }
                else
                {
                    if (balance > olddif)
                    {
                        decimal change = (olddif - balance) / balance;
                        olddif = balance;

                        if (change < 0.01m)
                            i -= 0.01m;
                        else if (change <= 0.1m)
                            i -= 0.001m;
                        else
                            i -= 0.0001m;
                    }
                    else
                    {
                        found = true;
                    }
                }
            }

            // restore the financing's rates
            this.Financing.HasCreditInterest = hasCreditInterest;
            this.Financing.Interest = interest;

            // If the loop ends without convergence, the value after the last step is returned.
            return i;
        }
        #endregion

        #region Angaben pro Monat
        #region Monatsproduktion
        // Pro Monat x GetEinstrahlung
        /// <summary>
        /// Liefert die Monatsproduktion einer gültigen Einstrahlung
        /// </summary>
        /// <param name="p_Month"></param>
        /// <returns></returns>
        public decimal GetEinstrahlung(int p_Month)
        {
            // Months outside 1..12, a missing array or a too-short array all yield 0 and do not
            // throw.
            if (p_Month >= 1 && p_Month <= 12 && this.monthProfit != null)
            {
                if (this.monthProfit.Length >= p_Month)
                {
                    return this.monthProfit[p_Month - 1];
                }
            }
            return 0;
        }
        #endregion
        #endregion

        // Berechnung IRR
        #region Berechnung der Verzinsung
        #region Interner Zinsfuss
        /// <summary>
        /// Berechnet den hypotetischen Zinfuß im Interval von -1 bis 1
        /// </summary>
        /// <returns></returns>
        public decimal GetInternerZinsfuss()
        {
            decimal result = 0;

            try
            {
                // Zuerst die Dimension auf die des Isatznehmers um enthalten.

                // Variablen und Dimensionen berechnen
                #region Achtung doppelte Berechnung
                int count = (int)Duration();

                if (Installation != null && Installation.DurationType == DurationType.Years)
                {
                    if (MonthBegin() == 1)
                        count = (int)Duration();
                    else
                        count = (int)Duration() + 1;
                }
                #endregion

                // Installation is dereferenced here without the null check above, so a null
                // Installation falls into the outer catch and yields the fallback value.
                if (Installation.DurationType == DurationType.EegDuration)
                {
                    count = count + 1;
                }
                // count must be at least 1, because werte[count - 1] is indexed after the loop.
                // With a start month other than January it must be at least 2, because newWerte
                // has count - 1 entries.
                decimal[] werte = new decimal[count];

                for (int i = 1; i <= count; i++)
                {
                    werte[i - 1] = Balance2(i); // Kontostand nach der Besteuerung
                    // Startjahr
                    if (i == count)
                    {
                        // Betrachtung des letzte Jahres
                        werte[i - 1] -= (TaxSum(count) / 2); // Durschnittsberechnung.
                    }
                    else if (i > 0)
                    {
                        // Laufenden Jahres
                        werte[i - 1] -= TaxSum(i + 1); // Aufsummierter Steuerbetrag
                    }
                }
                // Endjahr
                werte[count - 1] -= (TaxSum(count) / 2m); // Durschnittsberechnung.

                // When there are no investment costs, or the day count is not positive, result
                // stays 0 and only the mid-year correction below may change it.
                if (InvestCostsWithoutSub() > 0 && Galnelio.Helper.EndOfYearWorker.GetTwelweWithAdditionalDaysDay(Installation) > 0)
                {
                    try
                    {
                        result = Galnelio.Wirtschaftlichkeit.Helper.Economic.ikv_prozent(new decimal(-1) * Balance2(0), werte, 0.000000000001m);
                    }
                    catch (Exception)
                    {
                        // The fallback decimal(-1, -1, -1, true, 0) is the most negative decimal
                        // value, so a failed calculation is returned as a number far below any
                        // real rate rather than as an exception.
                        result = new decimal(-1, -1, -1, true, 0);
                    }
                }
                // Datum Rückgaenge auf einen betrachtren Monat normieren
                if (MonthBegin() != 1)
                {
                    // Anteil analyisieren
                    decimal correctYear = ((13m - MonthBegin()) / 12m);
                    // The rate is treated as a percentage here, so 6 becomes 0.06.
                    decimal korrectPrivFrak = (result) / 100;

                    // Math.Pow(x, -1) discounts by the rate share of the months in operation, 1 /
                    // (1 + rate * share). Example: start in April gives correctYear 9/12 = 0.75;
                    // with result 6 this is 1 / (1 + 0.06 * 0.75) = 0.957.
                    decimal firstYear = werte[0] * ((decimal)Math.Pow(System.Convert.ToDouble(1 + korrectPrivFrak * correctYear), -1d));
                    decimal[] newWerte;
                    // Umrechnung der korrekten Jahresumrechung.
                    if (Installation.DurationType == DurationType.EegDuration)
                    {
                        newWerte = new decimal[count - 1];
                        for (int i = 1; i < count; i++)
                        {
                            newWerte[i - 1] = werte[i] * ((decimal)Math.Pow(System.Convert.ToDouble(1 + korrectPrivFrak * correctYear), -1d));
                        }
                    }
                    else
                    {

                        // Umrechnung der korrekten Jahresumrechung.
                        newWerte = new decimal[count - 1];
                        for (int i = 1; i < count; i++)
                        {
                            newWerte[i - 1] = werte[i] * ((decimal)Math.Pow(System.Convert.ToDouble(1 + korrectPrivFrak * correctYear), -1d));
                        }

                        // With the levy-period setting the last entry stays scaled; otherwise the
                        // final year's value replaces its scaled value and goes in unchanged.
                        newWerte[count - 2] = werte[count - 1];
                    }
                    // The scaled first year is added to the opening balance and dropped from the
                    // series, so the rate is found again over count - 1 values.
                    result = Galnelio.Wirtschaftlichkeit.Helper.Economic.ikv_prozent(new decimal(-1) * ((Balance2(0) + firstYear)), newWerte, 0.000000000001m);

                }
            }
            catch (Exception)
            {
                result = new decimal(-1, -1, -1, true, 0);
            }
            return result;
        }
        #endregion

        #region Interner Zinsfuss Direktverbrauch
        /// <summary>
        /// Berechnet den hypotetischen Zinfuß im Interval von -1 bis 1
        /// </summary>
        /// <returns></returns>
        public decimal GetInternerZinsfussDirektverbrauch()
        {
            decimal result = 0;

            try
            {
                // Zuerst die Dimension auf die des Isatznehmers um enthalten.

                // Variablen und Dimensionen berechnen
                #region Achtung doppelte Berechnung
                int count = (int)Duration();

                if (Installation != null && Installation.DurationType == DurationType.Years)
                {
                    if (MonthBegin() == 1)
                        count = (int)Duration();
                    else
                        count = (int)Duration() + 1;
                }
                #endregion

                if (Installation.DurationType == DurationType.EegDuration)
                {
                    count = count + 1;
                }
                decimal[] werte = new decimal[count];

                for (int i = 1; i <= count; i++)
                {
                    werte[i - 1] = Balance2Direktverbrauch(i); // Kontostand nach der Besteuerung
                    // Startjahr
                    if (i == count)
                    {
                        // Betrachtung des letzte Jahres
                        werte[i - 1] -= (TaxSum(count) / 2); // Durschnittsberechnung.
                    }
                    else if (i > 0)
                    {
                        // Laufenden Jahres
                        werte[i - 1] -= TaxSum(i + 1); // Aufsummierter Steuerbetrag
                    }
                }
                // Endjahr
                werte[count - 1] -= (TaxSum(count) / 2m); // Durschnittsberechnung.

                if (InvestCostsWithoutSub() > 0 && Galnelio.Helper.EndOfYearWorker.GetTwelweWithAdditionalDaysDay(Installation) > 0)
                {
                    try
                    {
                        result = Galnelio.Wirtschaftlichkeit.Helper.Economic.ikv_prozent(new decimal(-1) * Balance2Direktverbrauch(0), werte, 0.000000000001m);
                    }
                    catch (Exception)
                    {
                        result = new decimal(-1, -1, -1, true, 0);
                    }
                }
                // Datum Rückgaenge auf einen betrachtren Monat normieren
                if (MonthBegin() != 1)
                {
                    // Anteil analyisieren
                    decimal correctYear = ((13m - MonthBegin()) / 12m);
                    decimal korrectPrivFrak = (result) / 100;

                    decimal firstYear = werte[0] * ((decimal)Math.Pow(System.Convert.ToDouble(1 + korrectPrivFrak * correctYear), -1d));
                    decimal[] newWerte;
                    // Umrechnung der korrekten Jahresumrechung.
                    if (Installation.DurationType == DurationType.EegDuration)
                    {
                        newWerte = new decimal[count - 1];
                        for (int i = 1; i < count; i++)
                        {
                            newWerte[i - 1] = werte[i] * ((decimal)Math.Pow(System.Convert.ToDouble(1 + korrectPrivFrak * correctYear), -1d));
                        }
                    }
                    else
                    {

                        // Umrechnung der korrekten Jahresumrechung.
                        newWerte = new decimal[count - 1];
                        for (int i = 1; i < count; i++)
                        {
                            newWerte[i - 1] = werte[i] * ((decimal)Math.Pow(System.Convert.ToDouble(1 + korrectPrivFrak * correctYear), -1d));
                        }

                        newWerte[count - 2] = werte[count - 1];
                    }
                    result = Galnelio.Wirtschaftlichkeit.Helper.Economic.ikv_prozent(new decimal(-1) * ((Balance2Direktverbrauch(0) + firstYear)), newWerte, 0.000000000001m);

                }
            }
            catch (Exception)
            {
                result = new decimal(-1, -1, -1, true, 0);
            }
            return result;
        }
        #endregion

        #endregion
        #endregion

        #region Eigenstromnutzung
        /// <summary>
        /// Gibt  den Direktverbrauch für ein Jahr zurück
        /// </summary>
        /// <param name="year"></param>
        /// <returns></returns>
        public decimal Direktverbauch(int year)
        {
            decimal direktverbrauch;
            // Self-consumption is valued only for years 1..LastYear, only when direct use is
            // enabled, and never beyond year 21.
            if (year > 0 && year <= LastYear && eigenstromnutzung.Direktverbrauch && year <= 21)
            {
                // Production is scaled by the quota in percent. Example: 5000 kWh at a quota of 30
                // and a rate of 0.12 gives 50 * 30 * 0.12 = 180.
                direktverbrauch = (Production(year) / 100m) * DirektverbauchsQuote(year) * VerguetungFuerEigennutzungProkWh();
                return direktverbrauch;
            }
            return 0;
        }
        #endregion

        #region EEG-Überschuss
        /// <summary>
        /// Entnommenen Strom bewerten
        /// </summary>
        /// <param name="year"></param>
        /// <returns></returns>
        public decimal EntnahmeStromBewertet(int year)
        {
            decimal kurs;
            decimal coin;
            // The field eigenstromnutzung is read before the property Eigenstromnutzung is checked
            // for null.
            if (year > 0 && year <= LastYear && eigenstromnutzung.Direktverbrauch && Eigenstromnutzung != null)
            {
                coin = get_PaymentZuschlag_FuerEEGUmlageUndEigenverbrauch(year);
                kurs = (DirektverbauchsQuote(year) / 100) * Production(year) * (Payment(year) + coin);
                // VAT is added on top of the value only when input tax is deducted. Example: a
                // value of 100 at a VAT rate of 19 becomes 119.
                if (eigenstromnutzung.VStAbzugsberechtigt == EnumJaNein.Ja)
                {
                    kurs = kurs + ((kurs / 100) * tax.VAT);
                }
                return kurs;
            }
            return 0;
        }
        /// <summary>
        /// Berechnet den Anteil der für Direktverbrauch nötig ist.
        /// </summary>
        /// <param name="year"></param>
        /// <returns>Anteil</returns>
        decimal UStBemessungsanteil(int year)
        {
            var umlage = get_PaymentZuschlag_FuerEEGUmlageUndEigenverbrauch(year);
            var umlagefaktoranteil = Payment(year) + umlage;
            // This is the sum of payment and surcharge per kWh, less the self-use rate per kWh.
            var vergabefactor = umlagefaktoranteil - VerguetungFuerEigennutzungProkWh();
            return vergabefactor;
        }
        #endregion

        #region MwSt
        /// <summary>
        /// Summiert die Monatserträge von startMonth bis endMonth
        /// </summary>
        /// <param name="startMonth"></param>
        /// <param name="endMonth"></param>
        /// <returns></returns>
        public decimal GetMonthProfit(int startMonth, int endMonth)
        {
            decimal profit = 0;

            if (startMonth >= 1 && startMonth <= 12)
            {
                // Months from startMonth to endMonth are summed inclusively. If endMonth is below
                // startMonth the sum is 0, and an endMonth above the array length throws
                // IndexOutOfRangeException.
                if (endMonth >= 0)
                {
                    for (int i = startMonth; i <= endMonth; i++)
                    {
                        profit += monthProfit[i - 1];
                    }
                    return profit;
                }
            }
            return 0;
        }
        #endregion

        #endregion

        #endregion
    }
}
