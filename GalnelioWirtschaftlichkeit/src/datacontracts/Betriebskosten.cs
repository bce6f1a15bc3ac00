/*
 * Holds the yearly operating costs in euro and their yearly percentage price increase as two plain
 * values. Both properties store and return their field unchanged, with no range check and no
 * calculation. Negative values and zero are therefore kept as given.
 */
using System;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class Betriebskosten : IBetriebskosten
    {
        /**
         * @name kostenInEuro	
         * Die Kosten je Jahr in Euro
         */
        private Double kostenInEuro;

        /**
         * @name prozentualeTeuerungProJahr
         *      
         * Die prozentuale Teuerungsrate pro Jahr.
         */
        private Double prozentualeTeuerungProJahr;

        public Double KostenInEuro
        {
            get
            {
                return kostenInEuro;
            }
            set
            {
                kostenInEuro = value;
            }
        }

        public Double ProzentualeTeuerungProJahr
        {
            get
            {
                return prozentualeTeuerungProJahr;
            }
            set
            {
                prozentualeTeuerungProJahr = value;
            }
        }

        /// <summary>
        /// Leaves both fields at the double default of 0.0 until set.
        /// </summary>
        public Betriebskosten()
            : base()
        {
        }
    }
}
