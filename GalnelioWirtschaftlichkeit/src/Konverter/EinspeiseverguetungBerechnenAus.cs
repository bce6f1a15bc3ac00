/*
 * Picks whether feed-in tariffs come from presets or from manual input.
 */
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.Konverter {
    public enum EinspeiseverguetungBerechnenAus { Voreinstellungen, ManuelleEingabe }
}
