/*
 * Model is the first seven characters of Type and NW is the single character at index 8.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class MINODSXCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 7);

        public string NW => Type.Substring(8, 1);
    }
}
