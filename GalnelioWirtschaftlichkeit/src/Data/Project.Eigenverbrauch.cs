/*
 * Computes a project's yearly direct-marketing price and revenue, and its equity share. The price
 * per kWh grows a base price by a yearly percentage and adds a market premium looked up from the
 * installation's year and month. Revenue multiplies production, the direct-marketing quota and
 * that price. Years below zero or past LastYear yield zero.
 */
using Galnelio.Wirtschaftlichkeit.Helper;
using Galnelio.Wirtschaftlichkeit.Properties;
using System.Windows.Forms;


namespace Galnelio.Wirtschaftlichkeit.Data
{
	public partial class Project
		: Document
	{
        /// <summary>
        /// Liefert den Direktvermarktungspreis pro kWh für das angegebene Jahr.
        /// </summary>
        public decimal GetDirektvermarktungsPreisProkWh(int p_Year)
        {
            if (p_Year < 0)
            {
                return 0;
            }

            if (p_Year > LastYear)
            {
                return 0;
            }

            decimal preis = eigenstromnutzung.DirektvermarktungsPreis;

            // The premium depends only on the installation date and is added after growth, so it
            // does not compound.
            decimal direktverguetung = eigenstromnutzung.getDirektvermarktungsMarktPraemie(Installation.Year, Installation.Month);

            // Year 0 also gets the unchanged base price, because the loop below runs zero times.
            if (p_Year == 1)
            {
                return preis + direktverguetung;
            }

            for (int i = 0; i < p_Year - 1; i++)
            {
                // With 3 percent growth, a base of 0.10 becomes 0.103 in year 2 and about 0.1061
                // in year 3.
                preis = preis * (eigenstromnutzung.DirektvermarktungsPreisSteigerung / 100 + 1);
            }

            return preis + direktverguetung;
        }

        /// <summary>
        /// Berechnet die Erlöse aus der Direktvermarktung für das angegebene Jahr.
        /// </summary>
        public decimal ErloeseDirektvermarktung(int p_Year)
        {
            decimal result;

            if(p_Year < 0)
            {
                return 0;
            }

            if(p_Year <= LastYear)
            {
                result = this.Production(p_Year) * DirektvermarktungsQuote(p_Year) * GetDirektvermarktungsPreisProkWh(p_Year);
            }
            else
            {
                result = 0;
            }

            return result;
        }

        public decimal EigenkapitalAnteil()
        {
            decimal ik, ek = default(decimal);

            {
                ek = OwnCapital();

                ik = InvestmentCostsGross();

                // Guards the division below against zero gross investment costs.
                if (ik == 0)
                {
                    return 0;
                }
            }

            // Yields a percentage: own capital of 20000 on 100000 gives 20.
            return ek * 100 / ik;
        }
	}
}
