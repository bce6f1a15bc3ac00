/*
 * Yes/no option with Nein as 0 and Ja as 1, by declaration order.
 */
using System.Windows.Forms;
using Galnelio.Helper;
using Galnelio.Wirtschaftlichkeit.Konverter;
using Galnelio.Wirtschaftlichkeit.enums;

namespace Galnelio.Wirtschaftlichkeit.Data {
    public enum EnumJaNein {
        Nein,
        Ja,
    }
}
