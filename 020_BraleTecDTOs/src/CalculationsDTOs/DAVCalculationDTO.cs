/*
 * Slices Type into Model (0–2), Air (index 4) and NW (6–8), and holds DS separately; for example,
 * "ABC-X-123" gives Model ABC, Air X and NW 123.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DAVCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model { get { return Type.Substring(0, 3); } }

        public string NW { get { return Type.Substring(6, 3); } }

        public string Air { get { return Type.Substring(4, 1); } }
    }
}
