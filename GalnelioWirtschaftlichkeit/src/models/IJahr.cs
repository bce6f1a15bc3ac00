/*
 * One tariff period of a country: its name, statutory duration, funding-share thresholds,
 * self-consumption quota and plant types.
 */
using System.Collections.Generic;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IJahr {
        string Name { get; set; }
        IGesetzlicheDauer GesetzlicheDauer { get; set; }
        ISchwelleList MaximalerProzentsatzDerFoerderung { get; set; }

        int Eigenverbrauchsquote { get; set; }
        List<IAnlagentyp> Anlagentypen { get; set; }
    }
}
