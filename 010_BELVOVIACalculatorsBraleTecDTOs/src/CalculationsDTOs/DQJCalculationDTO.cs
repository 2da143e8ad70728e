/*
 * Takes an eight-character Model, the Air character at index 9 and a three-character NW at index
 * 11 from Type; DS is set directly.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DQJCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model => Type.Substring(0, 8);

        public string NW => Type.Substring(11, 3);

        public string Air => Type.Substring(9, 1);
    }
}
