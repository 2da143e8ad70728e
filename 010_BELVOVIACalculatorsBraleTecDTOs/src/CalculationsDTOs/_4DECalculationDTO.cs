/*
 * Slices Type into a three-character Model, Air at index 4, a three-character NW at index 6,
 * Airjet at index 10 and a two-character SSK at index 12; DS is set directly.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class _4DECalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 3);
        public string NW => Type.Substring(6, 3);
        public string Air => Type.Substring(4, 1);
        public string SSK => Type.Substring(12, 2);
        public string Airjet => Type.Substring(10, 1);
    }
}
