namespace Galnelio.Wirtschaftlichkeit.Data
{
    using System;

    /// <summary>
    /// Holds the <see cref="Project.Installation"/> itself and all data that the Project contains.
    /// </summary>
    public partial class Project : Document
    {
        #region public methods

        /// <summary>
        /// Liquidity account for the overall aspect.
        /// </summary>
        /// <param name="year">The year of the calculation.</param>
        /// <returns>the account</returns>
        public decimal Balance2Direktverbrauch(int year)
        {
            decimal result = 0.0m;
            if (year < 0 || year > this.LastYear)
            {
                return 0.0m;
            }

            // Year 0 passes through here as well, but BalanceDirektverbrauch contributes nothing
            // for it, so the opening balance is made up of residual value, credit payments and the
            // investment.
            result = this.BalanceDirektverbrauch(year) + this.DeconstrAndResidual(year);

            int credit;
            for (credit = 0; credit < this.CreditCount; credit++)
            {
                result -= this.CreditPayment(credit, year);
            }

            // The one-time Direktverbrauch investment is charged only in year 0.
            if (year == 0)
            {
                result -= this.InvestmentCostsDirektverbrauch();
            }

            return result;
        }

        /// <summary>
        /// Synthetic total account
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>the total account</returns>
        public decimal BalanceDirektverbrauch(int year)
        {
            // Year 0 and years past LastYear have no operating flows and yield 0.
            if (year > 0 && year <= this.LastYear)
            {
                return this.VermiedeneStrombezugskosten(year) - this.get_EEGUmLAgeAbzuege(year) - this.BetriebskostenEigenverbrauch(year) - this.RunningCosts(year) - this.RepairReserve(year) + this.Direktverbauch(year) + this.ErloeseDirektvermarktung(year) + this.IncomeFuerEinspeisungBeiEigennutzung(year);
            }

            return 0.0m;
        }

        /// <summary>
        /// Gets the income for the feedin case
        /// </summary>
        /// <param name="year">the year in productive service</param>
        /// <returns>the income for the feedin</returns>
        public decimal IncomeFuerEinspeisungBeiEigennutzung(int year)
        {
            decimal totalPayment = 0.0m;
            if (year <= 0)
            {
                return 0.0m;
            }
            else if (year > this.LastYear)
            {
                return 0.0m;
            }
            else if (this.installation.Size == 0.0m || this.Payment(year) == 0.0m)
            {
                return 0.0m;
            }
            else
            {
                totalPayment = this.get_PaymentZuschlag_FuerEEGUmlageUndEigenverbrauch(year);
            }

            // EinspeiseQuote is a percentage, so for Production 10000, Payment plus surcharge 0.12
            // and a quota of 30 the income is 10000 * 0.12 * 30 / 100 = 360.
            return this.Production(year) * (this.Payment(year) + totalPayment) * EinspeiseQuote(year) / 100;
        }

        /// <summary>
        /// Gets the payment surcharge for umlage and eigenverbrauch
        /// </summary>
        /// <param name="year">the year in productive service</param>
        /// <returns>the payment surcharge</returns>
        public decimal get_PaymentZuschlag_FuerEEGUmlageUndEigenverbrauch(int year)
        {
            if (installation.Size == 0.0m)
            {
                return 0.0m;
            }
            else if (installation.Type == InstallationType.Inselanlagen_September2014)
            {
                return 0.0m;
            }

            return (decimal)Mod.EEG_Umlage.get_EEG_Umlage_ZuschlagAufVerguertung_EuroProkWh(
                (double)installation.Size,
                installation.Year,
                installation.Month,
                installation.Year + year - 1,
                eigenstromnutzung.PersonenIdentitaet == EnumJaNein.Ja,
                (double)installation.Profit,
                (double)(this.DirektverbauchsQuote(year) / 100));
        }

        /// <summary>
        /// Gets the gain or loss value for in KWH for an private eigenstromnutzung situation.
        /// </summary>
        /// <param name="year">the year in productive service</param>
        /// <returns>the value</returns>
        public decimal GewinnVerlustEigennutzungProKWH(int year)
        {
            decimal payment = 0.0m;
            // The result is only non-zero for years after Eigenstromnutzung.DirektverbrauchJahr, measured
            // from StartYear. The same boundary gates VermiedeneStrombezugskosten and
            // BetriebskostenEigenverbrauch.
            if (year > 0 && year <= this.LastYear && year > (this.Eigenstromnutzung.DirektverbrauchJahr - this.Installation.Year))
            {
                payment = this.get_PaymentZuschlag_FuerEEGUmlageUndEigenverbrauch(year);
                // The own-use remuneration per kWh is added only up to year 21 and drops to zero
                // from year 22 on.
                return (this.KostenNetzbezugsStromProKWH(year) - (this.Payment(year) + payment)) + ((year > 21) ? 0.0m : this.VerguetungFuerEigennutzungProkWh());
            }
            else
            {
                return 0.0m;
            }
        }

