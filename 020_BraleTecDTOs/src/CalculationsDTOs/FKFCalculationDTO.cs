/*
 * Derives each value from Type except DS, which is the constant "100" and has no setter; Model is
 * characters 0–2, NW is 3–5 and Fil is 6–11.
 */
using System;

namespace BraleTec.DTOs.CalculationsDTOs
{
    public class FKFCalculationDTO : CalculationDTO
    {
        public String DS
        {
            get { return "100"; }
        }
        public String Model
        {
            get { return Type.Substring(0, 3); }
        }
        public String NW
        {
            get { return Type.Substring(3, 3); }
        }
        public String Fil
        {
            // The replacements run in order on the six-character slice, and each one adds a
            // character; for example, "AB-2CD" becomes "ABUXSCD". Type needs at least 12
            // characters.
            get { return Type.Substring(6, 6).Replace("-1", "UDS").Replace("-2", "UXS").Replace("-3", "UXA"); }
        }
    }
}
