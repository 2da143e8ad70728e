/*
 * Splits Type into three four-character strings, Model at index 0, NW at index 5 and L at index
 * 10, all kept as text rather than parsed.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class QACalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 4);

        public string NW => Type.Substring(5, 4);

        public string L => Type.Substring(10, 4);
    }
}