        /// <summary>
        /// Gets the relative costs of the external power consumation per KWH in the direct consumption aspect.
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>the index</returns>
        public decimal KostenNetzbezugsStromProKWH(int year)
        {
            decimal result = 0;

            if (year < 0 || year > this.LastYear)
            {
                return 0.0m;
            }

            result = this.eigenstromnutzung.KostenNetzbezugsstrom / 100;

            // limit is the number of calculation years that still fall inside
            // Eigenstromnutzung.DirektverbrauchJahr. While year is at or below it, or when Duration lies
            // before StartYear, the unescalated base index is returned.
            int limit = this.Eigenstromnutzung.DirektverbrauchJahr - this.installation.Year;
            if (year <= limit || limit < 0)
            {
                return result;
            }

            // A non-empty EEGCommonIndex takes precedence over the flat YearlyRateChange, and its
            // entries are read as percentage rates from position limit onward.
            if (this.eigenstromnutzung.EEGCommonIndex != null && this.eigenstromnutzung.EEGCommonIndex.Count != 0)
            {
                // Year 1 returns the unescalated base index.
                if (year == 1)
                {
                    return result;
                }

                // Escalation starts at limit, so only years after the Duration boundary are
                // compounded. With limit 0, year 3 and rates of 2 and 3 percent, an index of 30
                // becomes 30 * 1.02 * 1.03 = 31.518.
                for (int controlIndex = limit; controlIndex < year - 1; controlIndex++)
                {
                    result = (result * (100 + (decimal)this.eigenstromnutzung.EEGCommonIndex[controlIndex])) / 100;
                }

                return result;
            }

            if (year == 1)
            {
                return result;
            }

            for (int index = limit; index < year - 1; index++)
            {
                result = (result * (100 + this.eigenstromnutzung.PreissteigerungNetzbezugsstrom)) / 100;
            }

            return result;
        }
        
        /// <summary>
        /// Gets the sum of the costs of the external power consumation in the direct consumption aspect.
        /// </summary>
        /// <returns>the value</returns>
        public decimal VermiedeneStrombezugskostenTotal()
        {
            decimal sum = 0;
            if (this.LastYear >= 0)
            {
                // The loop runs from year 0 and includes LastYear.
                for (int year = 0; year <= this.LastYear; year++)
                {
                    sum += this.VermiedeneStrombezugskosten(year);
                }

                return sum;
            }
            else
            {
                sum = 0.0m;
                return sum;
            }            
        }

        /// <summary>
        /// Gets the costs of the external power consumation in the direct consumption aspect.
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>the value</returns>
        public decimal VermiedeneStrombezugskosten(int year)
        {
            decimal result = 0;
            
            if (year < 0)
            {
                return 0.0m;
            }
            else if (year > this.LastYear)
            {
                result = 0.0m;
            }
            else if (year > (this.Eigenstromnutzung.DirektverbrauchJahr - this.Installation.Year))
            {
                try
                {
                    // Commissioning years before 2012 get a separate sales tax treatment when
                    // SelfUseEnergyTax is Nein.
                    if ((this.installation.Year + year) < 2012)
                    {
                        // If SelfUseEnergyTax is neither Ja nor Nein, result stays 0.
                        if (this.Eigenstromnutzung.VStAbzugsberechtigt == EnumJaNein.Ja)
                        {
                            result = this.KostenNetzbezugsStromProKWH(year) * this.Production(year) * this.DirektverbauchsQuote(year) / 100;
                        }
                        else if (this.Eigenstromnutzung.VStAbzugsberechtigt == EnumJaNein.Nein)
                        {
                            if (this.Tax.PvContsSucceedsEgTax)
                            {
                                // With PvContsSucceedsEgTax, the sales tax on the
                                // UStBemessungsanteil share of the directly used energy is
                                // deducted from the gross avoided costs.
                                result = (this.KostenNetzbezugsStromProKWH(year) * this.Production(year) * this.DirektverbauchsQuote(year) / 100 * (1 + (this.Tax.VAT / 100))) - ((this.Tax.VAT / 100) * this.UStBemessungsanteil(year) * this.Production(year) * this.DirektverbauchsQuote(year) / 100);
                            }
                            else
                            {
                                result = this.KostenNetzbezugsStromProKWH(year) * this.Production(year) * this.DirektverbauchsQuote(year) / 100 * (1 + (this.Tax.VAT / 100));
                            }
                        }
                    }
                    else
                    {
                        if (this.Eigenstromnutzung.VStAbzugsberechtigt == EnumJaNein.Nein)
                        {
                            result = this.KostenNetzbezugsStromProKWH(year) * this.Production(year) * this.DirektverbauchsQuote(year) / 100 * (1 + (this.Tax.VAT / 100));
                        }
                        else if (this.Eigenstromnutzung.VStAbzugsberechtigt == EnumJaNein.Ja)
                        {
                            result = this.KostenNetzbezugsStromProKWH(year) * this.Production(year) * this.DirektverbauchsQuote(year) / 100;
                        }
                    }
                }
                catch (Exception ex)
                {
                    Messages.ShowErrorMsg(ex.Message + ".\r\n" + ex.ToString());
                }
            }

            return result;
        }

