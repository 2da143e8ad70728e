/*
 * Holds a settable DS, takes Model from the first three characters of Type and Air from index 6,
 * so Type needs at least seven characters.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DSXCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get { return Type.Substring(0, 3); }
        }
        public string Air
        {
            get { return Type.Substring(6, 1); }
        }
    }
}
