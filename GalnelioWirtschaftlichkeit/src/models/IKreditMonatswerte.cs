/*
 * Monthly loan results held as one double array per quantity: annuity, balance, repayments and
 * interest, their cumulative sums, their combined amount and the remaining debt.
 */
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IKreditMonatswerte {
        double[] Annuitaet { get; set; }
        double[] Darlehensstand { get; set; }
        double[] TilgungsRaten { get; set; }
        double[] TilgungsRatenKumuliert { get; set; }
        double[] Zinszahlung { get; set; }
        double[] ZinszahlungKumuliert { get; set; }
        double[] ZinsenUndTilgung { get; set; }
        double[] Restschuld { get; set; }
    }
}
