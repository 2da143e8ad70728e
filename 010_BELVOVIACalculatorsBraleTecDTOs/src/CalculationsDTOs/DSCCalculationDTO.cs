/*
 * Model is the first three characters of Type and Air is the single character at index 6; DS is
 * stored as given.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DSCCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 3);

        public string Air => Type.Substring(6, 1);
    }
}
