/*
 * Takes an eight-character Model from Type and NW from indices 9–11; Airthrow is set directly and
 * is not derived from Type.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class COMBIPILCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get { return Type.Substring(0, 8); }
        }

        public string NW { get { return Type.Substring(9, 3); } }

        public string Airthrow { get; set; }
    }
}
