using System.Windows.Forms;

namespace Galnelio.Wirtschaftlichkeit.Data {
    /// <summary>
    /// Für die Angabe der Anrede für männliche oder weibliche Personen
    /// </summary>
    public enum Sex {
        /// <summary>
        /// Chooses the salutation form for a person.
        /// </summary>
        Male,
        Female
    }
}
