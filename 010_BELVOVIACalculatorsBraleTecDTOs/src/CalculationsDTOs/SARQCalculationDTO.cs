/*
 * Model is the first three characters of Type; no other value is derived here.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class SARQCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 3);
    }
}
