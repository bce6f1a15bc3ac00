/*
 * A selectable value pairing a key with a localized name.
 */
using Galnelio.Contracts.models;

namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IErlaubterWert {
        string Key { get; set; }
        IMehrsprachlichkeit Name { get; set; }
    }
}
