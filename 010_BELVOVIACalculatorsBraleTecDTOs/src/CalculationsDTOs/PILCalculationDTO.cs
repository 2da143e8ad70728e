/*
 * Slices Type into a five-character Model, the Air character at index 6 and a three-character NW
 * at index 8; DS is set directly.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class PILCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 5);

        public string NW => Type.Substring(8, 3);

        public string Air => Type.Substring(6, 1);
    }
}
