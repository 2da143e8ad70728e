/*
 * Derives a three-character Model, a three-character NW at index 4 and the single Air character at
 * index 8 from Type.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class IGACalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 3);

        public string NW => Type.Substring(4, 3);

        public string Air => Type.Substring(8, 1);
    }
}
