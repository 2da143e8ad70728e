/*
 * DS and Spigot are plain settable values; Model is the first thirteen characters of Type, so Type
 * must be at least that long.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class LWDCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Spigot { get; set; }

        public string Model => Type.Substring(0, 13);
    }
}
