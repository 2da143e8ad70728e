/*
 * Holds a settable DS and slices Type into Model (characters 0–4) and a two-character Air
 * (characters 15–16).
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class AUDIXCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model { get { return Type.Substring(0, 5); } }

        /// <summary>
        /// Type needs at least 17 characters, or Substring throws ArgumentOutOfRangeException.
        /// </summary>
        public string Air { get { return Type.Substring(15, 2); } }
    }
}
