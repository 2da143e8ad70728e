/*
 * Model is the first eight characters of Type, Air is the character at index 10 and NW is the
 * three characters from index 12; DS is settable.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DQJFCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 8);

        public string NW => Type.Substring(12, 3);

        public string Air => Type.Substring(10, 1);

        public string DS { get; set; }
    }
}
