/*
 * Holds one threshold band: numeric bounds Min and Max, a Value and a Grenze kept as strings, and
 * an Anteilig flag. It is a plain holder with no logic.
 */
using Galnelio.Wirtschaftlichkeit.models;


namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class Schwelle : ISchwelle
    {
        private double _Min;
        private double _Max;
        private string _Value;
        private string _Grenze;
        private bool _Anteilig;

        public double Min
        {
            get { return _Min; }
            set { _Min = value; }
        }

        public double Max
        {
            get { return _Max; }
            set { _Max = value; }
        }

        public string Value
        {
            get { return _Value; }
            set { _Value = value; }
        }

        public string Grenze
        {
            get { return _Grenze; }
            set { _Grenze = value; }
        }
      
        public bool Anteilig
        {
            get { return _Anteilig; }
            set { _Anteilig = value; }
        }

        /// <summary>
        /// Leaves Min and Max at 0, Value and Grenze null and Anteilig false; the strings are
        /// stored here without parsing.
        /// </summary>
        public Schwelle()
        {
        }
    }
}
