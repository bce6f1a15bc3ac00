/*
 * Computes the yield factor for the commissioning year by summing monthly yield weights from the
 * commissioning month through December. The weights come in a 12-element array, January first. One
 * lazily created shared instance serves all callers.
 */
using System;
using Galnelio.Wirtschaftlichkeit.datacontracts;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.services
{
    public class MonatsgewichtungService : IMonatsgewichtungService
    {
        private static MonatsgewichtungService s_Instance;

        #region Constructor / Singleton
            private MonatsgewichtungService() { }

            public static MonatsgewichtungService Instance
            {
                get { return s_Instance ?? (s_Instance = new MonatsgewichtungService()); }
            }

        #endregion

        /// <summary>
        /// A month outside 1..12 or a null array returns 0; an array that does not hold exactly 12
        /// values throws.
        /// </summary>
        public double BerechneErtragsfaktorFuersInbetriebnahmejahr(int p_Inbetriebnahmemonat, double[] p_Monatsverteilung) {
            double l_ErtragsfaktorFuersInbetriebnahmejahr = 0;
            int l_Monat;

            if (p_Inbetriebnahmemonat < 1) {
                return 0;
            }

            if (p_Inbetriebnahmemonat > 12) {
                return 0;
            }

            if(p_Monatsverteilung == null) {
                return 0;
            }
            if(p_Monatsverteilung.Length != 12) {
                throw new ArgumentOutOfRangeException("p_Monatsverteilung", "Monatsverteilung muss genau 12 Werte enthalten!");
            }

            //Festlegen, welchen Monat der Monatsverteilung die Inbetriebnahme entspricht
            l_Monat = p_Inbetriebnahmemonat - 1;

            //Ab diesem Monat Gewichung vorher aufaddieren
            for (; l_Monat < 12; l_Monat++)
            {
                l_ErtragsfaktorFuersInbetriebnahmejahr += p_Monatsverteilung[l_Monat];
            }

            return l_ErtragsfaktorFuersInbetriebnahmejahr; 
        }
    }
}
