/*
 * Selects whether running costs are entered in detail or as a lump sum.
 */
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.Konverter {
    public enum BetriebskostenAngabe {
        Detalliert,
        Pauschal
    }
}
