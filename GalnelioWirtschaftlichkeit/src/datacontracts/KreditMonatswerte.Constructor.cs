/*
 * Builds the storage of per-instalment loan values for derived classes.
 */
namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public abstract partial class KreditMonatswerte
    {
        /// <summary>
        /// Allocates the eight monthly arrays, one entry per instalment.
        /// </summary>
        protected KreditMonatswerte(int p_AnzahlMonatsraten)
        {
            // All eight arrays get the same length and start at zero. A count of zero gives empty
            // arrays; a negative count throws OverflowException.
            annuitaet = new double[p_AnzahlMonatsraten];
            darlehensstand = new double[p_AnzahlMonatsraten];
            tilgungsRaten = new double[p_AnzahlMonatsraten];
            tilgungsRatenKumuliert = new double[p_AnzahlMonatsraten];
            zinszahlung = new double[p_AnzahlMonatsraten];
            zinszahlungKumuliert = new double[p_AnzahlMonatsraten];
            zinsenUndTilgung = new double[p_AnzahlMonatsraten];
            restschuld = new double[p_AnzahlMonatsraten];
        }
    }
}
