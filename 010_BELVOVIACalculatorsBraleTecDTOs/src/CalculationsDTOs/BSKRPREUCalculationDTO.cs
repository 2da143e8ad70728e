/*
 * Takes a six-character Model from Type and parses NW as an integer from the three characters
 * starting at index 7.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class BSKRPREUCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 6);

        public int NW => int.Parse(Type.Substring(7, 3));
    }
}
