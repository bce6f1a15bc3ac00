/*
 * Inputs for a loan schedule: amount, payout and interest rates in percent, term and rate-fixing
 * period in years, years without repayment, repayment frequency and starting month.
 */
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IKreditDefinition {
        double Kredithoehe { get; set; }
        double AuszahlungsrateInProzent { get; set; }
        int LaufzeitInJahren { get; set; }
        double ZinssatzInProzent { get; set; }
        int ZinsbindungInJahre { get; set; }
        double ZinssatzNachZinsbindungInProzent { get; set; }
        int TilgungsfreieJahre { get; set; }
        Tilgungsfrequenz Tilgungsfrequenz { get; set; }
        int Startmonat { get; set; }
    }
}
