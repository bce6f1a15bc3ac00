namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    using Galnelio.Wirtschaftlichkeit.models;

    public abstract partial class KreditMonatswerte : IKreditMonatswerte
    {
        /**
         * @name Annuitaet	
         * Die jährlich zu zahlende Annuität.
         */
        private double[] annuitaet;


        /**
         * @name Darlehensstand	
         * Bestimmt den jeweilig verbleibenden Darlehensstand.
         */
        private double[] darlehensstand;

        /**
         * @name TilgungsRaten	
         * Bestimmt den gemäß der Annuität jeweilig getilgten Betrag.
         */
        private double[] tilgungsRaten;

        /**
         * @name TilgungsRatenKumuliert	
         * Bestimmt den bis zum Jeweiligen Zeitpunkt gemäß der Annuität kumulierten getilgten Betrag.
         */
        private double[] tilgungsRatenKumuliert;

        /**
         * @name Zinszahlung	
         * Bestimmt den Zins, der jeweils für das Darlehen zu zahlen war.
         */
        private double[] zinszahlung;

        /**
         * @name ZinszahlungKumuliert	
         * Die bis zum Zeitpunlt kumulierte Zinszahlung.
         */
        private double[] zinszahlungKumuliert;

        /**
         * @name ZinsenUndTilgung	
         * Eine Kumulation aus Zinsen und TilgungsRaten.
         */
        private double[] zinsenUndTilgung;

        /**
         * @name Restschuld	
         * Bestimmt, welche Restschuld bis zum jeweiligen Zeitpunkt besteht.
         */
        private double[] restschuld;

        /// <summary>
        /// The class is abstract, so the monthly loan figures only exist through a subclass such as
        /// Annuitaetendarlehen. Every array stays null until it is assigned.
        /// </summary>
        protected KreditMonatswerte()
            : base()
        {
        }

        #region IKreditMonatswerte Member

        /// <summary>
        /// None of these array setters checks the length, so the arrays can disagree about how many
        /// months they cover. Code reading one month across several arrays must not assume equal
        /// lengths. Each getter returns the stored array itself, so writing into it changes this
        /// object.
        /// </summary>
        public double[] Annuitaet
        {
            get
            {
                return annuitaet;
            }
            set
            {
                annuitaet = value;
            }
        }

        public double[] Darlehensstand
        {
            get
            {
                return darlehensstand;
            }
            set
            {
                darlehensstand = value;
            }
        }

        public double[] TilgungsRaten
        {
            get
            {
                return tilgungsRaten;
            }
            set
            {
                tilgungsRaten = value;
            }
        }

        public double[] TilgungsRatenKumuliert
        {
            get
            {
                return tilgungsRatenKumuliert;
            }
            set
            {
                tilgungsRatenKumuliert = value;
            }
        }

        public double[] Zinszahlung
        {
            get
            {
                return zinszahlung;
            }
            set
            {
                zinszahlung = value;
            }
        }

        public double[] ZinszahlungKumuliert
        {
            get
            {
                return zinszahlungKumuliert;
            }
            set
            {
                zinszahlungKumuliert = value;
            }
        }

        public double[] ZinsenUndTilgung
        {
            get
            {
                return zinsenUndTilgung;
            }
            set
            {
                zinsenUndTilgung = value;
            }
        }

        /// <summary>
        /// This is kept separately from Darlehensstand. Assigning one array never updates the
        /// other, and neither is derived from the instalments here.
        /// </summary>
        public double[] Restschuld
        {
            get
            {
                return restschuld;
            }
            set
            {
                restschuld = value;
            }
        }

        #endregion
    }
}
