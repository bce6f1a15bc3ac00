/*
 * Holds one country: a string Key, a multilingual Name and its per-year data in Jahre. The
 * constructor creates an empty Jahre list so years can be added at once, while Key and Name stay
 * null until set.
 */
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Contracts.models;


namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class Land : ILand
    {
        private string _Key;
        private IMehrsprachlichkeit _Name;
        private List<IJahr> _Jahre;

        public Land()
        {
            Jahre = new List<IJahr>();
        }

        public string Key
        {
            get { return _Key; }
            set { _Key = value; }
        }

        public IMehrsprachlichkeit Name
        {
            get { return _Name; }
            set { _Name = value; }
        }

        public List<IJahr> Jahre
        {
            get { return _Jahre; }
            set { _Jahre = value; }
        }
    }
}
