/*
 * Slices Type into a three-character Model, a one-character Air at index 4 and a three-character
 * NW at index 6; DS is set directly.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DAVCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 3);

        public string NW => Type.Substring(6, 3);
        public string Air => Type.Substring(4, 1);
    }
}
