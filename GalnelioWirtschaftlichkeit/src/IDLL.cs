/*
 * Callback type that maps a text key to a string.
 */
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit
{
    public delegate string delegateGetText(string p_Key);
}
