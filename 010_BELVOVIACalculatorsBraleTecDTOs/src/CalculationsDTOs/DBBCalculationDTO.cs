/*
 * Model is the first five characters of Type; DS is stored as assigned.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DBBCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 5);
    }
}
