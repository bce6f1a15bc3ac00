/*
 * Works out the operating costs for each year of a term. It passes a base cost in euros and a
 * yearly percentage price rise to KostenentwicklungService, which builds the cost series. One
 * instance is shared through Instance.
 */
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.services
{
  public class BetriebskostenService : IBetriebskostenService
  {
    static BetriebskostenService s_Instance = null;

        private BetriebskostenService() { }

        public static BetriebskostenService Instance
        {
            // The instance is created on first access and the same one is returned after that.
            get { return s_Instance ?? (s_Instance = new BetriebskostenService()); }
        }

        /// <summary>
        /// If p_Betriebskosten is null, a base cost of 0.0 and a rise of 0.0 are passed on. The
        /// result for that case is whatever the cost-development service builds from zero values.
        /// </summary>
        public double[] CalcBetriebskosten(IBetriebskosten p_Betriebskosten, int p_LaufzeitInJahren)
        {
            /////
            // Erzeug die Kostenentwicklung
            /////
            return KostenentwicklungService.Instance.CalcKostenentwicklung(
                (p_Betriebskosten != null ? p_Betriebskosten.KostenInEuro : 0.0),
                (p_Betriebskosten != null ? p_Betriebskosten.ProzentualeTeuerungProJahr : 0.0),
                p_LaufzeitInJahren);
        }
    } // End of class
}
