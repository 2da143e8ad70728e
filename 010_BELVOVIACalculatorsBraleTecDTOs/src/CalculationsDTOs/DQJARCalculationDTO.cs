/*
 * Reads a four-character Model, one Air character at index 5 and a three-character NW at index 7
 * from Type.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DQJARCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 4);
        public string NW => Type.Substring(7, 3);
        public string Air => Type.Substring(5, 1);
    }
}
