using System;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Number helpers of the credit calculation.
    /// </summary>
    internal static class Common
    {
        /// <summary>
        /// The whole number nearest to a value, e.g. a count of periods.
        /// </summary>
        internal static int Int(decimal p_Value)
        {
            return (int)Math.Round(p_Value);
        }

        /// <summary>
        /// Zero less a cash flow: an inflow as a payment and a payment as an inflow.
        /// </summary>
        internal static decimal Zero(decimal p_Value)
        {
            return 0 - p_Value;
        }
    }
}

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Number extensions of the tax calculation.
    /// </summary>
    internal static class CommonExtensions
    {
        /// <summary>
        /// The base from which a rate is itself deducted: 1 + rate.
        /// </summary>
        internal static decimal Inverse(this decimal p_Rate)
        {
            return 1 + p_Rate;
        }

        /// <summary>
        /// A count of months as a decimal, so that it divides without an integer division.
        /// </summary>
        internal static decimal Divider(this int p_Months)
        {
            return p_Months;
        }
    }
}
