/*
 * Model, B and H are four-character string slices of Type at indexes 0, 5 and 10, left unparsed.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class VAQSCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 4);
        public string B => Type.Substring(5, 4);
        public string H => Type.Substring(10, 4);
    }
}
