/*
 * Derives an eight-character Model and a three-character NW at index 9 from Type; Airthrow is set
 * directly.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class COMBIDQJCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 8);

        public string NW => Type.Substring(9, 3);

        public string Airthrow { get; set; }
    }
}
