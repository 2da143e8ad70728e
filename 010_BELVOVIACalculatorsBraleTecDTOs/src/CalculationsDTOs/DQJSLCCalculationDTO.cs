/*
 * Slices Type into a six-character Model, the Air character at index 7 and a three-character NW at
 * index 9; DS is set directly.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DQJSLCCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 6);

        public string NW => Type.Substring(9, 3);

        public string Air => Type.Substring(7, 1);
    }
}
