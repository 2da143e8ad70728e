/*
 * Slices Type into a three-character Model and an NW taken from indices 4–6, skipping index 3; DS
 * is set separately.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class BDACalculationDTO : CalculationDTO
    {
        public string Model
        {
            get { return Type.Substring(0, 3); }
        }
        public string NW
        {
            get { return Type.Substring(4, 3); }
        }
        public string DS { get; set; }
    }

}
