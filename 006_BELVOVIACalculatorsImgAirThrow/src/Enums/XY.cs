/*
 * Two-member enum in which the Description of X_Y is "X+Y", unlike its name.
 */
using System.ComponentModel;

namespace BELVOVIA.Calculators.ImgAirThrow.Enums
{
    public enum XY
    {
        [Description("XY")]
        XY,
        [Description("X+Y")]
        X_Y,
    }
}
