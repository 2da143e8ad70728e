/*
 * Slices Type into an eight-character Model, Air at index 9 and NW at 11–13, and holds DS
 * separately; for example, "ABCDEFGH-X-123" gives Air X and NW 123.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DQJCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get { return Type.Substring(0, 8); }
        }
        /// <summary>
        /// Type must have at least 14 characters, or this getter throws
        /// ArgumentOutOfRangeException.
        /// </summary>
        public string NW
        {
            get { return Type.Substring(11, 3); }
        }
        public string Air
        {
            get { return Type.Substring(9, 1); }
        }
    }
}
