/*
 * Slices Type into Model (0–4), Air (index 6) and NW (8–10); for example, "ABCDE-X-123" gives
 * Model ABCDE, Air X and NW 123.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DQFCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model { get { return Type.Substring(0, 5); } }

        public string NW { get { return Type.Substring(8, 3); } }

        public string Air { get { return Type.Substring(6, 1); } }
    }
}
