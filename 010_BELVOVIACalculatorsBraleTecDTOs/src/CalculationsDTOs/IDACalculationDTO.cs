/*
 * Derives a three-character Model, a three-character NW at index 4 and the Air character at index
 * 8 from Type; DS is settable.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class IDACalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 3);

        public string NW => Type.Substring(4, 3);

        public string Air => Type.Substring(8, 1);
    }
}
