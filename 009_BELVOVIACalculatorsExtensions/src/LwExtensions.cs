/*
 * Converts a text code to a number: "L4" or "4" yields 4, anything else yields 2.
 */
namespace BELVOVIA.Calculators.Extensions
{
    public static class LwExtensions
    { 
        public static int ToInstalacionAQSNumber(this string value)
        {
            // The match is exact and case-sensitive, so "l4" gives 2, and a null value throws.
            if (value.Equals("L4") || value.Equals("4"))
            {
                return 4;
            }
            else
            {
                return 2;
            }
        }
    }
}
