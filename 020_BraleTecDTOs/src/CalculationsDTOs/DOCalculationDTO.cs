/*
 * Slices Type into a two-character Model, Air at index 3 and NW at 5–7, and holds DS separately;
 * for example, "AB-X-123" gives Model AB, Air X and NW 123.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DOCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get { return Type.Substring(0, 2); }
        }
        /// <summary>
        /// The largest index read is 7, so Type must have at least 8 characters.
        /// </summary>
        public string NW
        {
            get { return Type.Substring(5, 3); }
        }
        public string Air
        {
            get { return Type.Substring(3, 1); }
        }
    }
}
