/*
 * Takes a seven-character Model from Type and Air from index 8, so Type needs at least nine
 * characters.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DSCPLCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model { get { return Type.Substring(0, 7); } }

        public string Air { get { return Type.Substring(8, 1); } }
    }
}
