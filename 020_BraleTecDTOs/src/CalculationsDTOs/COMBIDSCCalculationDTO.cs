/*
 * Derives only Model, the first eight characters of Type; Airthrow is a plain settable string.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class COMBIDSCCalculationDTO : CalculationDTO
    {
        public string Model
        {
            get { return Type.Substring(0, 8); }
        }
        public string Airthrow { get; set; }
    }
}
