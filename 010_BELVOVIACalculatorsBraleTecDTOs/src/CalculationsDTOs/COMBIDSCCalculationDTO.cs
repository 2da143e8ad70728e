/*
 * Model is the first eight characters of Type; Airthrow is a plain settable value.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class COMBIDSCCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 8);

        public string Airthrow { get; set; }
    }
}
