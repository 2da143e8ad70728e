/*
 * DS is fixed at "100". Model and NW are back-to-back three-character slices of Type, and Fil is
 * derived from the six characters starting at index 6.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class FKWCalculationDTO : CalculationDTO
    {
        public string DS => "100";

        public string Model => Type.Substring(0, 3);

        public string NW => Type.Substring(3, 3);

        /// <summary>
        /// The replacements run in sequence on the slice, turning "-1", "-2" and "-3" into the
        /// three-letter codes, so the result can be longer than six characters.
        /// </summary>
        public string Fil => Type.Substring(6, 6).Replace("-1", "UDS").Replace("-2", "UXS").Replace("-3", "UXA");
    }
}
