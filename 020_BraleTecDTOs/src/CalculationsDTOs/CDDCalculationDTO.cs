/*
 * Model and DS are plain settable strings; only Air is derived, as the single character at index 8
 * of Type.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class CDDCalculationDTO : CalculationDTO
    {
        public string Model { get; set; }
        public string Air
        {
            get { return Type.Substring(8, 1); }
        }
        public string DS { get; set; }
    }
}
