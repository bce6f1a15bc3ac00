/*
 * Computes a value array from a start value, its yearly percentage adjustment and a term.
 */
namespace Galnelio.Wirtschaftlichkeit.services {
    public interface IKostenentwicklungService {
        double[] CalcKostenentwicklung(double p_Startwert, double p_AnpassungDesStartwertesProJahrinProzent, int p_LaufzeitInJahren);
    }
}
