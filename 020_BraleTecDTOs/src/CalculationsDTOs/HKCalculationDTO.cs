/*
 * Holds a settable DS and reads Model from the first four characters of Type.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class HKCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }
        public string Model
        {
            get { return Type.Substring(0, 4); }
        }
    }
}
