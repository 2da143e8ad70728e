/*
 * Slices Type into a four-character Model, Air at index 5 and NW at 7–9, with no DS; for example,
 * "ABCD-X-123" gives Air X and NW 123.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DQJARCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get { return Type.Substring(0, 4); }
        }

        public string NW { get { return Type.Substring(7, 3); } }

        public string Air { get { return Type.Substring(5, 1); } }

    }
}
