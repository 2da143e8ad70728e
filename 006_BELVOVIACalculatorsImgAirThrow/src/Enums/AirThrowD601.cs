/*
 * Enum with one member whose Description text equals its name.
 */
using System.ComponentModel;

namespace BELVOVIA.Calculators.ImgAirThrow.Enums
{
    public enum AirThrowD601
    {
        [Description("DISA601")]
        DISA601,
    }
}
