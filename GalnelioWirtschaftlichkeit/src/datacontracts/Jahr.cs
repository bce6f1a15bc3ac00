/*
 * Holds one year's settings as plain properties with no checks: GesetzlicheDauer, the
 * MaximalerProzentsatzDerFoerderung threshold list, Eigenverbrauchsquote and the Anlagentypen
 * list. Land keeps these objects in its Jahre list.
 */
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.models;


namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class Jahr : IJahr
    {
        private string _Name;
        private IGesetzlicheDauer _GesetzlicheDauer;
        private ISchwelleList _MaximalerProzentsatzDerFoerderung;
        private int _Eigenverbrauchsquote;
        private List<IAnlagentyp> _Anlagentypen;

        /// <summary>
        /// Creates an empty GesetzlicheDauer, SchwelleList and Anlagentypen list, so these three
        /// are non-null after construction unless a setter later assigns null; Name stays null and
        /// Eigenverbrauchsquote 0 until set.
        /// </summary>
        public Jahr()
        {
            GesetzlicheDauer = new GesetzlicheDauer();
            MaximalerProzentsatzDerFoerderung = new SchwelleList();
            Anlagentypen = new List<IAnlagentyp>();
        }

        public string Name
        {
            get { return _Name; }
            set { _Name = value; }
        }
        
        public IGesetzlicheDauer GesetzlicheDauer
        {
            get { return _GesetzlicheDauer; }
            set { _GesetzlicheDauer = value; }
        }

        public ISchwelleList MaximalerProzentsatzDerFoerderung
        {
            get { return _MaximalerProzentsatzDerFoerderung; }
            set { _MaximalerProzentsatzDerFoerderung = value; }
        }

        public int Eigenverbrauchsquote
        {
            get { return _Eigenverbrauchsquote; }
            set { _Eigenverbrauchsquote = value; }
        }
        
        public List<IAnlagentyp> Anlagentypen
        {
            get { return _Anlagentypen; }
            set { _Anlagentypen = value; }
        }
    }
}
