/*
 * Model is the first four characters of Type and Air is the single character at index 7; DS is
 * stored as given.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DSXWCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 4);

        public string Air => Type.Substring(7, 1);
    }
}
