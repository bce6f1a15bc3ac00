/*
 * Computes an array of running costs from cost data and a term in years.
 */
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.services {
    public interface IBetriebskostenService {
        double[] CalcBetriebskosten(IBetriebskosten p_Betriebskosten, int p_LaufzeitInJahren);
    }
}
