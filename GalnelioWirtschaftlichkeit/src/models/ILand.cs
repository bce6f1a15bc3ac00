/*
 * A country with a key, a localized name and its tariff periods.
 */
using System.Collections.Generic;
using Galnelio.Contracts.models;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface ILand {
        string Key { get; set; }
        IMehrsprachlichkeit Name { get; set; }
        List<IJahr> Jahre { get; set; }
    }
}
