/*
 * Running cost amount in euros and its yearly percentage increase.
 */
using Galnelio.Contracts.models;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IBetriebskosten {
        double KostenInEuro { get; set; }
        double ProzentualeTeuerungProJahr { get; set; }
    }
}
