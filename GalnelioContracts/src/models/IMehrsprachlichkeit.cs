/*
 * Contract for a display name plus its translations, keyed by culture and replaceable as a whole.
 */
using System.Globalization;
using System.Collections.Generic;

namespace Galnelio.Contracts.models
{
    public interface IMehrsprachlichkeit
    {
        string Name { get; }
        Dictionary<CultureInfo, string> Uebersetzungen { get; set; }
    }
}
