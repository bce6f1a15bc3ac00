/*
 * Describes one loan through plain settable values: the amount, payout rate, term, interest rate
 * before and after the fixed-rate period, repayment-free years, repayment frequency and starting
 * month. No setter checks its value, so ranges are left to the code that reads these properties.
 */
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;


namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class KreditDefinition : IKreditDefinition
    {
        private double _Kredithoehe;
        private double _AuszahlungsrateInProzent;
        private int _LaufzeitInJahren;
        private double _ZinssatzInProzent;
        private int _ZinsbindungInJahre;
        private double _ZinssatzNachZinsbindungInProzent;
        private int _TilgungsfreieJahre;
        private Tilgungsfrequenz _Tilgungsfrequenz;
        private int _Startmonat;

        /// <summary>
        /// Sets only the defaults that differ from the type's zero values: a payout of 100 percent,
        /// a monthly Tilgungsfrequenz and Startmonat 1. Kredithoehe, LaufzeitInJahren, both
        /// interest rates, ZinsbindungInJahre and TilgungsfreieJahre stay 0 until set.
        /// </summary>
        public KreditDefinition()
        {
            AuszahlungsrateInProzent = 100;
            Tilgungsfrequenz = Tilgungsfrequenz.Monatlich;
            Startmonat = 1;
        }

        public double Kredithoehe
        {
            get { return _Kredithoehe; }
            set { _Kredithoehe = value; }
        }

        /// <summary>
        /// A percent value, so the default 100 means the full amount, not a fraction such as 1.0.
        /// </summary>
        public double AuszahlungsrateInProzent
        {
            get { return _AuszahlungsrateInProzent; }
            set { _AuszahlungsrateInProzent = value; }
        }

        public int LaufzeitInJahren
        {
            get { return _LaufzeitInJahren; }
            set { _LaufzeitInJahren = value; }
        }

        public double ZinssatzInProzent
        {
            get { return _ZinssatzInProzent; }
            set { _ZinssatzInProzent = value; }
        }

        public int ZinsbindungInJahre
        {
            get { return _ZinsbindungInJahre; }
            set { _ZinsbindungInJahre = value; }
        }

        public double ZinssatzNachZinsbindungInProzent
        {
            get { return _ZinssatzNachZinsbindungInProzent; }
            set { _ZinssatzNachZinsbindungInProzent = value; }
        }

        public int TilgungsfreieJahre
        {
            get { return _TilgungsfreieJahre; }
            set { _TilgungsfreieJahre = value; }
        }

        public Tilgungsfrequenz Tilgungsfrequenz
        {
            get { return _Tilgungsfrequenz; }
            set { _Tilgungsfrequenz = value; }
        }

        public int Startmonat
        {
            get { return _Startmonat; }
            set { _Startmonat = value; }
        }
    }
}
