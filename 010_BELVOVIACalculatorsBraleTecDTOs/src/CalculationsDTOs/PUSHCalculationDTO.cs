/*
 * Model is the first four characters of Type and NW is the three characters from index 5; DS is
 * settable.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class PUSHCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 4);

        public string NW => Type.Substring(5, 3);

        public string DS { get; set; }
    }
}
