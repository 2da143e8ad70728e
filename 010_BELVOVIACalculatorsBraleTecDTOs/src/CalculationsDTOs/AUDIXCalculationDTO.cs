/*
 * Slices the Type code into Model (its first five characters) and a two-character Air field
 * starting at index 15; DS is set directly by callers.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class AUDIXCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 5);

        public string Air => Type.Substring(15, 2);
    }
}
