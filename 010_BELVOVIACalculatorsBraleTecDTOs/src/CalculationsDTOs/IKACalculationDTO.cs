/*
 * Model is the first three characters of Type and NW is the three characters from index 4; DS is
 * settable.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class IKACalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model => Type.Substring(0, 3);

        public string NW => Type.Substring(4, 3);
    }
}
