using System.Windows.Forms;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Kostenblöcke. Kann als Behelfslösung für Aufschlagssätze herhalten.
    /// </summary>
    class MiscCost
    {
        /// <summary>
        /// Set only in the constructor and never changed afterwards, so an item keeps its name and
        /// amount for its lifetime.
        /// </summary>
        private decimal cost;
        private string name;

        /// <summary>
        /// Den Kostenblock vorbereiten
        /// </summary>
        /// <param name="name">Name</param>
        /// <param name="cost">DerBetrag</param>
        public MiscCost(string name, decimal cost)
        {

            // No check here: a null name, or a zero or negative amount, is stored as given.
            this.cost = cost;
            this.name = name;
        }

        /// <summary>
        /// Gibt die Kosten zurück
        /// </summary>
        private decimal Cost
        {
            // Private, so the amount can be read only inside this class.
            get { return this.cost; }
        }

        /// <summary>
        /// Gibt den Namen zurück
        /// </summary>
        private string Name
        {
            get { return this.name; }
        }

    
    }
}