        /// <summary>
        /// Subtraction of the eeg umlage.
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>the values</returns>
        public decimal get_EEGUmLAgeAbzuege(int year)
        {
            decimal result = 0;
            if (this.installation.Size == 0.0m)
            {
                return 0.0m;
            }
            else if (this.Installation.Type == InstallationType.Inselanlagen_September2014)
            {
                return 0.0m;
            }

            result = this.eigenstromnutzung.EEGUmlage_CtProkWh;
            // An entry in EEGUmlageShareIndex for this year overrides the flat EEGUmlageShare.
            if (this.eigenstromnutzung.EEGUmlage_CtProkWhDetail != null && this.eigenstromnutzung.EEGUmlage_CtProkWhDetail.Contains(year))
            {
                result = (decimal)this.eigenstromnutzung.EEGUmlage_CtProkWhDetail[year];
            }

            // The result is divided by 100 twice, once for the percentage share and once for
            // DirektverbauchsQuote, which is also a percentage.
            return result * (decimal)Mod.EEG_Umlage.get_EEG_Umlage_Faktor((double)this.installation.Size, this.installation.Year, this.installation.Month, this.installation.Year + year - 1, this.eigenstromnutzung.PersonenIdentitaet == EnumJaNein.Ja, (double)installation.Profit, (double)(this.DirektverbauchsQuote(year) / 100)) * this.Production(year) * this.DirektverbauchsQuote(year) / 100 / 100;
        }

        /// <summary>
        /// Calculates the Betriebskosten Eigenverbrauch
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>costs for consumation</returns>
        public decimal BetriebskostenEigenverbrauch(int year)
        {
            decimal payment = 0.0m;
            if (year <= 0 || year > this.LastYear || !this.Eigenstromnutzung.Direktverbrauch)
            {
                return 0.0m;
            }

            // No own-consumption costs arise while the calendar year is still within
            // Eigenstromnutzung.DirektverbrauchJahr.
            if (this.Eigenstromnutzung.DirektverbrauchJahr >= year + this.Installation.Year)
            {
                return payment;
            }

            if (this.Eigenstromnutzung.RegelmaessigeKostenDetail != null && this.Eigenstromnutzung.RegelmaessigeKostenDetail.Count != 0)
            {
                // A non-empty RegelmaessigeKostenDetail is read by calculation year and
                // replaces the flat RegelmaessigeKosten.
                payment = payment + (decimal)this.Eigenstromnutzung.RegelmaessigeKostenDetail[year];
            }
            else
            {
                payment = payment + this.Eigenstromnutzung.RegelmaessigeKosten;
            }

            return payment;
        }

        /// <summary>
        /// Costs in the Direktverbrauch solution.
        /// </summary>
        /// <returns>the costs</returns>
        public decimal EinmaligeKostenDirektverbrauch()
        {
            if (this.Eigenstromnutzung.Direktverbrauch)
            {
                return this.Eigenstromnutzung.EinmaligeKosten;
            }

            return 0.0m;
        }

        /// <summary>
        /// The liqudity for the direct consumation accumelated for the whole period.
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>the values</returns>
        public decimal LiquidityAccDirektverbauch(int year)
        {
            decimal sum = 0.0m;
            if (year >= 0 && year <= this.LastYear)
            {
                // This is a cumulative sum including year 0, so year n adds up n + 1 yearly
                // liquidity values.
                for (int i = 0; i <= year; i++)
                {
                    sum += this.LiquidityDirektverbrauch(i);
                }

                return sum;
            }
            else
            {
                return 0.0m;
            }
        }

        /// <summary>
        /// The liqudity for the direct consumation.
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>the values</returns>
        public decimal LiquidityDirektverbrauch(int year)
        {
            if (year >= 0 && year <= this.LastYear)
            {
                // The repair reserve is subtracted again here on top of the net cash flow, and
                // deconstruction and residual value are added.
                return this.NetCashFlowLiqDirektverbrauch(year) - this.RepairReserve(year) + this.DeconstrAndResidual(year);
            }
            else
            {
                return 0.0m;
            }
        }

        /// <summary>
        /// The netto cashflow liqudity for the direct consumation.
        /// </summary>
        /// <param name="year">the year</param>
        /// <returns>the values</returns>
        public decimal NetCashFlowLiqDirektverbrauch(int year)
        {
            if (year >= 0 && year <= this.LastYear)
            {
                return this.GrossCashFlowLiqDirektverbrauch(year) - this.TaxPayment(year);
            }
            else
            {
                return 0.0m;
            }
        }
        #endregion
    }
}
