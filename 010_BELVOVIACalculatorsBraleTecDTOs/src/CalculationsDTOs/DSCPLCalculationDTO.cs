/*
 * Model is the first seven characters of Type and Air is the single character at index 8, just
 * past it; DS is settable.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DSCPLCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 7);

        public string Air => Type.Substring(8, 1);
    }
}
