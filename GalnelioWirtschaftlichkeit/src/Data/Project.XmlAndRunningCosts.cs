/*
 * Reads and writes a project's version, description, customer, installation, tax, financing,
 * Eigenstromnutzung and Zubau settings as XML, and works out running costs per year. Write emits
 * the child elements in a fixed order, wrapping each part's own Write in a named element, and Read
 * accepts them in any order until the parent's end element. Both clear the modified flag. The
 * running-cost methods take a base annual amount, either from summed cost items or as a percentage
 * of investment costs. They then scale it by a compounded yearly increase and prorate the first
 * and last years by the installation month.
 */
using System;
using System.Linq;
using System.Xml;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    public partial class Project : Document
    {

        //XML Element-Definitionen
        private const string ELEMENT_VERSION = "Version";
        private const string ELEMENT_CUSTOMER = "Customer";
        private const string ELEMENT_DESCRIPTION = "Description";
        private const string ELEMENT_TAX = "Tax";
        private const string ELEMENT_INSTALLATION = "Installation";
        private const string ELEMENT_FINANCING = "Financing";
        private const string ELEMENT_EIGENSTROMNUTZUNG = "Eigenstromnutzung";
        private const string ELEMENT_ZUBAU_TYP = "ZubauTyp";
        private const string ELEMENT_ZUBAU_MODUS = "ZubauModus";



        public override void Write(XmlWriter p_Writer)
        {
            p_Writer.WriteElementString(ELEMENT_VERSION, XmlConvert.ToString(version));

            // The description is written as CDATA; Read gets it back through ReadElementString,
            // which returns the element's text content.
            p_Writer.WriteStartElement(ELEMENT_DESCRIPTION);
            p_Writer.WriteCData(description);
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement(ELEMENT_CUSTOMER);
            customer.Write(p_Writer);
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement(ELEMENT_INSTALLATION);
            installation.Write(p_Writer);
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement(ELEMENT_TAX);
            tax.Write(p_Writer);
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement(ELEMENT_FINANCING);
            financing.Write(p_Writer);
            p_Writer.WriteEndElement();

            p_Writer.WriteStartElement(ELEMENT_EIGENSTROMNUTZUNG);
            eigenstromnutzung.Write(p_Writer);
            p_Writer.WriteEndElement();

            p_Writer.WriteElementString(ELEMENT_ZUBAU_TYP, XmlConvert.ToString((int)ZubauTyp));
            p_Writer.WriteElementString(ELEMENT_ZUBAU_MODUS, XmlConvert.ToString((int)ZubauModus));

            // Writing counts as saving, so the project is no longer marked as changed.
            this.isModified = false;

        }

        public override void Read(XmlReader reader)
        {

            // The reader must start on the first child element. Each branch must consume its whole
            // element, or the loop would see the same node again; the loop stops at the parent's
            // end element, which is left unread for the caller.
            while (reader.NodeType != XmlNodeType.EndElement)
            {
                if (reader.IsStartElement(ELEMENT_VERSION))
                {
                    version = XmlConvert.ToInt32(reader.ReadElementString(ELEMENT_VERSION));
                }
                else if (reader.IsStartElement(ELEMENT_DESCRIPTION))
                {
                    this.description = reader.ReadElementString(ELEMENT_DESCRIPTION);
                }
                else if (reader.IsStartElement(ELEMENT_CUSTOMER))
                {
                    // Each part's Read must stop on its own end element so that ReadEndElement can
                    // close the wrapper.
                    reader.ReadStartElement(ELEMENT_CUSTOMER);
                    customer.Read(reader);
                    reader.ReadEndElement();
                }
                else if (reader.IsStartElement(ELEMENT_INSTALLATION))
                {
                    reader.ReadStartElement(ELEMENT_INSTALLATION);
                    installation.Read(reader);
                    reader.ReadEndElement();
                }
                else if (reader.IsStartElement(ELEMENT_TAX))
                {
                    reader.ReadStartElement(ELEMENT_TAX);
                    tax.Read(reader);
                    reader.ReadEndElement();
                }
                else if (reader.IsStartElement(ELEMENT_FINANCING))
                {
                    reader.ReadStartElement(ELEMENT_FINANCING);
                    financing.Read(reader);
                    reader.ReadEndElement();
                }
                else if (reader.IsStartElement(ELEMENT_EIGENSTROMNUTZUNG))
                {
                    reader.ReadStartElement(ELEMENT_EIGENSTROMNUTZUNG);
                    eigenstromnutzung.Read(reader);
                    reader.ReadEndElement();
                }
                else if (reader.IsStartElement(ELEMENT_ZUBAU_TYP))
                {
                    // Both Zubau values are stored as plain integers and cast back to
                    // AnlagenZubau.
                    ZubauTyp = (AnlagenZubau)XmlConvert.ToInt32(reader.ReadElementString(ELEMENT_ZUBAU_TYP));
                }
                else if (reader.IsStartElement(ELEMENT_ZUBAU_MODUS))
                {
                    ZubauModus = (AnlagenZubau)XmlConvert.ToInt32(reader.ReadElementString(ELEMENT_ZUBAU_MODUS));
                }
                else
                {
                    // Any element name not listed above stops reading with an exception instead of
                    // being skipped.
                    throw new XmlException(string.Concat("Unbekanntes Element: ", reader.Name));
                }
            }

            this.isModified = false;
        }

        /// <summary>
        /// Returns the annuity factor z·q/(q−1), where q=(1+z)^n is computed in double. Example:
        /// z=0.05, n=1 gives q=1.05 and 0.05·1.05/0.05=1.05. A zero rate makes q equal 1, so 0 is
        /// returned instead of dividing by zero.
        /// </summary>
        private static decimal Annuity(decimal z, decimal n)
        {
            decimal q = (decimal)Math.Pow((double)(1 + z), (double)n);

            if (q == 1)
            { return 0; }
            return z * q / (q - 1);
        }

        /// <summary>
        /// The VAT is a percentage, e.g. a gross of 119 at 19 gives 119·100/119=100.
        /// </summary>
        public static decimal NetPrice(decimal grossPrice, decimal vat)
        {
            return grossPrice * 100 / (100 + vat);
        }

        /// <summary>
        /// Inverse of NetPrice: 100 at 19 gives 100·119/100=119.
        /// </summary>
        public static decimal GrossPrice(decimal netPrice, decimal vat)
        {
            return netPrice * (100 + vat) / 100;
        }

        public decimal Duration()
        {
            switch (this.Installation.DurationType)
            {
                case DurationType.EegDuration:
                    {
                        // The EEG duration type always yields a fixed 20 years, whatever
                        // Installation.Duration holds.
                        return 20;
                    }
                default:
                    {
                        // A non-positive duration is set to one year before use, so this getter
                        // can modify Installation.
                        if (this.Installation.Duration <= 0)
                        {
                            this.Installation.Duration = 1;
                        }
                        return this.Installation.Duration;
                    }

            }
        }

        public int MonthBegin()
        {
            return this.Installation.Month;
        }

        /// <summary>
        /// For durations that are not EEG, the last year ends in the month before the start month;
        /// a start in April (4) gives 3 months. A start in January gives 0, which is why
        /// RunningCosts(int) skips proration when Month is 1.
        /// </summary>
        public int MonthEnd()
        {
            switch (this.Installation.DurationType)
            {
                case DurationType.EegDuration:
                    { return 12; }
                default:
                    {
                        return this.Installation.Month - 1;
                    }
            }
        }

        /// <summary>
        /// Compounds the yearly increase from year 2 through the given year, so years 1 and below
        /// get a factor of 1. A per-year percentage in AnnualIncreaseDetail overrides the general
        /// rate for that year only. Example: a general rate of 2% and no overrides give
        /// 1.02·1.02=1.0404 for year 3.
        /// </summary>
        private decimal AnnualIncrease(int year)
        {
            decimal r = 1;

            for (int i = 2; i <= year; i++)
            {
                if (installation.RunningCosts.AnnualIncreaseDetail.ContainsKey(i))
                {
                    r *= (1 + (decimal)installation.RunningCosts.AnnualIncreaseDetail[i] / 100);
                }
                else
                {
                    r *= (1 + installation.RunningCosts.AnnualIncrease / 100);
                }
            }

            return r;
        }

        public bool HasDetailedRunCosts()
        {
            // This is true only if the detailed type is chosen and at least one per-year total has
            // been entered.
            return installation.RunningCosts.Type == RunningCostsType.Detailed && installation.RunningCosts.TotalCostsDetail.Count != 0;

        }

        /// <summary>
        /// Returns the gross annual amount. The flag adds TotalDurchschnitt on top of the detailed
        /// items.
        /// </summary>
        public decimal RunningCosts(bool p_mitDurchschnittderBetirebskostenDetails)
        {

            decimal running = 0;

            switch (installation.RunningCosts.Type)
            {
                case RunningCostsType.Detailed:
                    {
                        running = installation.RunningCosts.Repair
                            + installation.RunningCosts.Service
                            + installation.RunningCosts.Counter
                            + installation.RunningCosts.Administration
                            + installation.RunningCosts.Misc;


                        // If the project has no VAT, VAT is added to the five items above. Rent
                        // and insurance, added next, are never grossed up. Example: items of 1000
                        // at 19% give 1190, and rent plus insurance of 500 give 1690.
                        if (!tax.HasVAT)
                        {
                            running = GrossPrice(running, tax.VAT);
                        }


                        running = running
                            + (installation.RunningCosts.Rent + installation.RunningCosts.Insurance);

                        if (p_mitDurchschnittderBetirebskostenDetails)
                        {
                            running = running + installation.RunningCosts.TotalDurchschnitt();
                        }

                        return running;
                    }
                case RunningCostsType.Percentage:
                    {
                        // The percentage type uses the gross investment costs; RunningCostsNet
                        // uses the net ones.
                        return (installation.RunningCosts.Percentage * this.InvestmentCosts() / 100);
                    }
                default:
                    { return 0; }
            }
        }

        /// <summary>
        /// Returns the same as RunningCosts(bool), but with no VAT step and with the percentage
        /// based on net investment costs.
        /// </summary>
        public decimal RunningCostsNet(bool p_mitDurchschnittderBetirebskostenDetails)
        {
            decimal running = 0;

            switch (installation.RunningCosts.Type)
            {
                case RunningCostsType.Detailed:
                    {
                        running = installation.RunningCosts.Repair
                            + installation.RunningCosts.Service
                            + installation.RunningCosts.Counter
                            + installation.RunningCosts.Administration
                            + installation.RunningCosts.Misc;


                        running = running
                            + (installation.RunningCosts.Rent + installation.RunningCosts.Insurance);

                        if (p_mitDurchschnittderBetirebskostenDetails)
                        {
                            running = running + installation.RunningCosts.TotalDurchschnitt();
                        }
                        break;

                    }
                case RunningCostsType.Percentage:
                    {
                        return (installation.RunningCosts.Percentage * this.InvestmentCostsNet() / 100);
                    }
                default:
                    { return 0; }
            }

            return running;
        }

        public decimal RunningCosts(int year)
        {
            decimal r = 0;


            // Years outside 1..LastYear cost nothing.
            if (year <= 0 || year > LastYear)
            {
                return 0;
            }

            // An entered total for this year replaces the base amount. It gets the yearly increase
            // but no proration for the first or last year.
            if (installation.RunningCosts.Type == RunningCostsType.Detailed
                && installation.RunningCosts.TotalCostsDetail.ContainsKey(year))
            {
                r = (decimal)installation.RunningCosts.TotalCostsDetail[year];
                return r * AnnualIncrease(year);
            }

            // The base amount leaves out the TotalDurchschnitt average.
            r = this.RunningCosts(false);

            if (year == 1)
            {
                // Only the months from the start month to December count; a start in April gives
                // 9/12. The increase factor is 1 for year 1, so it is not applied. If LastYear is
                // 1, this branch wins over the last-year one.
                return r * (13 - MonthBegin()) / 12;
            }
            else if (year == LastYear && this.installation.Month != 1)
            {
                // The last year is cut to MonthEnd months; a start in April gives 3/12 before the
                // increase is applied.
                r = r * ((decimal)MonthEnd() / 12);
            }

            return r * AnnualIncrease(year);


        }

    }
}
