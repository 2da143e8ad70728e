/*
 * Adds IsNumeric extensions for int and double, each formatting the value with ToString and
 * reporting whether parsing that text back succeeds.
 */
using System;

namespace BELVOVIA.Calculators.Extensions
{
    public static class LegacyVisualBasicExtensions
    {
        public static bool IsNumeric(this int value)
        {
            return Int32.TryParse(value.ToString(), out _);
        }

        public static bool IsNumeric(this double value)
        {
            return double.TryParse(value.ToString(), out _);
        }
    }
}
