/*
 * Slices Type into a six-character Model, Air at index 7 and NW at 9–11, and holds DS separately;
 * for example, "ABCDEF-X-123" gives Air X and NW 123.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DQJSLCCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get { return Type.Substring(0, 6); }
        }
        /// <summary>
        /// Type must have at least 12 characters, or this getter throws
        /// ArgumentOutOfRangeException.
        /// </summary>
        public string NW
        {
            get { return Type.Substring(9, 3); }
        }
        public string Air
        {
            get { return Type.Substring(7, 1); }
        }
    }
}
