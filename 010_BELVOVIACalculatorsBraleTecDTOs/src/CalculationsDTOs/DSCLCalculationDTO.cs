/*
 * Model is the first seven characters of Type, and Air is the single character at index 2, which
 * lies inside the Model span; DS is settable.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DSCLCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 7);

        public string Air => Type.Substring(2, 1);
    }
}
