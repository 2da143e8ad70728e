/*
 * Model is the first five characters of Type and NW is the two characters starting at index 6.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class PIANOCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 5);

        public string NW => Type.Substring(6, 2);
    }
}
