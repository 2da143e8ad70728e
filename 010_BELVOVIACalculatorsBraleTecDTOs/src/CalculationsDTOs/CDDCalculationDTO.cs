/*
 * Model and DS are plain settable values, so Air is the only value derived from Type, as the
 * single character at index 8.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class CDDCalculationDTO : CalculationDTO
    {
        public string Model { get; set; }

        public string Air => Type.Substring(8, 1);

        public string DS { get; set; }
    }
}
