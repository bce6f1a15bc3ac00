/*
 * Formats a decimal as a currency string in the current culture, changing only the number of
 * decimal places on a cloned format.
 */
namespace Galnelio.Wirtschaftlichkeit.Helper
{
    public class Helper
    {
        public static string Decimal2String(decimal val, int digits)
        {
            System.Globalization.NumberFormatInfo nfi = (System.Globalization.NumberFormatInfo)System.Globalization.NumberFormatInfo.CurrentInfo.Clone();
            nfi.CurrencyDecimalDigits = digits;
            return val.ToString("c", nfi);
        }
    }
}
