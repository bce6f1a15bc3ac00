/*
 * Selects how investment costs are entered: item by item, as one lump sum, or as a specific rate.
 */
using System.Xml.XPath;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;
using Galnelio.Helper;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Wirtschaftlichkeit.Konverter;

namespace Galnelio.Wirtschaftlichkeit.Konverter {
    public enum BerechnungInvestitionskosten {
        Detailliert,
        Pauschal,
        Spezifisch
    }
}
