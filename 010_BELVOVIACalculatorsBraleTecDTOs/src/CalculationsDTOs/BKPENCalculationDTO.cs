/*
 * Splits Type into a five-character Model and two integers, B and H, each parsed from a
 * three-character field at index 6 and index 10.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class BKPENCalculationDTO : CalculationDTO
    {
        public string Model => Type.Substring(0, 5);

        public int B => int.Parse(Type.Substring(6, 3));

        public int H => int.Parse(Type.Substring(10, 3));
    }
}
