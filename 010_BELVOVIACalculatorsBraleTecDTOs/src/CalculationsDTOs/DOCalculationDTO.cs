/*
 * Model is the first two characters of Type, Air is the character at index 3 and NW is the three
 * characters from index 5; DS is settable.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class DOCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 2);

        public string NW => Type.Substring(5, 3);

        public string Air => Type.Substring(3, 1);
    }
}
