/*
 * Yield factor for the commissioning year, from its month and a monthly distribution.
 */
namespace Galnelio.Wirtschaftlichkeit.services {
    public interface IMonatsgewichtungService {
        double BerechneErtragsfaktorFuersInbetriebnahmejahr(int p_Inbetriebnahmemonat, double[] p_Monatsverteilung);
    }
}
