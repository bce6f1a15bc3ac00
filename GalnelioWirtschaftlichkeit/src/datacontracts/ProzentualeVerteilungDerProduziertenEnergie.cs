/*
 * Splits the produced energy into three percentage shares: grid feed-in, own consumption and
 * direct marketing.
 */
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class ProzentualeVerteilungDerProduziertenEnergie : IProzentualeVerteilungDerProduziertenEnergie
    {
        private double _NetzeinspeisungInProzent;
        private double _EigenverbrauchInProzent;
        private double _DirektvermarktungInProzent;

        public double NetzeinspeisungInProzent
        {
            get { return _NetzeinspeisungInProzent; }
            set { _NetzeinspeisungInProzent = value; }
        }

        public double EigenverbrauchInProzent
        {
            get { return _EigenverbrauchInProzent; }
            set { _EigenverbrauchInProzent = value; }
        }

        public double DirektvermarktungInProzent
        {
            get { return _DirektvermarktungInProzent; }
            set { _DirektvermarktungInProzent = value; }
        }

        /// <summary>
        /// All three shares start at 0 and are set one by one; the class keeps no relation between
        /// them and checks no range.
        /// </summary>
        public ProzentualeVerteilungDerProduziertenEnergie()
        {
        }
    }
}
