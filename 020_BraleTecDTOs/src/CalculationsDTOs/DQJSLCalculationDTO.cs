/*
 * Slices Type into a five-character Model, Air at index 6 and NW at 8–10, and holds DS separately;
 * for example, "ABCDE-X-123" gives Air X and NW 123.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DQJSLCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get { return Type.Substring(0, 5); }
        }
        /// <summary>
        /// Type must have at least 11 characters, or this getter throws
        /// ArgumentOutOfRangeException.
        /// </summary>
        public string NW
        {
            get { return Type.Substring(8, 3); }
        }
        public string Air
        {
            get { return Type.Substring(6, 1); }
        }
    }
}
