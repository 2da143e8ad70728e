/*
 * Takes a four-character Model from Type and Air from index 7, so Type needs at least eight
 * characters.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DSXWCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model { get { return Type.Substring(0, 4); } }

        public string Air { get { return Type.Substring(7, 1); } }
    }
}
